' Sets which controls on the employee-changes form are enabled, visible or editable for the AE
' pension, deduction, pay-rate history and AEO tabs, picks the active tab's frame, and releases
' the form's data on close. Each Enable…Controls method takes a form state. The default state
' unlocks the tab's list and its add/delete buttons and lets the main Save follow Dirty. The
' modification state locks the list, disables the tab's move-next button (except on pay rates) and
' the main Save, and enables the tab's own Undo and Save. The user-company edit and delete rights
' are applied after that switch, so they override whatever the state set. Every method re-raises
' errors with its own name as the source.
Option Strict Off
Option Explicit On
Imports ADODB
Imports NORSAVEL.GalneRen
Imports NORSAVEL.GalneRen.Pensions
Imports VELRERIX.clsUserCompany
Imports VELRERIX.clsEmployeePensionFund
Imports VELRERIX.clsEnhancedPension

Partial Friend Class frmEmployeeChanges
    Inherits System.Windows.Forms.Form

#Region "Constants"

#End Region

#Region "Data"

    'Collections for deleted items

#End Region

#Region "Methods"

#Region "EnableAEPensionControls"
    ''' <summary>
    ''' Runs after the state switch that sets the AE tab's buttons: Q-Pay checks, permission,
    ''' opt-out, exclusion and postponement rules are then layered on top in that order, so a later
    ''' step can override an earlier one.
    ''' </summary>
    Private Sub EnableAEPensionControls(ByVal vlngState As qgFormStateEnum)

        Dim ldtmFirstDayOfPayPeriod As Date
        Dim ldtmLastDayOfPayPeriod As Date
        Dim ldtmPayDay As Date
        Dim lenmControlType As qgControlTypeEnum
        Dim lclsPay As New BRASAVEL.clsPay
        Dim lclsPayFrequency As New BRASAVEL.clsLUPayFrequency
        Dim lstrPayFrequency As String

        ' Any failure jumps to the handler at the end, which re-raises it rather than swallowing
        ' it.
        On Error GoTo EnableAEPensionControls_Error

        lstrPayFrequency = ""

        ' A state other than default or modification leaves the AE tab's buttons as they were.
        Select Case vlngState
            Case qgFormStateEnum.qgFormStateDefault
                cmdUndoAEPension.Enabled = False
                cmdSaveAEPension.Enabled = False
                cmdSave.Enabled = Dirty
            Case qgFormStateEnum.qgFormStateModification
                cmdUndoAEPension.Enabled = True
                cmdSaveAEPension.Enabled = True
                cmdSave.Enabled = False
                cmdAEPensionMoveNext.TabStop = False
                cmdAEPensionMoveNext.Enabled = False
        End Select

        'Get dtmLastDayOfPayPeriod
        ' If in Q-Pay mode then disable the DB Transitional checkbox if the last Day Of the Pay Period is greater than 06/04/2012
        If (gobjGlobalData.CurrentUser.QPayMode) And Not gobjGlobalData.CurrentEmployee Is Nothing Then
            ' The pay frequency description for the employee's frequency key is looked up first,
            ' because the period calculation below is given that text rather than the key.
            If lclsPayFrequency.GetDescriptionFromPK(lstrPayFrequency, gobjGlobalData.CurrentEmployee.FKLUPayFrequency) = True Then
                ' With the company key, the employee's LastPayWM and the frequency text, this
                ' fills the first day, last day and pay day of the pay period; only the last day
                ' is used below. If either lookup returns False, the checkbox is left as it was.
                If lclsPay.GetStartAndEndOfPayPeriod(gobjGlobalData.CurrentCompany.PKCompany, gobjGlobalData.CurrentEmployee.LastPayWM, lstrPayFrequency, ldtmLastDayOfPayPeriod, ldtmFirstDayOfPayPeriod, ldtmPayDay) = True Then
                    ' Only a period ending after the transitional-period end constant disables the
                    ' checkbox. A period ending on that date exactly keeps it enabled. Nothing
                    ' here re-enables it, so once disabled it stays so until other code changes
                    ' it.
                    If ldtmLastDayOfPayPeriod > GalneRen.Pensions.Constants.AEPhasingDates.dtmDB_TRANSITIONAL_PERIOD_END Then
                        'Disable DB Transitional Period checkbox
                        chkDBTransitionalPeriod.Enabled = False
                    End If
                End If
            End If
        End If

        If gobjGlobalData.CurrentUser.QPayMode Then
            lenmControlType = qgControlTypeEnum.qgControlTypedisplay
        Else
            lenmControlType = qgControlTypeEnum.qgControlTypeEdit
        End If

        'get the user company security settings for this employee
        If Not gobjGlobalData.CurrentUserCompany Is Nothing Then
            ' Users without employee edit rights cannot save the AE pension tab, even in
            ' modification state where the switch above just enabled the button.
            If gobjGlobalData.CurrentUserCompany.EmployeeEdit = False Then
                cmdSaveAEPension.Enabled = False
            End If
        End If

        ' The opt-out control shows only its separators when no opt-out date has been entered. In
        ' that case the opt-out reference is shown read-only, and it becomes editable as soon as a
        ' date is present.
        If mecOptOut.Text = "  /  /" Then
            ShowControlColourTextBox(txtOptOutRef, qgControlTypeEnum.qgControlTypedisplay)
        Else
            ShowControlColourTextBox(txtOptOutRef, qgControlTypeEnum.qgControlTypeEdit)
        End If

        ' Excluding the employee from AE disables every AE input frame and combo.
        If chkExludedFromAE.Checked Then
            fraAEPensionFund.Enabled = False
            fraAutoEnrolment.Enabled = False
            fraAEBF.Enabled = False
            fraAEAlreadyPaid.Enabled = False
            cboAEGroup.Enabled = False
            cboPaymentSource.Enabled = False
            txtNICReinvestment.Enabled = False
            chkSalaryExchange.Enabled = False
        Else
            ' The else branch does not touch fraAEBF or fraAEAlreadyPaid, so after an exclusion is
            ' cleared they keep whatever enabled state they already had.
            fraAEPensionFund.Enabled = True
            fraAutoEnrolment.Enabled = True
            cboAEGroup.Enabled = True
            cboPaymentSource.Enabled = True
            ' The NIC reinvestment box is editable only when the employee is not excluded and
            ' salary exchange is ticked. For example, unticking salary exchange disables it even
            ' though the rest of the tab is enabled.
            If chkSalaryExchange.Checked Then
                txtNICReinvestment.Enabled = True
            Else
                txtNICReinvestment.Enabled = False
            End If
            chkSalaryExchange.Enabled = True
        End If

        'disable the combo once postponement date has been applicable
        If chkActiveAEPension.Checked Or chkAlreadyInQualifyingScheme.Checked Then
            cboPostponementDate.Enabled = False
            cboPostponementDate.Text = mstr_NO_POSTPONEMENT
        End If

        ' Whatever happened above, the postponement combo ends up disabled and hidden, and the
        ' date picker is the visible postponement input.
        cboPostponementDate.Enabled = False
        cboPostponementDate.Visible = False
        dtpPostponement.Visible = True

        Exit Sub

EnableAEPensionControls_Error:

        ' When the error source matches NORSAVEL (compared case-insensitively), it is replaced by
        ' a form-and-method name so the caller can tell where it came from. The error is then
        ' raised again with its original number and description.
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.EnablePensionControls"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

        Exit Sub

    End Sub
#End Region

#Region "EnableDeductionControls"
    ''' <summary>
    ''' Sets the deduction tab's list and button state for the given form state, then applies
    ''' permissions, then refreshes the start-date control via EnableDeductionStartDate.
    ''' </summary>
    Private Sub EnableDeductionControls(ByVal vlngState As qgFormStateEnum)

        On Error GoTo EnableDeductionControls_Error

        Select Case vlngState
            Case qgFormStateEnum.qgFormStateDefault
                With lvwDeduction
                    ' With HideSelection off, the selected deduction stays highlighted while focus
                    ' is elsewhere on the form.
                    .HideSelection = False
                    .Enabled = True
                End With
                cmdAddNewDeduction.Enabled = True
                ' EnableDeleteDeduction is called in both states. The permission check below runs
                ' after it, so a user without delete rights still ends with Delete disabled.
                EnableDeleteDeduction()
                cmdUndoDeduction.Enabled = False
                cmdSaveDeduction.Enabled = False
                cmdSave.Enabled = Dirty
            Case qgFormStateEnum.qgFormStateModification
                With lvwDeduction
                    .FullRowSelect = True
                    ' While a deduction is being edited, the list is disabled and its selection
                    ' hidden, so the user cannot switch to another row mid-edit.
                    .HideSelection = True
                    .Enabled = False
                End With
                cmdDeductionMoveNext.TabStop = False
                cmdDeductionMoveNext.Enabled = False
                cmdAddNewDeduction.Enabled = False
                EnableDeleteDeduction()
                cmdUndoDeduction.Enabled = True
                ' With no deduction descriptions loaded there is nothing valid to save, so Save
                ' stays disabled even though Undo is enabled.
                If cboDeductionDescription.Items.Count = 0 Then
                    cmdSaveDeduction.Enabled = False
                Else
                    cmdSaveDeduction.Enabled = True
                End If

                cmdSave.Enabled = False
                ' The starting amount is made editable here, but the default branch does not make
                ' it read-only again.
                txtDeductionStartingAmount.ReadOnly = False

        End Select

        'get the user company security settings for this employee
        If Not gobjGlobalData.CurrentUserCompany Is Nothing Then
            ' Missing edit rights remove Add and Save. Missing delete rights remove Delete. A
            ' missing user-company record applies neither restriction.
            If gobjGlobalData.CurrentUserCompany.EmployeeEdit = False Then
                cmdAddNewDeduction.Enabled = False
                cmdSaveDeduction.Enabled = False
            End If
            If gobjGlobalData.CurrentUserCompany.EmployeeDelete = False Then
                cmdDeleteDeduction.Enabled = False
            End If
        End If

        ' Runs for every state, after the permission checks.
        EnableDeductionStartDate()

        Exit Sub

EnableDeductionControls_Error:

        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.EnableDeductionControls"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

        Exit Sub

    End Sub
#End Region

#Region "EnablePayHistoryControls"
    ''' <summary>
    ''' Sets the pay-rate history tab's controls. A pay frequency can only change while no rates
    ''' exist or while editing in a mode that permits it. The salaried flag decides which rate boxes
    ''' are editable, and EffectiveDateCbo chooses which effective-date input is shown.
    ''' </summary>
    Private Sub EnablePayHistoryControls(ByVal vlngState As qgFormStateEnum)

        On Error GoTo EnablePayHistoryControls_Error

        Select Case vlngState

            Case qgFormStateEnum.qgFormStateDefault
                With lvwPayHistory
                    .HideSelection = False
                    .Enabled = True
                End With
                ' Add and Delete are both tied to the pay history collection being non-empty. With
                ' no history loaded, neither button is available in the default state.
                If mcolPayHistorys.Count > 0 Then
                    cmdDeleteRate.Enabled = True
                    cmdAddRate.Enabled = True
                Else
                    cmdDeleteRate.Enabled = False
                    cmdAddRate.Enabled = False
                End If

                cmdUndoRate.Enabled = False
                cmdSaveRate.Enabled = False
                cmdSave.Enabled = Dirty

                'allow change in pay frequency if there are no rates
                If lvwPayHistory.Items.Count = 0 Then
                    cboPayFrequency.Enabled = True
                Else
                    cboPayFrequency.Enabled = False
                End If
                ' Resetting this flag in the default state means the masked effective-date box,
                ' not the combo, is shown below.
                EffectiveDateCbo = False


            Case qgFormStateEnum.qgFormStateModification
                With lvwPayHistory
                    .FullRowSelect = True
                    .HideSelection = True
                    .Enabled = False
                End With

                cmdPayRateMoveNext.TabStop = False
                ' Unlike the other tabs, the pay-rate move-next button stays enabled during
                ' modification, though it is removed from the tab order.
                cmdPayRateMoveNext.Enabled = True

                'qpay and update mode do not allow frequency change
                If ModificationModePayRate = qgModificationModeEnum.qgModificationModeUpdate And Not CurrentPayRate And lvwPayHistory.Items.Count > 0 Then
                    cboPayFrequency.Enabled = False
                Else
                    cboPayFrequency.Enabled = True
                End If
                cmdAddRate.Enabled = False
                cmdDeleteRate.Enabled = False
                cmdUndoRate.Enabled = True
                cmdSaveRate.Enabled = True
                cmdSave.Enabled = False
        End Select

        ' Salaried employees can edit both the period pay rate and the hourly rate. Otherwise only
        ' the hourly rate is editable, and the pay rate is shown read-only and reset to zero.
        If chkSalaried.CheckState = CheckState.Checked Then
            ShowControlColourTextBox(txtPayRate, qgControlTypeEnum.qgControlTypeEdit)
            lblPayRatePeriod.Enabled = True
            ShowControlColourTextBox(txtRatePerHour, qgControlTypeEnum.qgControlTypeEdit)
        Else
            ShowControlColourTextBox(txtRatePerHour, qgControlTypeEnum.qgControlTypeEdit)
            ShowControlColourTextBox(txtPayRate, qgControlTypeEnum.qgControlTypedisplay)
            lblPayRatePeriod.Enabled = False
            txtPayRate.Text = "0.00"
        End If

        ' Exactly one of the two effective-date inputs is visible: the combo when EffectiveDateCbo
        ' is True, the masked box otherwise.
        If EffectiveDateCbo = True Then
            cboEffectiveDate.Visible = True
            mecEffectiveDate.Visible = False
        Else
            cboEffectiveDate.Visible = False
            mecEffectiveDate.Visible = True
        End If

        'get the user company security settings for this employee
        If Not gobjGlobalData.CurrentUserCompany Is Nothing Then
            ' Without edit rights, Save, Add and Delete are all disabled on this tab. There is no
            ' separate check for delete rights here.
            If gobjGlobalData.CurrentUserCompany.EmployeeEdit = False Then
                cmdSaveRate.Enabled = False
                cmdAddRate.Enabled = False
                cmdDeleteRate.Enabled = False
            End If
        End If

        Exit Sub

