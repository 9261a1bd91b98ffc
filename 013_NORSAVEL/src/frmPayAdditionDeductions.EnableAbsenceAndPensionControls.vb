' Sets which controls on the pay addition and deduction form are visible, enabled and coloured for
' edit or display, one routine per area: absences, additions, pensions, AE pensions, WFTC and
' holidays. Each button routine takes a state where 0 is browsing a list and 1 is adding or
' editing a record. It switches the add, delete, undo, save and Close buttons to match. The
' absence routine branches on the user's QPay mode and the selected absence type instead. Every
' routine writes the shared cmdClose, so whichever runs last decides whether Close is enabled.
' Errors are re-raised to the caller with this routine's name as the source.
Partial Friend Class frmPayAdditionDeductions
    Inherits System.Windows.Forms.Form

#Region "Enabling_Disabling"
    Private Sub EnableAbsenceControls(ByVal vlngState As qgFormStateEnum)

        ' frmMain is looked up by name among the open forms and is used only to set
        ' PayStatutoryPayManually. If no such form is open, Item gives Nothing, and the later
        ' assignment fails into the error handler. That happens only when a statutory total is
        ' above zero.
        Dim frmMain As frmMain
        Dim aAllForms As System.Windows.Forms.FormCollection
        Dim strAbsenceType As String
        ' strBenefit is set in the first Select and read in the second to build the "Not Payable"
        ' caption. Only the sick and parental types set it, and only those types use it.
        Dim strBenefit As String = ""

        ' Any error here, including a CDbl failure further down, jumps to the handler at the end,
        ' which re-raises to the caller.
        On Error GoTo EnableAbsenceControls_Error

        aAllForms = System.Windows.Forms.Application.OpenForms

        frmMain = aAllForms.Item("frmMain")

        '.User Control Access Code
        fraBasicAdjustment.Visible = False
        ' The adjustment frame is hidden on every call, and only the sick and parental cases below
        ' show it again. The brought-forward KIT days box is always display style.
        Call ShowControlColourTextBox(txtBFKITDays, qgControlTypeEnum.qgControlTypedisplay)
        '.User Control Access Code
        If gobjGlobalData.CurrentUser.QPayMode Then
            ' Both adjustment options are re-enabled on each call, so a non-salaried sick leave
            ' that disabled them does not carry over when another type is picked.
            optBasicAdjustment(0).Enabled = True
            optBasicAdjustment(1).Enabled = True
            fraQualifyingDays.Visible = False
            ' The type comes from the combo text, but a subcontractor is always treated as holiday
            ' whatever is selected.
            strAbsenceType = cboAbsences.Text
            If (gobjGlobalData.CurrentEmployee.Subcontractor) Then
                strAbsenceType = mstr_ABSENCE_HOLIDAY
            End If
            ' The amount box is enabled for every type except sick leave. For a blank type it is
            ' enabled here but recoloured as display in the second Select. Sick leave gets its
            ' edit colour there.
            If strAbsenceType <> mstr_ABSENCE_SICK_LEAVE Then
                txtAbsenceAmount.Enabled = True
                Call ShowControlColourTextBox(txtAbsenceAmount, qgControlTypeEnum.qgControlTypeEdit)
            End If
            ' The first Select picks the detail frame and benefit label for each type, and a type
            ' it does not match leaves the frames as they were. The second Select runs afterwards,
            ' sets the description, payable and PRI controls, and can override frame visibility.
            ' For example, it shows fraSSPDetails for sick leave only while Not Payable is
            ' unchecked.
            Select Case strAbsenceType
                Case mstr_ABSENCE_HOLIDAY
                    fraSAPDetails.Visible = False
                    fraSMPDetails.Visible = False
                    fraSPPDetails.Visible = False
                    fraSSPDetails.Visible = False
                    fraHolidays.Visible = True
                    ' Holiday has no payable flag, so the check box is hidden.
                    chkPayable.Visible = False
                    fraKITDays.Visible = False

                    fraASPPDetails.Visible = False
                    cmdPartnersInfo.Visible = False


                    fraShPPDetails.Visible = False
                Case mstr_ABSENCE_SICK_LEAVE
                    ' Sick leave leaves the SAP, SMP, SPP and SSP frames alone here, because the
                    ' second Select decides them from the payable box.
                    strBenefit = "SSP"
                    fraBasicAdjustment.Visible = True
                    'not salaried employees can't have average pay adjusted
                    If gobjGlobalData.CurrentEmployee.Salaried = False Then
                        optBasicAdjustment(0).Enabled = False
                        optBasicAdjustment(1).Enabled = False
                        ' With the other two options disabled, checking the third leaves it as the
                        ' only choice a non-salaried employee can have.
                        optBasicAdjustment(2).Checked = True
                    End If
                    fraKITDays.Visible = False
                    fraASPPDetails.Visible = False
                    cmdPartnersInfo.Visible = False


                    fraShPPDetails.Visible = False

                ' Maternity and adoption share one layout: the frame is captioned "KIT days", the
                ' KIT boxes are shown and the split-day boxes are hidden. Shared parental reuses
                ' the same frame as "Split days" and shows the other pair. Each case therefore
                ' sets both pairs explicitly.
                Case mstr_ABSENCE_MATERNITY
                    fraBasicAdjustment.Visible = True
                    strBenefit = "SMP"
                    fraSAPDetails.Visible = False
                    fraSMPDetails.Visible = True
                    fraSPPDetails.Visible = False
                    fraSSPDetails.Visible = False
                    fraHolidays.Visible = False
                    fraKITDays.Visible = True
                    fraKITDays.Text = "KIT days"
                    fraASPPDetails.Visible = False
                    cmdPartnersInfo.Visible = False


                    fraShPPDetails.Visible = False

                    txtBFSplitDays.Visible = False
                    txtThisPeriodSplitDays.Visible = False
                    txtBFKITDays.Visible = True
                    txtThisPeriodKITDays.Visible = True
                Case mstr_ABSENCE_PATERNITY
                    fraBasicAdjustment.Visible = True
                    ' This label becomes the check box caption below. For example, paternity gives
                    ' "OSPP Not Payable".
                    strBenefit = "OSPP"
                    fraSAPDetails.Visible = False
                    fraSMPDetails.Visible = False
                    fraSPPDetails.Visible = True
                    fraSSPDetails.Visible = False
                    fraHolidays.Visible = False
                    fraKITDays.Visible = False

                    fraASPPDetails.Visible = False
                    cmdPartnersInfo.Visible = False


                    fraShPPDetails.Visible = False

                Case mstr_ABSENCE_ADOPTION
                    fraBasicAdjustment.Visible = True
                    strBenefit = "SAP"
                    fraSAPDetails.Visible = True

                    fraSMPDetails.Visible = False
                    fraSPPDetails.Visible = False
                    fraSSPDetails.Visible = False

                    fraHolidays.Visible = False

                    fraKITDays.Visible = True
                    fraKITDays.Text = "KIT days"
                    fraASPPDetails.Visible = False
                    cmdPartnersInfo.Visible = False


                    fraShPPDetails.Visible = False

                    txtBFSplitDays.Visible = False
                    txtThisPeriodSplitDays.Visible = False
                    txtBFKITDays.Visible = True
                    txtThisPeriodKITDays.Visible = True
                Case mstr_ABSENCE_SHARED_PARENTAL_LEAVE
                    ' Shared parental is the only type that shows the ShPP frame and the partner's
                    ' information button.
                    fraBasicAdjustment.Visible = True
                    strBenefit = "Unpaid Shared Parental Leave"

                    fraSAPDetails.Visible = False
                    fraSMPDetails.Visible = False
                    fraSPPDetails.Visible = False
                    fraSSPDetails.Visible = False

                    fraHolidays.Visible = False
                    fraKITDays.Visible = True
                    fraKITDays.Text = "Split days"
                    fraASPPDetails.Visible = False

                    txtBFSplitDays.Visible = True
                    txtThisPeriodSplitDays.Visible = True
                    txtBFKITDays.Visible = False
                    txtThisPeriodKITDays.Visible = False


                    fraShPPDetails.Visible = True
                    cmdPartnersInfo.Visible = True


            End Select
            ' The second pass handles description, payable and PRI controls, and it groups the
            ' types differently from the first pass.
            Select Case strAbsenceType
                ' Empty text means no absence is chosen. The description is hidden, the amount is
                ' shown as display, and every detail frame is hidden.
                Case ""
                    'No absence selected
                    lblAbsenceDescription.Visible = False
                    txtAbsenceDescription.Visible = False
                    Call ShowControlColourTextBox(txtAbsenceDescription, qgControlTypeEnum.qgControlTypedisplay)
                    Call ShowControlColourTextBox(txtAbsenceAmount, qgControlTypeEnum.qgControlTypedisplay)
                    chkPayable.Visible = False
                    chkPRI.Visible = False
                    fraSAPDetails.Visible = False
                    fraSMPDetails.Visible = False
                    fraSPPDetails.Visible = False
                    fraSSPDetails.Visible = False
                    fraHolidays.Visible = False
                    fraKITDays.Visible = False


                    fraShPPDetails.Visible = False


                ' Authorised and unauthorised absences use the description box as free text, with
                ' no statutory frame or payable flag.
                Case mstr_ABSENCE_AUTHORISED, mstr_ABSENCE_UNAUTHORISED
                    lblAbsenceDescription.Text = "Absence Description"
                    lblAbsenceDescription.Visible = True
                    txtAbsenceDescription.Visible = True
                    Call ShowControlColourTextBox(txtAbsenceAmount, qgControlTypeEnum.qgControlTypeEdit)
                    Call ShowControlColourTextBox(txtAbsenceDescription, qgControlTypeEnum.qgControlTypeEdit)
                    chkPayable.Visible = False
                    chkPRI.Visible = False
                    fraSAPDetails.Visible = False
                    fraSMPDetails.Visible = False
                    fraSPPDetails.Visible = False
                    fraSSPDetails.Visible = False
                    fraHolidays.Visible = False
                    fraKITDays.Visible = False


                    fraShPPDetails.Visible = False


                Case mstr_ABSENCE_SICK_LEAVE
                    ' For sick leave strBenefit is "SSP", so the caption reads "SSP Not Payable".
                    ' When that box is checked, the description label becomes "Reason SSP Not
                    ' Payable".
                    chkPayable.Text = strBenefit & " Not Payable"
                    chkPayable.Visible = True
                    ' chkPRI is offered only while inserting a new absence and only when the
                    ' employee's Gender is 1. In update mode it is always hidden.
                    If ModificationModeAbsence = qgModificationModeEnum.qgModificationModeInsert Then
                        If gobjGlobalData.CurrentEmployee.Gender = 1 Then
                            chkPRI.Visible = True
                        Else
                            chkPRI.Visible = False
                        End If
                    Else
                        chkPRI.Visible = False
                    End If

                    Call ShowControlColourTextBox(txtAbsenceAmount, qgControlTypeEnum.qgControlTypeEdit)
                    ' When Not Payable is checked, the description becomes the place to enter the
                    ' reason, and qualifying days are hidden. When it is unchecked, the SSP and
                    ' qualifying days frames are shown, and the description is hidden and display
                    ' style.
                    If chkPayable.CheckState = System.Windows.Forms.CheckState.Checked Then
                        Call ShowControlColourTextBox(txtAbsenceAmount, qgControlTypeEnum.qgControlTypeEdit)
                        txtAbsenceDescription.Visible = True
                        Call ShowControlColourTextBox(txtAbsenceDescription, qgControlTypeEnum.qgControlTypeEdit)
                        lblAbsenceDescription.Text = "Reason " & chkPayable.Text
                        lblAbsenceDescription.Visible = True
                        fraQualifyingDays.Visible = False
                    Else
                        fraSAPDetails.Visible = False
                        fraSMPDetails.Visible = False
                        fraSPPDetails.Visible = False
                        fraSSPDetails.Visible = True
                        fraHolidays.Visible = False
                        lblAbsenceDescription.Visible = False
                        txtAbsenceDescription.Visible = False
                        Call ShowControlColourTextBox(txtAbsenceDescription, qgControlTypeEnum.qgControlTypedisplay)

                        fraQualifyingDays.Visible = True
                        If ModificationModeAbsence = qgModificationModeEnum.qgModificationModeUpdate Then
                        Else
                        End If
                    End If
                    ' Both sides are upper-cased, so a description starting with "(linked)" in any
                    ' case locks the Not Payable box. Any other text leaves it enabled.
                    If UCase(LeftString(txtAbsenceDescription.Text, 8)) = UCase("(linked)") Then
                        chkPayable.Enabled = False
                    Else
                        chkPayable.Enabled = True
                    End If


                    fraKITDays.Visible = False

                    fraShPPDetails.Visible = False


                ' For the statutory parental types the amount is display style while inserting and
                ' editable once the record exists. The reason description is always shown, and is
                ' editable only while Not Payable is checked.
                Case mstr_ABSENCE_MATERNITY, mstr_ABSENCE_PATERNITY, mstr_ABSENCE_ADOPTION, mstr_ABSENCE_SHARED_PARENTAL_LEAVE

                    If ModificationModeAbsence = qgModificationModeEnum.qgModificationModeInsert Then
                        Call ShowControlColourTextBox(txtAbsenceAmount, qgControlTypeEnum.qgControlTypedisplay)
                    Else

                        Call ShowControlColourTextBox(txtAbsenceAmount, qgControlTypeEnum.qgControlTypeEdit)
                    End If

                    chkPayable.Text = strBenefit & " Not Payable"
                    chkPRI.Visible = False
                    chkPayable.Visible = True
                    txtAbsenceDescription.Visible = True

                    lblAbsenceDescription.Text = "Reason " & chkPayable.Text
                    lblAbsenceDescription.Visible = True

                    If chkPayable.CheckState = System.Windows.Forms.CheckState.Checked Then
                        Call ShowControlColourTextBox(txtAbsenceDescription, qgControlTypeEnum.qgControlTypeEdit)
                    Else
                        Call ShowControlColourTextBox(txtAbsenceDescription, qgControlTypeEnum.qgControlTypedisplay)
                    End If
            End Select
            ' The absence type can be chosen only while inserting. After that the combo is shown
            ' as display so the type stays fixed.
            If ModificationModeAbsence = qgModificationModeEnum.qgModificationModeInsert Then
                Call ShowControlColourcbo(cboAbsences, qgControlTypeEnum.qgControlTypeEdit)
            Else
                Call ShowControlColourcbo(cboAbsences, qgControlTypeEnum.qgControlTypedisplay)

            End If

        Else
            ' Outside QPay mode the absence list, type, dates, amount and statutory frames are
            ' hidden, and adding is disabled. Manual totals are checked, which leaves the totals
            ' boxes as the way to enter statutory pay.
            lblAbsenceType.Visible = False
            lblStartDate.Visible = False
            lblEndDate.Visible = False

            lblAbsenceAmount.Visible = False

            fraSAPDetails.Visible = False
            fraSMPDetails.Visible = False
            fraSPPDetails.Visible = False
            fraSSPDetails.Visible = False


            fraShPPDetails.Visible = False


            fraSSP.Visible = False
            fraHolidays.Visible = False
            fraKITDays.Visible = False
            If gobjGlobalData.CurrentUser.QPayMode Then
                fraQualifyingDays.Visible = False
            Else
                fraQualifyingDays.Visible = True
            End If

            lvwAbsences.Visible = False
            cboAbsences.Visible = False
            mecStartDate.Visible = False
            mecEndDate.Visible = False
            txtAbsenceAmount.Visible = False
            chkPayable.Visible = False
            chkPRI.Visible = False
            cmdAddNewAbsence.Enabled = False
            chkEnterTotalsManually.CheckState = System.Windows.Forms.CheckState.Checked
        End If

        ' Blank totals are set to "0.00" first, because CDbl on an empty string raises an error
        ' and the test below would then jump to the error handler.
        If Len(txtSAPTotal.Text) = 0 Then txtSAPTotal.Text = "0.00"
        If Len(txtSMPTotal.Text) = 0 Then txtSMPTotal.Text = "0.00"
        If Len(txtSPPTotal.Text) = 0 Then txtSPPTotal.Text = "0.00"
        If Len(txtSSPTotal.Text) = 0 Then txtSSPTotal.Text = "0.00"


        If Len(txtShPPTotal.Text) = 0 Then txtShPPTotal.Text = "0.00"

        ' CDbl keeps the decimal part, so a total of "0.40" counts as above zero and forces
        ' manual entry. Text that is not numeric raises an error. The ShPP total is part of this
        ' test.
        If CDbl(txtSAPTotal.Text) > 0 Or _
            CDbl(txtSMPTotal.Text) > 0 Or _
            CDbl(txtSPPTotal.Text) > 0 Or _
            CDbl(txtSSPTotal.Text) > 0 Or _
            CDbl(txtShPPTotal.Text) > 0 Then

            ' Any non-zero statutory total sets frmMain to pay statutory pay manually and locks
            ' the manual box checked, so it cannot be unticked while totals exist. When all totals
            ' are zero the box is only re-enabled and keeps its current check state.
            frmMain.PayStatutoryPayManually = 1
            chkEnterTotalsManually.CheckState = System.Windows.Forms.CheckState.Checked
            chkEnterTotalsManually.Enabled = False
        Else
            chkEnterTotalsManually.Enabled = True
        End If
        ' This subcontractor override runs after both Selects so it wins over them: no payable or
        ' PRI boxes, and the holiday frame is always shown.
        If gobjGlobalData.CurrentEmployee.Subcontractor Then
            chkPayable.Visible = False
            chkPRI.Visible = False
            fraHolidays.Visible = True
        End If

        ' Drops the local reference to the main form before the normal exit.
        frmMain = Nothing


        Exit Sub

