' Event handlers for the combo boxes, check boxes and command buttons of the pay additions and
' deductions form. Most handlers only raise the form-wide Dirty flag and a section flag
' (DirtyAddition, DirtyPension, DirtyAbsence, DirtyStudentLoan or DirtyDeduction), which the
' form's save logic reads to know which sections changed. Others pass the change on to helpers
' such as PopulateBillingRateCode, CalculateSSP, RecalcQualifyingDays or ValidateAbsenceControl.
' Control arrays are resolved with GetIndex so that one handler serves every row, and on the
' pension controls row 0 and row 1 track the main and additional pension. The absence add and
' delete buttons edit in-memory collections and then rebuild the list view, the edit line and the
' current-absence display.
Option Strict Off
Option Explicit On

Partial Friend Class frmPayAdditionDeductions
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' For sick leave the check runs against the start-date control and its result does not cancel
    ''' the focus change. For every other absence type, focus stays on the combo when
    ''' ValidateAbsenceControl returns False.
    ''' </summary>
    Private Sub cboAbsences_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles cboAbsences.Validating
        ' Cancel starts from the incoming value, so a cancel set earlier survives unless a branch
        ' overwrites it.
        Dim Cancel As Boolean = eventArgs.Cancel

        If cboAbsences.Text = mstr_ABSENCE_SICK_LEAVE Then
            ValidateAbsenceControl("mecStartDate")
        Else
            Cancel = Not ValidateAbsenceControl("")
        End If

        eventArgs.Cancel = Cancel
    End Sub

    ''' <summary>
    ''' Choosing a billing rate code counts as a change to the addition section.
    ''' </summary>
    Private Sub cboBillingRateCode_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboBillingRateCode.SelectedIndexChanged
        DirtyAddition = True
        Dirty = True
    End Sub

    Private Sub cboCustomerCode_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboCustomerCode.SelectedIndexChanged
        Dirty = True
        DirtyAddition = True

        ' SelectedIndex is -1 when nothing is chosen, and this guard keeps Items from being
        ' indexed with -1. The selected entry is a DataItem whose ID is passed as a Long to reload
        ' the billing rate codes for that customer.
        If cboCustomerCode.SelectedIndex >= 0 Then
            PopulateBillingRateCode(CLng(CType(cboCustomerCode.Items(cboCustomerCode.SelectedIndex), DataItem).ID))
        End If
    End Sub

    ''' <summary>
    ''' Reloads the billing rate codes again when focus leaves the combo, so the rate list matches
    ''' the customer shown. It leaves Cancel as it arrived.
    ''' </summary>
    Private Sub cboCustomerCode_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles cboCustomerCode.Validating
        Dim Cancel As Boolean = eventArgs.Cancel

        If cboCustomerCode.SelectedIndex >= 0 Then
            PopulateBillingRateCode(CLng(CType(cboCustomerCode.Items(cboCustomerCode.SelectedIndex), DataItem).ID))
        End If

        eventArgs.Cancel = Cancel
    End Sub

    ''' <summary>
    ''' Any typed edit to a fund name marks the pension section changed.
    ''' </summary>
    Private Sub cboFundName_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboFundName.TextChanged
        Dim Index As Short = cboFundName.GetIndex(eventSender)
        Dirty = True
        DirtyPension = True
    End Sub

    Private Sub cboFundName_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboFundName.SelectedIndexChanged
        Dim Index As Short = cboFundName.GetIndex(eventSender)
        DirtyPension = True

        ' Picking "(None)" clears that row's fund fields and resets its populated flag. Index 0
        ' maps to the main pension flag and index 1 to the additional one; any other index is only
        ' cleared.
        If cboFundName.Item(Index).Text = "(None)" Then
            ClearPensionFund(Index)
            If Index = 0 Then
                mblnMainPensionPopulated = False
            ElseIf Index = 1 Then
                mblnAdditionalPensionPopulated = False
            End If
        End If
    End Sub

    Private Sub cboSchemeType_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboSchemeType.TextChanged
        Dim Index As Short = cboSchemeType.GetIndex(eventSender)
        Dirty = True
        DirtyPension = True
    End Sub

    ''' <summary>
    ''' When scheme type row 0 changes on a loaded form, the list in row 1 is rebuilt and its
    ''' earlier choice is restored where possible.
    ''' </summary>
    Private Sub cboSchemeType_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboSchemeType.SelectedIndexChanged
        Dim Index As Short = cboSchemeType.GetIndex(eventSender)
        On Error GoTo ErrLabel

        Dim intCount As Integer
        Dim strSchemeType As String

        DirtyPension = True

        ' The Populated guard keeps this rebuild from running while the form is still being
        ' filled.
        If Populated Then
            If Index = 0 Then
                'Admin fund types rely on the customer so we need to refresh this on a customer change
                strSchemeType = cboSchemeType.Item(1).Text
                PopulatePensionScheme(qgLookupsEnum.qgLookupPensionSchemeType, cboSchemeType(1), False, True)

                ' This is a linear search by display text, and the first match wins; Exit Sub
                ' skips the fallback to item 0. For example, if the old text now sits at position
                ' 3, SelectedIndex becomes 3.
                For intCount = 0 To cboSchemeType.Item(1).Items.Count - 1
                    If GetItemStringNET(cboSchemeType.Item(1), intCount) = strSchemeType Then
                        cboSchemeType.Item(1).SelectedIndex = intCount
                        Exit Sub
                    End If
                Next

                'If we get this far then the same fund type does not exist for the admin company.  
                'Therefore, default to the first fund type.
                cboSchemeType.Item(1).SelectedIndex = 0
            End If
        End If
        Exit Sub
' If the error's Source equals the module name (compared in upper case), it is replaced with a
' form-and-handler label so the displayed message shows where the error happened. Any other Source
' is kept. The other handlers below use the same pattern.
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPayAdditionDeduction.cboSchemeType_Click"
            End If
            Call DisplayErrorMessage(Err())
        End With
    End Sub

    Private Sub chkAdditionHours_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkAdditionHours.CheckStateChanged
        DirtyAddition = True
    End Sub

    ''' <summary>
    ''' Underline frame 0 is shown only while the hours check box has focus, as a visual focus cue;
    ''' Leave hides it again.
    ''' </summary>
    Private Sub chkAdditionHours_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkAdditionHours.Enter
        fraAdditionCheckBoxUnderline.Item(0).Visible = True
    End Sub

    Private Sub chkAdditionHours_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkAdditionHours.Leave
        fraAdditionCheckBoxUnderline.Item(0).Visible = False
    End Sub

    ''' <summary>
    ''' Each of the four basic-adjustment click routines sets only DirtyAbsence and leaves the
    ''' form-wide Dirty flag unchanged.
    ''' </summary>
    Private Sub chkBasicAdjustmentSAP_Click()
        DirtyAbsence = True
    End Sub

    Private Sub chkBasicAdjustmentSMP_Click()
        DirtyAbsence = True
    End Sub

    Private Sub chkBasicAdjustmentSPP_Click()
        DirtyAbsence = True
    End Sub

    Private Sub chkBasicAdjustmentSSP_Click()
        DirtyAbsence = True
    End Sub

    Private Sub chkDays_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkDays.CheckStateChanged
        ' Toggling the days option recalculates SSP at once, so the totals shown follow the check
        ' box.
        CalculateSSP()
    End Sub

    Private Sub chkEmployeePercentage_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkEmployeePercentage.CheckStateChanged
        Dim Index As Short = chkEmployeePercentage.GetIndex(eventSender)
        Dirty = True
        DirtyPension = True

        ' Text longer than five characters is treated as an invalid percentage. For example,
        ' "99.99" passes while "100.00" (six characters) raises the warning, and focus returns to
        ' the value box on the same row.
        If Len(txtEmployeeValue.Item(Index).Text) > 5 Then
            Dim strMessage As String
            strMessage = "You must select enter a valid percentage"
            Call DisplayWarningMessage(strMessage)
            txtEmployeeValue(Index).Focus()
        End If
    End Sub

    Private Sub chkEmployeePercentage_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles chkEmployeePercentage.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim Index As Short = chkEmployeePercentage.GetIndex(eventSender)
        ' On failure, focus moves to the employee value box of the same row instead of cancelling
        ' validation of the check box.
        If Not ValidateEeErValue(Index) Then txtEmployeeValue.Item(Index).Focus()
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub chkEmployerPercentage_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkEmployerPercentage.CheckStateChanged
        Dim Index As Short = chkEmployerPercentage.GetIndex(eventSender)
        Dirty = True
        DirtyPension = True

        ' This applies the same five-character percentage limit as the employee column, here to
        ' the employer value on the same row.
        If Len(txtEmployerValue.Item(Index).Text) > 5 Then
            Dim strMessage As String
            strMessage = "You must select enter a valid percentage"
            Call DisplayWarningMessage(strMessage)
            txtEmployerValue(Index).Focus()
        End If
    End Sub

    Private Sub chkEmployerPercentage_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles chkEmployerPercentage.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim Index As Short = chkEmployerPercentage.GetIndex(eventSender)
        ' On failure, focus moves to the employer value box of the same row; Cancel is left as it
        ' arrived.
        If Not ValidateEeErValue(Index) Then txtEmployerValue.Item(Index).Focus()

        eventArgs.Cancel = Cancel
    End Sub

    Private Sub chkEnterTotalsManually_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkEnterTotalsManually.CheckStateChanged
        ' Only Checked enables the manual overrides; both Unchecked and Indeterminate fall through
        ' to the disabling branch.
        If chkEnterTotalsManually.CheckState = System.Windows.Forms.CheckState.Checked Then
            EnableManualControls(True)
        Else
            'Disable the manual overrides
            EnableManualControls(False)
        End If
    End Sub

    Private Sub chkErPaysEe_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkErPaysEe.CheckStateChanged
        Dirty = True
        DirtyPension = True
    End Sub

    Private Sub chkLimits_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkLimits.CheckStateChanged
        Dirty = True
        DirtyPension = True
    End Sub

    Private Sub chkPayable_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkPayable.CheckStateChanged
        Dirty = True
        DirtyAbsence = True
    End Sub

    Private Sub chkPayable_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles chkPayable.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        ' Changing the payable flag runs the general absence validation, and focus stays on the
        ' check box when it fails.
        Cancel = Not ValidateAbsenceControl("")

        eventArgs.Cancel = Cancel
    End Sub

    Private Sub chkPRI_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkPRI.CheckStateChanged
        ' The frame is briefly enabled, option button 2 is selected and the frame is disabled
        ' again, so the user cannot change the choice. This runs on both check and uncheck.
        fraBasicAdjustment.Enabled = True
        optBasicAdjustment.Item(2).Checked = True
        fraBasicAdjustment.Enabled = False
    End Sub

    Private Sub chkQualifyingDays_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkQualifyingDays.CheckStateChanged
        Dim Index As Short = chkQualifyingDays.GetIndex(eventSender)
        Dirty = True
        DirtyAbsence = True
        ' After the dirty flags are set, the qualifying day count is recomputed from the check
        ' boxes.
        RecalcQualifyingDays()
    End Sub

    Private Sub chkSLCalc_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSLCalc.CheckStateChanged
        Dirty = True
        DirtyStudentLoan = True
    End Sub

    Private Sub cmdAddNewAbsence_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAddNewAbsence.Click
        On Error GoTo ErrLabel

        Dim bln As Boolean

        ' Switching to insert mode makes the edit line describe a new absence instead of the
        ' selected one.
        ModificationModeAbsence = qgModificationModeEnum.qgModificationModeInsert
        bln = gobjGlobalData.SuppressEmployeeErrorMessages

        ' The edit line is cleared before the defaults are applied, so the defaults are not wiped.
        ' The absence combo is reloaded after both steps.
        ClearEditLineAbsence()
        SetDefaultValues()
        PopulateCombos(qgCboEntityEnum.qgAbsences, cboAbsences)

        DirtyAbsence = True
        Dirty = True

        cboAbsences.Focus()

        ' Close stays disabled while the new absence is pending, so the form cannot be left
        ' through that button mid-insert.
        cmdClose.Enabled = False
        Exit Sub
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPayAdditionDeduction.cmdAddNewAddition_Click"
            End If
            Call DisplayErrorMessage(Err())
        End With
    End Sub

    Private Sub cmdBankDetails_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdBankDetails.Click
        On Error GoTo ErrLabel

        Dim frmBankDetails As New frmBankDetails

        ' The bank details form is shown modally and disposed as soon as it returns.
        With frmBankDetails
            Call .ShowDialog()
            Call .Dispose()
        End With
        frmBankDetails = Nothing

        'Trigger the form saving algorithm for the administrator company so that the Remittance BACS give the full file name
        DirtyDeduction = True
        Exit Sub
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPayAdditionDeduction.cmdAddBank_Click"
            End If
            Call DisplayErrorMessage(Err())
        End With
    End Sub

    ''' <summary>
    ''' Computes SSP for the number of days entered: the weekly rate divided by the employee's
    ''' qualifying days per week, times the days, formatted to two decimals. For example, a weekly
    ''' rate of 100, 5 qualifying days and 3 days gives 100 / 5 * 3 = 60.00.
    ''' </summary>
    Private Sub cmdCalculateSSPFromDays_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCalculateSSPFromDays.Click
        On Error GoTo ErrLabel

        Dim payBL As New BELDAVO.PAYEX

        With payBL
            ' The first four characters of the tax year string are parsed as the year. NIC and
            ' then SSPRATES are called on the object so that SSPWklyRate is loaded before it is
            ' read.
            .TaxYear = CInt(LeftString(gobjGlobalData.TaxYear, 4))
            .PAYErr = 32767
            .PayDate = 0
            Call .NIC()
        End With

        Call payBL.SSPRATES()

        ' In QPay mode the calculation is the same, but for sick leave the total is also copied
        ' into the absence amount.
        If gobjGlobalData.CurrentUser.QPayMode Then
            ' QPAYMODE
            If txtSSPDays.Text <> "" AndAlso CInt(txtSSPDays.Text) <> 0 Then
                txtSSPTotal.Text = FormatString(CStr((payBL.SSPWklyRate / CDec(NumberOfQualifyingDays(gobjGlobalData.CurrentEmployee.SSPQualifyingDays)) * CInt(txtSSPDays.Text))), "0.00")
            Else
                txtSSPTotal.Text = "0.00"
            End If
            If cboAbsences.Text = mstr_ABSENCE_SICK_LEAVE Then
                txtAbsenceAmount.Text = txtSSPTotal.Text
            End If
            'END QPAYMODE
        Else
            ' Outside QPay mode only the SSP total is updated; the absence amount is left
            ' unchanged.
            If txtSSPDays.Text <> "" AndAlso CInt(txtSSPDays.Text) <> 0 Then
                txtSSPTotal.Text = FormatString(CStr((payBL.SSPWklyRate / CDec(NumberOfQualifyingDays(gobjGlobalData.CurrentEmployee.SSPQualifyingDays)) * CInt(txtSSPDays.Text))), "0.00")
            Else
                txtSSPTotal.Text = "0.00"
            End If
        End If
        Exit Sub
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPayAdditionDeduction.cmdCalculateSSPFromDays_Click"
            End If
            Call DisplayErrorMessage(Err())
        End With
    End Sub

    ''' <summary>
    ''' Opens the additions and deductions maintenance form on tab 0, but only when the user can
    ''' view at least one company. The start company is the current company, or -1 when there is
    ''' none.
    ''' </summary>
    Private Sub cmdCreateAddition_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCreateAddition.Click
        On Error GoTo ErrLabel

        Dim colComps As New VELRERIX.clsCompanys
        ' ReturnCompaniesUserCanView fills colComps, and only its Count decides which branch runs.
        Dim blnOK As Boolean = ReturnCompaniesUserCanView(colComps)

        If colComps.Count > 0 Then
            With New frmAdditionsDeductions()
                If gobjGlobalData.CurrentCompany IsNot Nothing Then
                    .StartPKCompany = gobjGlobalData.CurrentCompany.PKCompany
                Else
                    .StartPKCompany = -1
                End If
                .StartTab = 0
                .SetListviewFocus = False
                .ShowDialog()
                .Dispose()
            End With
        Else
            Call DisplayInformationMessage("No Companies have been defined" _
                                         & vbCrLf _
                                         & vbCrLf _
                                         & "Additions and Deductions can only be entered once a Company has been defined")
        End If
        colComps = Nothing

        ' The form data is reloaded in both branches, so items created in the dialog appear at
        ' once.
        Call PopulateFormWithData()

        Exit Sub
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPayAdditionDeduction.cmdCreateAddition_Click"
            End If
            Call DisplayErrorMessage(Err())
        End With
    End Sub

    ''' <summary>
    ''' Mirrors cmdCreateAddition_Click except that the maintenance form opens on tab 1.
    ''' </summary>
    Private Sub cmdCreateDeduction_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCreateDeduction.Click
        On Error GoTo ErrLabel

        Dim colComps As New VELRERIX.clsCompanys
        Dim blnOK As Boolean = ReturnCompaniesUserCanView(colComps)

        If colComps.Count > 0 Then
            With New frmAdditionsDeductions()
                If gobjGlobalData.CurrentCompany IsNot Nothing Then
                    .StartPKCompany = gobjGlobalData.CurrentCompany.PKCompany
                Else
                    .StartPKCompany = -1
                End If
                .StartTab = 1
                .SetListviewFocus = False
                .ShowDialog()
                .Dispose()
            End With
        Else
            Call DisplayInformationMessage("No Companies have been defined" _
                                         & vbCrLf _
                                         & vbCrLf _
                                         & "Additions and Deductions can only be entered once a Company has been defined")
        End If
        colComps = Nothing

        Call PopulateFormWithData()

        Exit Sub
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPayAdditionDeduction.cmdCreateDeduction_Click"
            End If
            Call DisplayErrorMessage(Err())
        End With
    End Sub

    ''' <summary>
    ''' Deletes the focused absence. The item's text selects which collection it belongs to, and its
    ''' Tag is the key into that collection. After each deletion the list view, the edit line and
    ''' the current absence are rebuilt in that order.
    ''' </summary>
    Private Sub cmdDeleteAbsence_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDeleteAbsence.Click
        Dim blnOK As Boolean
        Dim intHolidayKey As Integer
        Dim intAbsenceKey As Integer
        Dim intSMPKey, intSPPKey, intShPPKey, intSAPKey As Integer
        Dim colEmployeeAbsence As New BRASAVEL.clsEmployeeAbsence()
        Dim colEmployeeHoliday As New BRASAVEL.clsEmployeeHoliday()
        On Error GoTo ErrLabel

        If lvwAbsences.FocusedItem IsNot Nothing Then
            ' The Tag of the focused item holds the collection key used by every branch below.
            Dim intKey As Integer = CType(lvwAbsences.FocusedItem.Tag, Integer)
            Dim strAbsence As String = lvwAbsences.FocusedItem.Text

            If strAbsence = mstr_ABSENCE_HOLIDAY Then
                intHolidayKey = CInt(lvwAbsences.FocusedItem.SubItems(1).Tag)
                ' In the development feature set, the linked employee holiday row is deleted
                ' first, and only when its key is above zero. A failed delete only warns, and the
                ' pay record is still processed.
                If gobjGlobalData.CurrentConfiguration.EnumFeatureSet = GalneRen.Generic.Enums.FeatureSet.Development Then

                    If mcolPayHolidays.Item(intKey).FKEmployeeHoliday > 0 Then
                        If Not colEmployeeHoliday.DeleteEmployeeHolidayRow(mcolPayHolidays.Item(intKey).FKEmployeeHoliday) Then
                            DisplayWarningMessage("Failed to delete corresponding employee absence")
                        End If
                    End If
                End If
                ' The holiday record is kept in mcolPayHolidays: its addition is deleted and its
                ' credits are zeroed. The carried-forward holidays taken are then refreshed as
                ' well.
                DeleteHolidayAddition(mcolPayHolidays.Item(intKey))
                mcolPayHolidays.Item(intKey).HolidayCreditsAdjustment = 0
                mcolPayHolidays.Item(intKey).HolidayPayCreditsTaken = 0
                PopulateAbsenceListView()
                ClearEditLineAbsence()
                PopulateCurrentAbsence()
                PopulateCFHolsTaken()
            ElseIf strAbsence = mstr_ABSENCE_AUTHORISED OrElse strAbsence = mstr_ABSENCE_UNAUTHORISED Then
                intAbsenceKey = CInt(lvwAbsences.FocusedItem.SubItems(1).Tag)
                If Not blnOK Then
                    If gobjGlobalData.CurrentConfiguration.EnumFeatureSet = GalneRen.Generic.Enums.FeatureSet.Development Then
                        ' In the development feature set, the linked employee absence row is
                        ' deleted before the pay absence is removed; a failure only warns.
                        If Not colEmployeeAbsence.DeleteEmployeeAbsenceRow(mcolPayAbsences.Item(intKey).FKEmployeeAbsence) Then
                            DisplayWarningMessage("Failed to delete corresponding employee absence")
                        End If
                    End If
                    mcolPayAbsences.Remove(intKey)
                    PopulateAbsenceListView()
                    ClearEditLineAbsence()
                    PopulateCurrentAbsence()
                End If
            ElseIf strAbsence = mstr_ABSENCE_MATERNITY Then
                intSMPKey = CInt(lvwAbsences.FocusedItem.SubItems(1).Tag)
                If Not blnOK Then
                    ' Maternity, paternity, shared parental, adoption and sick entries are simply
                    ' removed from their own collections by the same key.
                    mcolPaySMPs.Remove(intKey)
                    PopulateAbsenceListView()
                    ClearEditLineAbsence()
                    PopulateCurrentAbsence()
                End If
            ElseIf strAbsence = mstr_ABSENCE_PATERNITY Then
                intSPPKey = CInt(lvwAbsences.FocusedItem.SubItems(1).Tag)
                If Not blnOK Then
                    mcolPaySPPs.Remove(intKey)
                    PopulateAbsenceListView()
                    ClearEditLineAbsence()
                    PopulateCurrentAbsence()
                End If
            ElseIf strAbsence = mstr_ABSENCE_SHARED_PARENTAL_LEAVE Then
                intShPPKey = CInt(lvwAbsences.FocusedItem.SubItems(1).Tag)
                If Not blnOK Then
                    mcolPaySharedPLs.Remove(intKey)
                    PopulateAbsenceListView()
                    ClearEditLineAbsence()
                    PopulateCurrentAbsence()
                End If
            ElseIf strAbsence = mstr_ABSENCE_ADOPTION Then
                intSAPKey = CInt(lvwAbsences.FocusedItem.SubItems(1).Tag)
                If Not blnOK Then
                    mcolPaySAPs.Remove(intKey)
                    PopulateAbsenceListView()
                    ClearEditLineAbsence()
                    PopulateCurrentAbsence()
                End If
            ElseIf strAbsence = mstr_ABSENCE_SICK_LEAVE Then
                intAbsenceKey = CInt(lvwAbsences.FocusedItem.SubItems(1).Tag)
                If Not blnOK Then
                    mcolPaySicks.Remove(intKey)
                    PopulateAbsenceListView()
                    ClearEditLineAbsence()
                    PopulateCurrentAbsence()
                End If
            End If
        Else
            ' Nothing is deleted when no list item has focus.
            Call DisplayWarningMessage("A item from the absence list must be selected before performing a deletion.")
        End If

        ' Both flags are cleared after every path, including the no-selection warning, so no
        ' pending change remains marked after a delete attempt.
        DirtyAbsence = False
        Dirty = False

        Exit Sub
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPayAdditionDeduction.cmdDeleteAbsence_Click"
            End If
            Call DisplayErrorMessage(Err())
        End With
    End Sub

End Class