EnablePayHistoryControls_Error:

        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.EnablePayHistoryControls"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

        Exit Sub

    End Sub
#End Region

#Region "EnableAEOControls"
    ''' <summary>
    ''' Sets the AEO tab's controls for the given form state, then applies the edit and delete
    ''' permissions.
    ''' </summary>
    Private Sub EnableAEOControls(ByVal vlngState As qgFormStateEnum)

        On Error GoTo EnableAEOControls_Error

        Select Case vlngState

            Case qgFormStateEnum.qgFormStateDefault
                With lvwAEO
                    .HideSelection = False
                    .Enabled = True
                End With

                ' A new AEO can only be added when at least one order type is loaded to choose
                ' from.
                If cboOrderType.Items.Count = 0 Then
                    cmdAddNewAEO.Enabled = False
                Else
                    cmdAddNewAEO.Enabled = True
                End If

                ' Delete is offered only when the employee has at least one AEO in the collection.
                If mcolEmployeeAEOs.Count > 0 Then
                    cmdDeleteAEO.Enabled = True
                Else
                    cmdDeleteAEO.Enabled = False
                End If

                cmdUndoAEO.Enabled = False
                cmdSaveAEO.Enabled = False
                cmdSave.Enabled = Dirty

            Case qgFormStateEnum.qgFormStateModification
                With lvwAEO
                    .FullRowSelect = True
                    .HideSelection = True
                    .Enabled = False
                End With

                cmdAEOMoveNext.TabStop = False
                cmdAEOMoveNext.Enabled = False
                cmdAddNewAEO.Enabled = False
                cmdDeleteAEO.Enabled = False
                cmdUndoAEO.Enabled = True
                cmdSaveAEO.Enabled = True
                cmdSave.Enabled = False
        End Select

        'get the user company security settings for this employee
        If Not gobjGlobalData.CurrentUserCompany Is Nothing Then
            If gobjGlobalData.CurrentUserCompany.EmployeeEdit = False Then
                cmdAddNewAEO.Enabled = False
                cmdSaveAEO.Enabled = False
            End If
            If gobjGlobalData.CurrentUserCompany.EmployeeDelete = False Then
                cmdDeleteAEO.Enabled = False
            End If
        End If

        Exit Sub