' A source of "NORSAVEL", compared without regard to case, is replaced with this routine's name.
' The error is re-raised with the same number and description, and a more specific source set
' deeper down is kept.
EnableAbsenceControls_Error:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmPayAdditionDeduction.EnableAbsenceControls"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub

    ''' <summary>
    ''' Sets the absence list and buttons for the form state. Values other than 0 and 1 change
    ''' nothing.
    ''' </summary>
    Private Sub EnableAbsenceButtons(ByVal vlngState As qgFormStateEnum)

        On Error GoTo EnableAddButtons_Error

        Select Case vlngState
            ' In the browsing state the list is enabled and keeps its selection visible. Delete is
            ' available only when the list view has items, and undo and save are off.
            Case 0
                With lvwAbsences
                    .FullRowSelect = True
                    .HideSelection = False
                    .Enabled = True
                End With
                cmdAddNewAbsence.Enabled = True
                If lvwAbsences.Items.Count > 0 Then
                    cmdDeleteAbsence.Enabled = True
                Else
                    cmdDeleteAbsence.Enabled = False
                End If
                cmdUndoAbsence.Enabled = False
                cmdSaveAbsence.Enabled = False
                ' Close is enabled only when Dirty is false.
                If Not Dirty Then
                    cmdClose.Enabled = True
                Else
                    cmdClose.Enabled = False
                End If

            ' In the editing state the list is locked and its selection hidden, so the row being
            ' edited cannot change until the user saves or undoes. Close stays enabled.
            Case 1
                With lvwAbsences
                    .FullRowSelect = True
                    .HideSelection = True
                    .Enabled = False
                End With
                cmdAddNewAbsence.Enabled = False
                cmdDeleteAbsence.Enabled = False

                cmdUndoAbsence.Enabled = True
                cmdSaveAbsence.Enabled = True
                cmdClose.Enabled = True
        End Select

        Exit Sub

