' Sets which controls on the company maintenance form are enabled, visible or read-only, based on
' the form state, the modification mode, registration and configuration flags in the global data,
' the user's rights on the selected company, and records read through the global data-access
' object. EnableControls is the entry point. It runs its checks one after another, each writing
' straight to control properties, and near its end calls EnableControlsOther to set the quarterly,
' half-yearly and annual payslip controls from the current company's pay frequency. Later steps
' can override earlier ones, so the order matters. Both methods relabel errors raised by the
' library whose source name is checked, then raise them again.
Option Strict Off
Option Explicit On

Imports VELRERIX
Imports ADODB

Partial Friend Class frmCompany
    Inherits System.Windows.Forms.Form
#Region "Private Functions"
    ''' <summary>
    ''' Enables the month 3, 6, 9 and 12 payslip-date and period-end controls to match the current
    ''' company's pay frequency, and enables or disables the group that holds them.
    ''' </summary>
    Private Function EnableControlsOther() As Boolean
        'Originally part of EnableControls(), but is split up because
        'EnableControls() uses too much stack space.
        On Error GoTo ErrorHandler

        ' The four month text boxes are always coloured as display-only, whatever the pay
        ' frequency turns out to be.
        ShowControlColourTextBox(txtMth3, qgControlTypeEnum.qgControlTypedisplay)
        ShowControlColourTextBox(txtMth6, qgControlTypeEnum.qgControlTypedisplay)
        ShowControlColourTextBox(txtMth9, qgControlTypeEnum.qgControlTypedisplay)
        ShowControlColourTextBox(txtMth12, qgControlTypeEnum.qgControlTypedisplay)

        Dim objPayFrequencys As New clsLUPayFrequencys
        ' The lookup is keyed on the global current company, not on mobjCompany. If it finds
        ' nothing, the whole Select is skipped and every month control keeps the enabled state it
        ' already had.
        If gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", gobjGlobalData.CurrentCompany.FKLUPayFrequency, objPayFrequencys) Then
            Dim strLP As String
            ' Only the first returned record is read. The comparison is made on the upper-cased
            ' value, so "Quarterly" and "QUARTERLY" both match the first case.
            strLP = UCase(objPayFrequencys(1).PayFrequency)
            Select Case strLP
                ' Quarterly pay uses all four quarter-end months, so every pair of controls is
                ' switched on and none are switched off.
                Case "QUARTERLY"
                    grpOtherPayFreq.Enabled = True
                    mecMth3PayslipDate.Enabled = True
                    mecMth3PayPeriodEnd.Enabled = True
                    mecMth6PayslipDate.Enabled = True
                    mecMth6PayPeriodEnd.Enabled = True
                    mecMth9PayslipDate.Enabled = True
                    mecMth9PayPeriodEnd.Enabled = True
                    mecMth12PayslipDate.Enabled = True
                    mecMth12PayPeriodEnd.Enabled = True
                ' Half-yearly pay uses months 6 and 12 only; months 3 and 9 are disabled so stale
                ' dates there cannot be edited.
                Case "HALF-YEARLY"
                    mecMth6PayslipDate.Enabled = True
                    mecMth6PayPeriodEnd.Enabled = True
                    mecMth12PayslipDate.Enabled = True
                    mecMth12PayPeriodEnd.Enabled = True
                    mecMth3PayslipDate.Enabled = False
                    mecMth3PayPeriodEnd.Enabled = False
                    mecMth9PayslipDate.Enabled = False
                    mecMth9PayPeriodEnd.Enabled = False
                    mecMth12PayslipDate.Enabled = True
                    mecMth12PayPeriodEnd.Enabled = True
                    grpOtherPayFreq.Enabled = True
                ' Annual pay uses only the month-12 controls.
                Case "ANNUAL"
                    mecMth12PayslipDate.Enabled = True
                    mecMth12PayPeriodEnd.Enabled = True
                    mecMth3PayslipDate.Enabled = False
                    mecMth3PayPeriodEnd.Enabled = False
                    mecMth6PayslipDate.Enabled = False
                    mecMth6PayPeriodEnd.Enabled = False
                    mecMth9PayslipDate.Enabled = False
                    mecMth9PayPeriodEnd.Enabled = False
                    grpOtherPayFreq.Enabled = True
                ' Any other frequency, such as weekly or monthly, has no use for these fields.
                ' Everything is disabled, including the group box.
                Case Else
                    mecMth3PayslipDate.Enabled = False
                    mecMth3PayPeriodEnd.Enabled = False
                    mecMth6PayslipDate.Enabled = False
                    mecMth6PayPeriodEnd.Enabled = False
                    mecMth9PayslipDate.Enabled = False
                    mecMth9PayPeriodEnd.Enabled = False
                    mecMth12PayslipDate.Enabled = False
                    mecMth12PayPeriodEnd.Enabled = False
                    grpOtherPayFreq.Enabled = False
            End Select

        End If
        ' Exit here so that normal completion does not fall through into the handler.
        Exit Function