EnableAEOControls_Error:

        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.EnableAEOControls"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

        Exit Sub

    End Sub

#End Region

#Region "EnableTaxCreditControls"
    Private Sub EnableTaxCreditControls(ByVal vlngState As qgFormStateEnum)

        On Error GoTo EnableTaxCreditControls_Error

        ' Both state branches are empty, so this method changes no control whatever state is
        ' passed.
        Select Case vlngState
            Case qgFormStateEnum.qgFormStateDefault

            Case qgFormStateEnum.qgFormStateModification

        End Select

        Exit Sub

EnableTaxCreditControls_Error:

        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.EnableTaxCreditControls"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

        Exit Sub

    End Sub

#End Region

#Region "EnableTabs"
    ''' <summary>
    ''' Enables the frame for the tab index passed and disables the others. Index 0 is General,
    ''' continuing in order to 10 for Notes. An index outside 0 to 10 changes no frame. It returns
    ''' True whenever it completes, since errors are re-raised rather than returned as False.
    ''' </summary>
    Private Function EnableTabs(ByVal vlngCurrentTab As Integer) As Boolean

        On Error GoTo EnableTabs_Error

        ' This record is filled by ReturnUserCompany below. It is separate from the user company
        ' held on the global data object that the other methods read.
        Dim objUserCompany As New VELRERIX.clsUserCompany


        Select Case vlngCurrentTab
            Case 0 'General TAB
                fraGeneral.Enabled = True
                fraPersonal.Enabled = False
                fraTaxandNI.Enabled = False
                fraPayMethod.Enabled = False
                fraPayRates.Enabled = False
                fraAddition.Enabled = False
                fraDeduction.Enabled = False
                fraAEO.Enabled = False
                fraPension.Enabled = False
                fraAEPension.Enabled = False
                fraNotes.Enabled = False

            Case 1 'Personal TAB

                fraGeneral.Enabled = False
                fraPersonal.Enabled = True
                fraTaxandNI.Enabled = False
                fraPayMethod.Enabled = False
                fraPayRates.Enabled = False
                fraAddition.Enabled = False
                fraDeduction.Enabled = False
                fraAEO.Enabled = False
                fraPension.Enabled = False
                fraAEPension.Enabled = False
                fraNotes.Enabled = False

            Case 2 'Tax and NI TAB

                fraGeneral.Enabled = False
                fraPersonal.Enabled = False
                fraTaxandNI.Enabled = True
                fraPayMethod.Enabled = False
                fraPayRates.Enabled = False
                fraAddition.Enabled = False
                fraDeduction.Enabled = False
                fraAEO.Enabled = False
                fraPension.Enabled = False
                fraAEPension.Enabled = False
                fraNotes.Enabled = False

            Case 3 'Pay Method TAB

                fraGeneral.Enabled = False
                fraPersonal.Enabled = False
                fraTaxandNI.Enabled = False
                fraPayMethod.Enabled = True
                fraPayRates.Enabled = False
                fraAddition.Enabled = False
                fraDeduction.Enabled = False
                fraAEO.Enabled = False
                fraPension.Enabled = False
                fraAEPension.Enabled = False
                fraNotes.Enabled = False

            Case 4 'Pay Rates TAB

                fraGeneral.Enabled = False
                fraPersonal.Enabled = False
                fraTaxandNI.Enabled = False
                fraPayMethod.Enabled = False
                fraPayRates.Enabled = True
                fraAddition.Enabled = False
                fraDeduction.Enabled = False
                fraAEO.Enabled = False
                fraPension.Enabled = False
                fraAEPension.Enabled = False
                fraNotes.Enabled = False


            Case 5 'Addition TAB

                fraGeneral.Enabled = False
                fraPersonal.Enabled = False
                fraTaxandNI.Enabled = False
                fraPayMethod.Enabled = False
                fraPayRates.Enabled = False
                fraAddition.Enabled = True
                fraDeduction.Enabled = False
                fraAEO.Enabled = False
                fraPension.Enabled = False
                fraAEPension.Enabled = False
                fraNotes.Enabled = False

            Case 6 'Deduction TAB

                fraGeneral.Enabled = False
                fraPersonal.Enabled = False
                fraTaxandNI.Enabled = False
                fraPayMethod.Enabled = False
                fraPayRates.Enabled = False
                fraAddition.Enabled = False
                fraDeduction.Enabled = True
                fraAEO.Enabled = False
                fraPension.Enabled = False
                fraAEPension.Enabled = False
                fraNotes.Enabled = False

            Case 7 'AEO TAB

                fraGeneral.Enabled = False
                fraPersonal.Enabled = False
                fraTaxandNI.Enabled = False
                fraPayMethod.Enabled = False
                fraPayRates.Enabled = False
                fraAddition.Enabled = False
                fraDeduction.Enabled = False
                fraAEO.Enabled = True
                fraPension.Enabled = False
                fraAEPension.Enabled = False
                fraNotes.Enabled = False

            Case 8 'Pension TAB

                fraGeneral.Enabled = False
                fraPersonal.Enabled = False
                fraTaxandNI.Enabled = False
                fraPayMethod.Enabled = False
                fraPayRates.Enabled = False
                fraAddition.Enabled = False
                fraDeduction.Enabled = False
                fraAEO.Enabled = False
                fraPension.Enabled = True
                fraAEPension.Enabled = False
                fraNotes.Enabled = False


            Case 9 'AE Pension TAB

                fraGeneral.Enabled = False
                fraPersonal.Enabled = False
                fraTaxandNI.Enabled = False
                fraPayMethod.Enabled = False
                fraPayRates.Enabled = False
                fraAddition.Enabled = False
                fraDeduction.Enabled = False
                fraAEO.Enabled = False
                fraPension.Enabled = False
                fraNotes.Enabled = False

                ' The AE pension frame is enabled only when the AutoEnrolmentPIN flag is True and
                ' the employee is not a subcontractor. Either the saved subcontractor flag or the
                ' ticked checkbox on the form counts, so ticking the box before saving already
                ' disables the frame.
                If gobjGlobalData.AutoEnrolmentPIN = True Then
                    If gobjGlobalData.CurrentEmployee.Subcontractor Or chkSubcontractor.Checked Then
                        fraAEPension.Enabled = False
                    Else
                        fraAEPension.Enabled = True
                    End If
                Else
                    fraAEPension.Enabled = False
                End If

            Case 10 'Notes TAB

                fraGeneral.Enabled = False
                fraPersonal.Enabled = False
                fraTaxandNI.Enabled = False
                fraPayMethod.Enabled = False
                fraPayRates.Enabled = False
                fraAddition.Enabled = False
                fraDeduction.Enabled = False
                fraAEO.Enabled = False
                fraPension.Enabled = False
                fraAEPension.Enabled = False
                fraNotes.Enabled = True
                fraAEPension.Enabled = False

        End Select

        'get the user company security settings for this employee
        If ReturnUserCompany(objUserCompany, gobjGlobalData.CurrentCompany.PKCompany, gobjGlobalData.CurrentUser.PKUser) = True Then
            ' Without edit rights the main Save, Add New and Add Bank buttons are disabled
            ' whichever tab is selected.
            If objUserCompany.EmployeeEdit = False Then
                cmdSave.Enabled = False
                cmdAddNew.Enabled = False
                cmdAddBank.Enabled = False
            End If
        End If

        EnableTabs = True

        Exit Function

EnableTabs_Error:

        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.EnableTabs"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

#End Region

#Region "EnableListViewButtons"
    ''' <summary>
    ''' Uses the selected tab index with the same numbering as EnableTabs. Only tabs 4 to 7 have
    ''' list buttons. On those it moves focus to the add button and returns the move-next button to
    ''' the tab order. Any other tab is left unchanged.
    ''' </summary>
    Private Function EnableListViewButtons() As Boolean

        On Error GoTo EnableListViewButtons_Error

        Select Case tabEmployee.SelectedIndex

            Case 5 'Addition TAB
                'add new button
                'select focus if new button is enabled
                If cboAdditionDescription.Items.Count > 0 Then
                    cmdAddNewAddition.Focus()
                End If
                cmdAdditionMoveNext.TabStop = True
                cmdAdditionMoveNext.Enabled = True

            Case 6 'Deduction TAB
                'add new button
                'select focus if new button is enabled
                If cboDeductionDescription.Items.Count > 0 Then
                    cmdAddNewDeduction.Focus()
                End If
                cmdDeductionMoveNext.TabStop = True
                cmdDeductionMoveNext.Enabled = True

            Case 7 'AEO TAB
                'add new button
                'select focus if new button is enabled
                If cboOrderType.Items.Count > 0 Then
                    cmdAddNewAEO.Focus()
                End If
                cmdAEOMoveNext.TabStop = True
                cmdAEOMoveNext.Enabled = True

            Case 4 'Pay Rate TAB
                'Add New Button
                If cboPayFrequency.Items.Count > 0 Then
                    If cmdAddRate.Enabled = True Then
                        'select focus if new button is enables
                        cmdAddRate.Focus()
                    End If
                End If
                cmdPayRateMoveNext.TabStop = True
                cmdPayRateMoveNext.Enabled = True

        End Select

        EnableListViewButtons = True

        Exit Function