EnableAddButtons_Error:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmPayAdditionDeduction.EnableAbsenceButtons"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub

    ''' <summary>
    ''' Sets the addition list and buttons for the state, then recolours the addition edit fields
    ''' the same way whatever the state is.
    ''' </summary>
    Private Sub EnableAdditionControls(ByVal vlngState As qgFormStateEnum)
        On Error GoTo EnableAdditionControls_Error

        Select Case vlngState
            Case 0
                ' Initial State: No selected row and no edit fields

                ' List View
                With lvwAddition
                    .FullRowSelect = True
                    .HideSelection = False
                    .Enabled = True
                End With
                cmdAddNewAddition.Enabled = True
                ' Delete is keyed on the count of mcolPayAdditions, not on the list view's items.
                If mcolPayAdditions.Count > 0 Then
                    cmdDeleteAddition.Enabled = True
                Else
                    cmdDeleteAddition.Enabled = False
                End If
                cmdUndoAddition.Enabled = False
                cmdSaveAddition.Enabled = False
                ' Close takes the value of Dirty directly, so a True value enables it.
                cmdClose.Enabled = Dirty

            Case 1
                ' Add Rate/Factor Addition or Edit Addition
                With lvwAddition
                    .FullRowSelect = True
                    .HideSelection = True
                    .Enabled = False
                End With
                cmdAddNewAddition.Enabled = False
                cmdDeleteAddition.Enabled = False
                cmdUndoAddition.Enabled = True
                cmdSaveAddition.Enabled = True
                cmdClose.Enabled = False

        End Select

        '.User Control Access Code
        Call ShowControlColourcbo(cboAdditionDescription, qgControlTypeEnum.qgControlTypeEdit)

        ' The rate or hours box is editable only when its Tag equals strVAR. The factor box is
        ' always display, and the description and amount are always edit style.
        If txtAdditionRateHours.Tag = strVAR Then
            Call ShowControlColourTextBox(txtAdditionRateHours, qgControlTypeEnum.qgControlTypeEdit)
        Else
            Call ShowControlColourTextBox(txtAdditionRateHours, qgControlTypeEnum.qgControlTypedisplay)
        End If

        Call ShowControlColourTextBox(txtAdditionRateFactor, qgControlTypeEnum.qgControlTypedisplay)

        Call ShowControlColourTextBox(txtAdditionAmount, qgControlTypeEnum.qgControlTypeEdit)
        '.User Control Access Code

        Exit Sub