ErrorHandler:

        ' Only errors whose source is this library name are relabelled, so that callers can see
        ' which form raised them. Errors from other sources keep their own source.
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmCompany.EnableControls"
        End If

        ' Raises the error again with its original number and description, so the caller's handler
        ' receives it rather than it being swallowed here.
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Applies every enable and visibility rule on the form for the given form state. Call it again
    ''' whenever the state, the selected company, the tab or a driving checkbox changes, because it
    ''' reads the controls' current values, such as Checked and Text, and leaves some controls
    ''' untouched in some branches.
    ''' </summary>
    Private Function EnableControls(ByVal vlngState As qgFormStateEnum) As Boolean
        Dim blnAllowAdd As Boolean
        Dim objRTILog As clsRTILogs
        Dim blnRTIOnboardingCompleted As Boolean
        Dim objUserCompany As New VELRERIX.clsUserCompany
        Dim objPays As New VELRERIX.clsPays
        blnAllowAdd = False
        Dim strStatement As String = ""
        Dim objEOYTotals As clsEoytotals
        Dim lngPayCount As Integer
        Dim objRs As Recordset

        ' Any runtime error, including a failed numeric conversion or a missing first record in a
        ' lookup, jumps to the handler and is raised again to the caller.
        On Error GoTo ErrorHandler

        ' States other than Default and Modification leave these buttons as they were.
        Select Case vlngState

            ' In the default state, the buttons that act on an existing company are available only
            ' when the list holds at least one company.
            Case qgFormStateEnum.qgFormStateDefault
                cmdAddNew.Enabled = True
                If lstCompany.Items.Count > 0 Then
                    cmdDelete.Enabled = True
                    cmdAdditionsDeductions.Enabled = True
                    cmdDivDepLocGL.Enabled = True
                    cmdGLCodes.Enabled = True
                Else
                    cmdDelete.Enabled = False
                    cmdAdditionsDeductions.Enabled = False
                    cmdDivDepLocGL.Enabled = False
                    cmdGLCodes.Enabled = False
                End If
                cmdSave.Enabled = False
                cmdUndo.Enabled = False
                cmdClose.Enabled = True
                lstCompany.Enabled = True
            ' While a record is being edited, only Save, Undo and Close are usable. The company
            ' list stays enabled only if it is the control that has focus.
            Case qgFormStateEnum.qgFormStateModification
                cmdAddNew.Enabled = False
                cmdDelete.Enabled = False
                cmdSave.Enabled = True
                cmdUndo.Enabled = True
                cmdClose.Enabled = True
                cmdAdditionsDeductions.Enabled = False
                cmdDivDepLocGL.Enabled = False
                cmdGLCodes.Enabled = False
                If Not ActiveControl Is Nothing Then
                    Select Case ActiveControl.Name
                        Case Is = "lstCompany"
                            lstCompany.Enabled = True
                        Case Else
                            lstCompany.Enabled = False
                    End Select
                End If
        End Select

        ' Fund and scheme combos are locked while a new company is being inserted and unlocked for
        ' updates.
        If ModificationMode = qgModificationModeEnum.qgModificationModeInsert Then
            cboFundName.Enabled = False
            cboSchemeType.Enabled = False
        Else
            cboFundName.Enabled = True
            cboSchemeType.Enabled = True
        End If
        ' AE1 changes
        If gobjGlobalData.AutoEnrolmentPIN Then
            fraAE.Enabled = True
            fraPayReference.Enabled = True
            fraProRata.Enabled = True
            ' A staging-date mask showing only its separators means no date has been entered. In
            ' that case the default scheme frame is left as it was rather than enabled.
            If mecStagingDate.Text = "  /  /" Then
            Else
                fraDefaultAEScheme.Enabled = True
            End If
            cboAEFundName.Enabled = True

            fraAEPostponement.Enabled = True
            fraEJPostponement.Enabled = True

            EnableControlsAEPension()
        Else
            fraAE.Enabled = False
            fraPayReference.Enabled = False
            fraProRata.Enabled = False
            fraDefaultAEScheme.Enabled = False
            chkAllowTalmevikToAssessWorkers.Enabled = False
            cboAEFundName.Enabled = False

            fraAEPostponement.Enabled = False
            fraEJPostponement.Enabled = False
            chkPostponeOnStaging.Enabled = False
            chkPostponeOnNewEmployment.Enabled = False
            chkEnableEJPostponement.Enabled = False

        End If

        ' Permission checks run only when a company object is loaded, and only if the user-company
        ' record for this company and user can be read.
        If Not mobjCompany Is Nothing Then
            If ReturnUserCompany(objUserCompany, CInt(mobjCompany.PKCompany), CInt(gobjGlobalData.CurrentUser.PKUser)) Then
                ' Without edit rights, the editing buttons are disabled even if the form-state
                ' block above enabled them.
                If Not objUserCompany.CompanyEdit Then
                    cmdSave.Enabled = False
                    cmdDelete.Enabled = False
                    cmdAddBank.Enabled = False
                    cmdWeeks.Enabled = False
                    cmdMonths.Enabled = False
                End If
                If Not gobjGlobalData.CurrentUser.CreateCompanies Then
                    cmdAddNew.Enabled = False
                Else
                    ' A user who may create companies always gets Save while inserting. This
                    ' overrides the CompanyEdit check above. For example, a user lacking edit
                    ' rights on the selected company can still save a new one.
                    If ModificationMode = qgModificationModeEnum.qgModificationModeInsert Then
                        cmdSave.Enabled = True
                    End If
                End If
            End If
        End If

        If gobjGlobalData.FBIRegistered Then
            cmdPayslipReportsMoveNext.Enabled = True
        Else
            cmdPayslipReportsMoveNext.Enabled = False
        End If

        ' When the registration is neither bureau nor specialist, the holiday-credit, costing and
        ' umbrella options are hidden. The block for the other case shows them all again.
        If gobjGlobalData.Bureau = False And gobjGlobalData.Specialist = False Then
            lblHolidayGPPer.Visible = False
            txtHolidayGPPer.Visible = False
            lblGPLimit.Visible = False
            txtGPLimit.Visible = False
            chkPayEmpNoHours.Visible = False
            chkDisableHolCredWarning.Visible = False
            chkShowHolidayCredits.Visible = False
            chkIncStatPayinHolCredits.Visible = False
            chkAllowHolAccRelease.Visible = False
            fraHolCredits.Visible = False
            fraCostings.Enabled = False
            optCosting(0).Enabled = False
            optCosting(1).Enabled = False
            optCosting(2).Enabled = False
            chkPayDirect.Visible = False
            lblQuarterlyTaxText.Visible = False
            txtQuarterlyTaxText.Visible = False
            chkTotalLinesOnUmbrella.Visible = False
        Else
            lblHolidayGPPer.Visible = True
            txtHolidayGPPer.Visible = True
            lblGPLimit.Visible = True
            txtGPLimit.Visible = True
            chkPayEmpNoHours.Visible = True
            chkDisableHolCredWarning.Visible = True
            chkShowHolidayCredits.Visible = True
            chkIncStatPayinHolCredits.Visible = True
            chkAllowHolAccRelease.Visible = True
            fraHolCredits.Visible = True
            fraCostings.Enabled = True
            optCosting(0).Enabled = True
            optCosting(1).Enabled = True
            optCosting(2).Enabled = True
            chkPayDirect.Visible = True
            lblQuarterlyTaxText.Visible = True
            txtQuarterlyTaxText.Visible = True
            chkTotalLinesOnUmbrella.Visible = True
        End If

        ' This is the exact complement of the condition above, so the bureau, section and logo
        ' controls are shown in the same cases where the holiday options are shown.
        If gobjGlobalData.Bureau = True Or gobjGlobalData.Specialist = True Then
            cboSection.Visible = True
            cboBureau.Visible = True
            lblBureau.Visible = True
            txtDescription.Visible = True
            lblSection.Visible = True
            lblLogo.Visible = True
            txtLogo.Visible = True
            cmdLogoBrowse.Visible = True
            imgLogo.Visible = True
        Else
            cboBureau.Visible = False
            cboSection.Visible = False
            lblBureau.Visible = False
            txtDescription.Visible = False
            lblSection.Visible = False
            lblLogo.Visible = False
            txtLogo.Visible = False
            cmdLogoBrowse.Visible = False
            imgLogo.Visible = False
        End If

        ' The client number is shown if a client code is configured or the registration is bureau
        ' or specialist.
        If ((gobjGlobalData.CurrentConfiguration.ClientCodeSet = True) Or (gobjGlobalData.Bureau = True) Or (gobjGlobalData.Specialist = True)) Then
            lblClientNumber.Visible = True
            txtClientNumber.Visible = True
        Else
            lblClientNumber.Visible = False
            txtClientNumber.Visible = False
        End If

        chkShowRetainedHolidayPay.Visible = True

        ShowControlColourTextBox(txtWeekly, qgControlTypeEnum.qgControlTypedisplay)
        ShowControlColourTextBox(txt2Weekly, qgControlTypeEnum.qgControlTypedisplay)
        ShowControlColourTextBox(txt4Weekly, qgControlTypeEnum.qgControlTypedisplay)
        ShowControlColourTextBox(txtMonthly, qgControlTypeEnum.qgControlTypedisplay)

        ' The RTI checkbox starts from the configuration flag. The company checks below can only
        ' disable it further.
        If gobjGlobalData.CurrentConfiguration.RTIEnabled Then
            chkRTIEnabled.Enabled = True
        Else
            chkRTIEnabled.Enabled = False
        End If
        ' With no company loaded, both RTI checkboxes are disabled, whatever the configuration
        ' says.
        If mobjCompany Is Nothing Then
            chkRTIEnabled.Enabled = False
            chkRTIOnBoarded.Enabled = False
        Else
            ' Once a company being updated is onboarded, RTI can no longer be toggled.
            If ModificationMode = qgModificationModeEnum.qgModificationModeUpdate Then
                If mobjCompany.RTIOnboarded Then
                    chkRTIEnabled.Enabled = False
                End If
            End If
            objRTILog = New clsRTILogs
            ' Onboarding counts as completed only if the company's RTI log record exists and its
            ' first item has status "S". Otherwise the flag stays False.
            If gobjVELRERIX.TorteTecSelectEntity("RTILog", mobjCompany.FKRTILog, objRTILog) Then
                If objRTILog.Item(1).Status = "S" Then
                    blnRTIOnboardingCompleted = True
                End If
            End If

            ' The onboarded checkbox is locked only when both the company flag and the log agree.
            ' For example, if the flag is set but the log status is not "S", it stays editable.
            If mobjCompany.RTIOnboarded And blnRTIOnboardingCompleted = True Then
                chkRTIOnBoarded.Enabled = False
            Else
                chkRTIOnBoarded.Enabled = True
            End If
        End If
        ' This follows whether RTI is ticked, not whether its checkbox is enabled. A ticked but
        ' disabled RTI box still enables this checkbox.
        If chkRTIEnabled.Checked = True Then
            chkBACSTEL.Enabled = True
        Else
            chkBACSTEL.Enabled = False
        End If

        If Not mobjCompany Is Nothing Then
            ' The company key is passed as a string to count the pay records already held for this
            ' company.
            lngPayCount = gobjVELRERIX.TorteTecSelectPayRecordsCountForCompany(CStr(mobjCompany.PKCompany))
            ' The NI method is frozen once pays exist, unless the company is on a parallel run.
            ' For example, 3 pay records with ParallelRun False disables it; the same count with
            ' ParallelRun True leaves it enabled.
            If lngPayCount > 0 And mobjCompany.ParallelRun = False Then
                cboNIMethod.Enabled = False
            Else
                cboNIMethod.Enabled = True
            End If
        Else
            cboNIMethod.Enabled = True
        End If

        ' Each comparison converts the PIN group with CDbl, so a non-numeric value raises an error
        ' and goes to the handler. These blocks only ever disable controls; when they do not
        ' match, the controls keep their current state.
        If (CDbl(gobjGlobalData.RegistrationDetails.RegistrationPINGroup3.ToString) = 8005 Or CDbl(gobjGlobalData.RegistrationDetails.RegistrationPINGroup3) = 7005 Or CDbl(gobjGlobalData.RegistrationDetails.RegistrationPINGroup3) = 7007 _
        Or gobjGlobalData.CurrentConfiguration.PayrollLiteDemo = True) Then
            chkShowAddressOnPayrollLabels.Enabled = False
            chkCalcAudit.Enabled = False
            chkBACSListDates.Enabled = False
            chkShowERNIOnCalcAudit.Enabled = False
            txtEmailAddress.Enabled = False
            txtEmailPassword.Enabled = False
            txtRetypePassword.Enabled = False
        End If

        ' Uses the same registration test as the block above, this time for the database
        ' connection controls.
        If (CDbl(gobjGlobalData.RegistrationDetails.RegistrationPINGroup3.ToString) = 8005 Or CDbl(gobjGlobalData.RegistrationDetails.RegistrationPINGroup3) = 7005 Or CDbl(gobjGlobalData.RegistrationDetails.RegistrationPINGroup3) = 7007 _
       Or gobjGlobalData.CurrentConfiguration.PayrollLiteDemo = True) Then

            grpGalralia.Enabled = False
            lblGalralia.Enabled = False
            txtGalraliaCompanyDatabaseID.Enabled = False
            cmdTestConnection.Enabled = False
        End If

        ' Tab-specific rules are applied using the tab that is currently selected.
        EnableTabs(tabCompany.SelectedIndex)

        ' The paid-tax-month choice applies only when the annual option is selected.
        If optAnnual.Checked Then
            cboPaidTaxMonth.Enabled = True
        Else
            cboPaidTaxMonth.Enabled = False
        End If
        grpSplitScheme.Enabled = True

        objEOYTotals = New clsEoytotals
        ' Reads the end-of-year totals for the global current company. Only the first record is
        ' checked.
        If gobjVELRERIX.TorteTecSelectEntityByFK("EOYTotal", "Company", gobjGlobalData.CurrentCompany.PKCompany, objEOYTotals, "") Then
            ' If any of the five statutory recoveries is already positive, the recovery group is
            ' locked. It is never re-enabled here, so it stays disabled until another routine
            ' enables it.
            If objEOYTotals.Item(1).ASPPRecovery > 0 Or _
            objEOYTotals.Item(1).SAPRecovery > 0 Or _
            objEOYTotals.Item(1).SMPRecovery > 0 Or _
            objEOYTotals.Item(1).SPPRecovery > 0 Or _
            objEOYTotals.Item(1).SSPRecovery > 0 Then
                grpStatutoryRecovery.Enabled = False
            End If
        End If

        ' New companies may always take the micro-employer relaxation. Existing ones are limited
        ' by their count of active employees.
        If ModificationMode = qgModificationModeEnum.qgModificationModeInsert Then
            chkMicroEmployerTempRelaxation.Enabled = True
        Else
            ' Counts active employees of the current company who are not subcontractors.
            strStatement = "SELECT tblEmployee.lngPKEmployee, tblLUPayrollStatus.strPayrollStatus " & _
                                "FROM tblEmployee INNER JOIN tblLUPayrollStatus ON tblEmployee.lngFKLUPayrollStatus = tblLUPayrollStatus.lngPKLUPayrollStatus " & _
                                "WHERE tblEmployee.lngFKCompany = " & gobjGlobalData.CurrentCompany.PKCompany & " and tblLUPayrollStatus.strPayrollStatus = 'Active'" & " AND BLNSUBCONTRACTOR = 0"
            objRs = New ADODB.Recordset
            objRs.LockType = LockTypeEnum.adLockOptimistic
            ' If the query fails, blnAllowAdd stays False and the option ends up disabled.
            If gobjVELRERIX.TorteTecSelectRecordset(strStatement, objRs, LockTypeEnum.adLockOptimistic) Then
                ' Fewer than ten employees qualifies. For example, 9 active employees enables the
                ' checkbox and 10 disables it.
                If objRs.RecordCount < 10 Then
                    blnAllowAdd = True
                End If
            End If
            ' The state is tested with a bitwise And because it is a flag value. The recordset is
            ' closed only if the query actually opened it.
            If (objRs.State And ObjectStateEnum.adStateOpen) <> 0 Then
                objRs.Close()
            End If

            If blnAllowAdd Then
                chkMicroEmployerTempRelaxation.Enabled = True
            Else
                chkMicroEmployerTempRelaxation.Enabled = False
            End If
        End If

        ' Runs after the settings above. It touches only the month payslip controls, so it does
        ' not undo any of them.
        EnableControlsOther() 'Added Sub as procedure being too big

        ' Each postponement group follows its checkbox. Inside each group, the pay-period option
        ' and the date or assessment control are made mutually exclusive.
        If gobjGlobalData.AutoEnrolmentPIN Then
            If chkPostponeOnStaging.Checked = True Then
                grpStagingPostpone.Enabled = True
            Else
                grpStagingPostpone.Enabled = False
            End If

            If chkPostponeOnNewEmployment.Checked = True Then
                grpNewEmpPostpone.Enabled = True
            Else
                grpNewEmpPostpone.Enabled = False
            End If

            If chkEnableEJPostponement.Checked = True Then
                grpEJPostpone.Enabled = True
            Else
                grpEJPostpone.Enabled = False
            End If

            ' Postponing by pay period enables the four frequency combos and disables the
            ' delayed-assessment date; choosing the other option reverses this.
            If radStagingPayPeriodPostponement.Checked = True Then
                cboWeeks.Enabled = True
                cboTwoWeeks.Enabled = True
                cboFourWeeks.Enabled = True
                cboMonthly.Enabled = True
                mecDelayAssessmentDate.Enabled = False
                lblStagingDeferalWeekly.Enabled = True
                lblStagingDeferal2Weekly.Enabled = True
                lblStagingDeferal4Weekly.Enabled = True
                lblStagingDeferalMonthly.Enabled = True
            Else
                cboWeeks.Enabled = False
                cboTwoWeeks.Enabled = False
                cboFourWeeks.Enabled = False
                cboMonthly.Enabled = False
                mecDelayAssessmentDate.Enabled = True
                lblStagingDeferalWeekly.Enabled = False
                lblStagingDeferal2Weekly.Enabled = False
                lblStagingDeferal4Weekly.Enabled = False
                lblStagingDeferalMonthly.Enabled = False
            End If

            If radNewEmpPayPeriodPostponement.Checked = True Then
                cboNewEmpWeekly.Enabled = True
                cboNewEmp2Weekly.Enabled = True
                cboNewEmp4Weekly.Enabled = True
                cboNewEmpMonthly.Enabled = True
                cboNewEmpPostponeAssess.Enabled = False
            Else
                cboNewEmpWeekly.Enabled = False
                cboNewEmp2Weekly.Enabled = False
                cboNewEmp4Weekly.Enabled = False
                cboNewEmpMonthly.Enabled = False
                cboNewEmpPostponeAssess.Enabled = True
            End If

            If radEJPayPeriodPostponement.Checked = True Then
                cboEJWeekly.Enabled = True
                cboEJ2Weekly.Enabled = True
                cboEJ4Weekly.Enabled = True
                cboEJMonthly.Enabled = True
                cboEJPostponeAssess.Enabled = False
            Else
                cboEJWeekly.Enabled = False
                cboEJ2Weekly.Enabled = False
                cboEJ4Weekly.Enabled = False
                cboEJMonthly.Enabled = False
                cboEJPostponeAssess.Enabled = True
            End If

            ' The choice between payslip date and period end applies only when aligning to the
            ' relevant pay period.
            If radPRPAlignRelevantPayPeriod.Checked = True Then
                radAlignPayslipDate.Enabled = True
                radAlignPayPeriodEnd.Enabled = True
            Else
                radAlignPayslipDate.Enabled = False
                radAlignPayPeriodEnd.Enabled = False
            End If
        Else
            ' Without the auto-enrolment registration, every postponement control is disabled,
            ' whatever its checkbox or option shows.
            grpStagingPostpone.Enabled = False
            grpNewEmpPostpone.Enabled = False
            grpEJPostpone.Enabled = False

            cboWeeks.Enabled = False
            cboTwoWeeks.Enabled = False
            cboFourWeeks.Enabled = False
            cboMonthly.Enabled = False
            mecDelayAssessmentDate.Enabled = False
            lblStagingDeferalWeekly.Enabled = False
            lblStagingDeferal2Weekly.Enabled = False
            lblStagingDeferal4Weekly.Enabled = False
            lblStagingDeferalMonthly.Enabled = False

            cboNewEmpWeekly.Enabled = False
            cboNewEmp2Weekly.Enabled = False
            cboNewEmp4Weekly.Enabled = False
            cboNewEmpMonthly.Enabled = False
            cboNewEmpPostponeAssess.Enabled = False

            cboEJWeekly.Enabled = False
            cboEJ2Weekly.Enabled = False
            cboEJ4Weekly.Enabled = False
            cboEJMonthly.Enabled = False
            cboEJPostponeAssess.Enabled = False

            radAlignPayslipDate.Enabled = False
            radAlignPayPeriodEnd.Enabled = False
        End If
        ' These are reset on every call whatever the state, so letter edits start from a clean
        ' Save/Undo state.
        fraAlignPRPPayPeriod.Visible = True
        cmdSaveAELetters.Enabled = False
        cmdUndoAELetters.Enabled = False
        ' Sending the password requires all three fields to be non-empty. This does not compare
        ' the two passwords.
        If (txtEmailAddress.Text <> "") And (txtEmailPassword.Text <> "") And (txtRetypePassword.Text <> "") Then

            btnSendCompanyPassword.Enabled = True
        Else
            btnSendCompanyPassword.Enabled = False
        End If


        'Applied Apprentice Levy
        ShowControlColourTextBox(txtApprenticeLevyAllowance, qgControlTypeEnum.qgControlTypedisplay)
        ' Both override boxes are always coloured as display but left editable.
        ShowControlColourTextBox(txtApprenticeLevyOverride, qgControlTypeEnum.qgControlTypedisplay)
        txtApprenticeLevyOverride.ReadOnly = False
        ShowControlColourTextBox(txtApprenticeLevyAllowanceOverride, qgControlTypeEnum.qgControlTypedisplay)
        txtApprenticeLevyAllowanceOverride.ReadOnly = False
        ' The allowance is editable only while the claim checkbox is ticked and the company's
        ' claim status is not 2. The brought-forward link follows the same rule.
        If chkApprenticeLevyClaimStatus.Checked = True And gobjGlobalData.CurrentCompany.enmApprenticeLevyClaimStatus <> 2 _
        Then 'Disallow changes where voters scheme
            txtApprenticeLevyAllowance.ReadOnly = False
            lnkBFApprenticeLevy.Enabled = True
        Else
            txtApprenticeLevyAllowance.ReadOnly = True
            lnkBFApprenticeLevy.Enabled = False
        End If
        ' Exit here so that normal completion does not fall through into the handler.
        Exit Function
ErrorHandler:

        ' Relabels errors from the same library source as EnableControlsOther does, then raises
        ' them again unchanged.
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmCompany.EnableControls"
        End If

        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function
#End Region
End Class