EnableListViewButtons_Error:

        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.EnableListViewButtons"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
#End Region

#Region "TidyForm"
    ''' <summary>
    ''' Releases the form's object, collection and recordset references and resets the shared
    ''' last-control name. Code that reads these fields after this runs finds Nothing.
    ''' </summary>
    Private Sub TidyForm()

        On Error GoTo TidyForm_Error

        'Tidy objects

        mobjBankAccount = Nothing
        mobjCompany = Nothing
        mobjEmployee = Nothing
        mobjEmployeeBF = Nothing

        'tidy collections for item to be deleted

        mcolDeletedAdditions = Nothing
        ' These collections of items marked for deletion are dropped along with the live
        ' collections below.
        mcolDeletedDeductions = Nothing
        mcolDeletedTaxCredits = Nothing
        mcolDeletedAEOs = Nothing
        mcolDeletedPayHistorys = Nothing

        'tidy collections

        mcolEmployeeAdditions = Nothing
        mcolEmployeeBFNIs = Nothing
        mcolEmployeeDeductions = Nothing
        mrstEmployeesForCompanys = Nothing
        mcolEmployeePensionFunds = Nothing
        mcolTaxCredits = Nothing
        mcolDepartmentCostings = Nothing
        mcolPreviousEmployments = Nothing
        mcolTaxDistricts = Nothing

        'ensure the last control name is tidied
        gobjGlobalData.LastControlName = ""

        Exit Sub