EnableAdditionControls_Error:

        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmPayAdditionDeduction.EnableAdditionControls"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub

    ''' <summary>
    ''' Toggles the AE pension undo, save and Close buttons for the state, then applies the
    ''' mode-based settings.
    ''' </summary>
    Private Sub EnableAEPensionControls(ByVal vlngState As qgFormStateEnum)
        On Error GoTo EnableAEPensiononControls_Error

        Select Case vlngState
            Case 0

                cmdUndoAePension.Enabled = False
                cmdSaveAEPension.Enabled = False
                cmdClose.Enabled = True
            Case 1

                cmdUndoAePension.Enabled = True
                cmdSaveAEPension.Enabled = True
                cmdClose.Enabled = False

        End Select

        ' Called after the button states on every call, whatever the state.
        EnableAEPensionControlsByMode()

        Exit Sub

EnableAEPensiononControls_Error:

        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmPayAdditionDeduction.EnablePensionControls"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub

    Private Sub EnableAEPensionControlsByMode()
        On Error GoTo EnableAEPensionControlsByMode_Error

        Exit Sub

EnableAEPensionControlsByMode_Error:

        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmPayAdditionDeduction.EnableAEPensionControlsByMode"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub

    ''' <summary>
    ''' Sets the pension undo, save and Close buttons, then colours both pension rows. Row 0's fund,
    ''' reference, scheme type, limits and ErPaysEe fields follow QPay mode, while row 1 and both
    ''' percentage boxes are always edit style.
    ''' </summary>
    Private Sub EnablePensionControls(ByVal vlngState As qgFormStateEnum)
        On Error GoTo EnablePensionControls_Error
        Dim vControlType As qgControlTypeEnum

        Select Case vlngState
            Case 0

                cmdUndoPension.Enabled = False
                cmdSavePension.Enabled = False
                cmdClose.Enabled = True
            Case 1

                cmdUndoPension.Enabled = True
                cmdSavePension.Enabled = True
                cmdClose.Enabled = False

        End Select

        ' In QPay mode the mode-dependent fields of the first pension row are display only.
        ' Otherwise they are editable.
        If gobjGlobalData.CurrentUser.QPayMode Then
            vControlType = qgControlTypeEnum.qgControlTypedisplay
        Else
            vControlType = qgControlTypeEnum.qgControlTypeEdit
        End If

        Call ShowControlColourcbo(cboFundName(0), vControlType)
        Call ShowControlColourTextBox(txtSchemeReference(0), vControlType)
        Call ShowControlColourcbo(cboSchemeType(0), vControlType)
        Call ShowControlColourControl(chkEmployeePercentage(0), qgControlTypeEnum.qgControlTypeEdit)
        Call ShowControlColourControl(chkEmployerPercentage(0), qgControlTypeEnum.qgControlTypeEdit)
        Call ShowControlColourControl(chkLimits, vControlType)
        Call ShowControlColourControl(chkErPaysEe, vControlType)

        If chkEmployeePercentage(0).CheckState = System.Windows.Forms.CheckState.Unchecked And Not cboFundName(0).Text = "(None)" Then
            Call ShowControlColourTextBox(txtEmployeeValue(0), qgControlTypeEnum.qgControlTypeEdit)
        Else
            Call ShowControlColourTextBox(txtEmployeeValue(0), qgControlTypeEnum.qgControlTypeEdit)
        End If

        If chkEmployerPercentage(0).CheckState = System.Windows.Forms.CheckState.Unchecked And Not cboFundName(0).Text = "(None)" Then
            Call ShowControlColourTextBox(txtEmployerValue(0), qgControlTypeEnum.qgControlTypeEdit)
        Else
            Call ShowControlColourTextBox(txtEmployerValue(0), qgControlTypeEnum.qgControlTypeEdit)
        End If


        Call ShowControlColourcbo(cboFundName(1), qgControlTypeEnum.qgControlTypeEdit)
        Call ShowControlColourTextBox(txtSchemeReference(1), qgControlTypeEnum.qgControlTypeEdit)
        Call ShowControlColourcbo(cboSchemeType(1), qgControlTypeEnum.qgControlTypeEdit)
        Call ShowControlColourTextBox(txtEmployeeValue(1), qgControlTypeEnum.qgControlTypeEdit)
        Call ShowControlColourTextBox(txtEmployerValue(1), qgControlTypeEnum.qgControlTypeEdit)

        Call ShowControlColourControl(chkEmployeePercentage(1), qgControlTypeEnum.qgControlTypeEdit)
        Call ShowControlColourControl(chkEmployerPercentage(1), qgControlTypeEnum.qgControlTypeEdit)

        ' Salary exchange is disabled when the current employee's QPayMode is false. Nothing here
        ' enables it again.
        If Not gobjGlobalData.CurrentEmployee.QPayMode Then
            chkSalaryExchange.Enabled = False
        End If


        Exit Sub

EnablePensionControls_Error:

        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmPayAdditionDeduction.EnablePensionControls"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub

    ''' <summary>
    ''' The WFTC area only drives Close. In the browsing state Close follows Dirty, and while
    ''' editing it is off.
    ''' </summary>
    Private Sub EnableWFTCControls(ByVal vlngState As qgFormStateEnum)
        On Error GoTo EnableWFTCControls_Error

        Select Case vlngState
            Case 0

                cmdClose.Enabled = Dirty
            Case 1

                cmdClose.Enabled = False

        End Select

        Exit Sub

EnableWFTCControls_Error:

        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmPayAdditionDeduction.EnableWFTCControls"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub

    ''' <summary>
    ''' The holiday area only drives Close. In state 1 Close is enabled, and in state 0 it takes the
    ''' value of Dirty.
    ''' </summary>
    Private Sub EnableHolidayControls(ByVal vlngState As qgFormStateEnum)

        On Error GoTo EnableHolidayControls_Error

        Select Case vlngState
            Case 0
                cmdClose.Enabled = Dirty
            Case 1
                cmdClose.Enabled = True

        End Select

        Exit Sub

EnableHolidayControls_Error:

        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmPayAdditionDeduction.EnableHolidayControls"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub
#End Region
End Class