TidyForm_Error:

        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.TidyForm"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub
#End Region

#Region "LockUnlockEmployee"
    ''' <summary>
    ''' Forwards the lock or unlock request for the given employee key to the shared gobjVELRERIX
    ''' object and returns its result unchanged. The user name and lock date are passed by
    ''' reference, so the caller receives whatever that call writes into them.
    ''' </summary>
    Private Function LockUnlockEmployee(ByVal vlngPKEmployee As Object, ByVal vlngAction As VELRERIX.clsQTACBL.TorteTecRecLockEnum, ByRef rstrUserName As String, ByRef rdtmLockDate As Date) As Boolean

        On Error GoTo LockUnlockEmployee_Error

        ' If a directory with this name exists under the current working directory, a message box
        ' names this method before the call runs.
        If System.IO.Directory.Exists("TALMEVIK DEV MSG") Then
            MsgBox("LockUnlockEmployee")
        End If

        LockUnlockEmployee = gobjVELRERIX.TorteTecLockUnlockEmployee(vlngPKEmployee, vlngAction, rstrUserName, rdtmLockDate)

        Exit Function

LockUnlockEmployee_Error:

        With Err
            ' Here the source is compared against the application's assembly name,
            ' case-sensitively, rather than against the upper-cased NORSAVEL text the other
            ' handlers use.
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "frmEmployeeChanges.LockUnlockEmployee"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

#End Region

#End Region

#Region "Controls"

#Region "GalneRen"

#Region "EmployeeChanges"

    'General

    'Personal 

    'Tax

    'Pay Method


    'Pay Rates

    'Additions

    'Deductions

    'Attachment of Earnings

    'AE Pension
#End Region

#End Region

#End Region

End Class
