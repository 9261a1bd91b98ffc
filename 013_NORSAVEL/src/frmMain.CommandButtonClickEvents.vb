' Runs the command buttons on the main payroll form: cancelling or saving a calculated pay,
' save-and-next through the employee tree, stepping back through search results or client-code
' companies, the P45 tax check, printing, and switching modes. Most handlers use On Error to jump
' to a handler that relabels errors from the project's own source and passes them to
' DisplayErrorMessage. PrintAssistantReports instead re-raises, so its caller's handler reports
' the error. The handlers share form-level state (Calculated, Saving, SaveAndNext,
' SaveAndNextPayPeriod, the global MultiPeriodCalcCompleted and the counter w). Save and cancel
' both clear the save-and-next flags, so either one ends a save-and-next run.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility
Imports VELRERIX
Imports VELRERIX.clsQTACBL
Imports VELRERIX.clsPensionProvider1718BL
Imports VELRERIX.clsLUPayrollStatus1718BL
Imports VELRERIX.clsLUQTACError1718BL
Imports VELRERIX.clsLUAEExemptionPensionStatus1718BL
Imports VELRERIX.clsPension1718BL
Imports VELRERIX.clsPay1718BL
Imports VELRERIX.clsPensionTaxYear1718BL
Imports VELRERIX.clsCompany1718BL
Imports VELRERIX.clsAutoEnrolHistory1718BL
Imports System.Xml.Schema

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    ' Position reached in the employee list by save-and-next; kept between clicks.
    Private w As Integer

    ''' <summary>
    ''' Asks whether to save the last calculation before dropping it. Yes saves the pay, refreshes
    ''' the tree and resets the form unless the user is in QPay mode. No either undoes a completed
    ''' multi-period run or resets the auto-enrolment fields, then releases the employee lock. Both
    ''' paths then decide whether a deleted auto-enrolment history record must be put back.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        On Error GoTo ErrorHandler

        Dim lblnLockIt As Boolean
        Dim lclsPays As clsPays
        Dim lintResponse As Integer
        Dim lclsPay As clsPay

        Const lstrMsg = "Last calculation not saved - save it now ?"

        ' Runs before the prompt, so the invoice reprocess state is cleared whichever answer is
        ' given.
        ResetInvoiceReprocessState()

        lintResponse = MsgBox(lstrMsg, MsgBoxStyle.Question + MsgBoxStyle.YesNo, gobjGlobalData.CurrentVariant.ApplicationTitle)

        If lintResponse = MsgBoxResult.Yes Then
            ' The saved status depends on whether a calculation exists: Final when Calculated is
            ' True, LeaveLocked otherwise.
            If Calculated = True Then
                SavePay(modEnums.qgPayStatus.qgPayStatusFinal)
            Else
                SavePay(modEnums.qgPayStatus.qgPayStatusLeaveLocked)
            End If
            PopulateTreeView(gobjGlobalData.CurrentCompany.CompanyName)
            Call EnableControls(False, False)
            If gobjGlobalData.CurrentUser.QPayMode = False Then
                Reset_Renamed()
            End If
        Else
            ' A multi-period run leaves extra pay rows for later periods. Answering No writes the
            ' employee back and deletes every pay row for this employee whose key is above
            ' mlngPKPay.
            If gobjGlobalData.MultiPeriodCalcCompleted Then
                ' Only a row already in the Sent state moves to SendAndUpdate. Rows in any other
                ' portal state keep theirs.
                If mobjEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then
                    mobjEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
                End If

                ' The global current employee is pointed at the form's employee before the update,
                ' so later code that reads the global sees the same object that was written.
                gobjGlobalData.CurrentEmployee = mobjEmployee

                gblnOK = gobjVELRERIX.TorteTecUpdateEntity("Employee", mobjEmployee)

                lclsPays = New clsPays()


                ' Text fields are left out of the selection because the rows are only needed for
                ' deletion. If the select returns False, nothing is deleted.
                If gobjVELRERIX.TorteTecSelectPayAbovePK(clsQTACBL.TorteTecFieldSelectionEnum.qgFldSelWithoutTextFields, lclsPays, mlngPKPay, mobjEmployee.PKEmployee) = True Then
                    For Each lclsPay In lclsPays.CollectionObj
                        gblnOK = gobjVELRERIX.TorteTecDeleteEntity("Pay", lclsPay)
                    Next lclsPay
                End If
                Calculated = False
                lclsPays = Nothing
                gobjGlobalData.MultiPeriodCalcCompleted = False
            Else
                ResetAEFields()
                Calculated = False
                PopulateTreeView(gobjGlobalData.CurrentCompany.CompanyName)
                EnableControls(False, False)
            End If

            ' Only the No path releases the lock here, passing "Cancel" as the reason. The Yes
            ' path leaves locking to SavePay and what follows it.
            lblnLockIt = False
            SetEmployeeLock(lblnLockIt, "Cancel")

            Call EnableControls(False, False)
        End If

        'Restore the AutoEnrolHistory record
        If (mblnRestoreDeletedAEPensionAfterCancel = True And Calculated = False And mblnEnrollCancelled = False) Then
            ' On the No path, Calculated has just been set to False, so only the two cancel flags
            ' decide whether the restore runs. On the Yes path, Calculated keeps whatever value
            ' the save left.
            mobjAutoEnrolHistoryCancel.PKAutoEnrolHistory = -1
            gblnOK = gobjVELRERIX.TorteTecInsertEntity("AutoEnrolHistory", mobjAutoEnrolHistoryCancel, -1)

            ' Puts back the category and active-pension flag that were captured with the history
            ' record. The employee is then saved using the same Sent to SendAndUpdate rule as
            ' above.
            gobjGlobalData.CurrentEmployee.AECategory = mintAECategoryCancel
            gobjGlobalData.CurrentEmployee.ActiveAEPension = mblnActiveAEPensionCancel

            If gobjGlobalData.CurrentEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then
                gobjGlobalData.CurrentEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
            End If

            gblnOK = gobjVELRERIX.TorteTecUpdateEntity("Employee", gobjGlobalData.CurrentEmployee)

            ' The captured fields are cleared after the restore, so a later cancel cannot insert
            ' the same history record a second time.
            ClearAEPensionCancelFields()
        End If

        ' This ending runs on both paths. It stops any save-and-next run and leaves Calculated
        ' False, whatever the answer was.
        frmMDI.EnableButtonsByUserCompany()
        SaveAndNext = False
        SaveAndNextPayPeriod = 0

        Calculated = False

        Exit Sub

ErrorHandler:

        ' Only errors whose source is "NORSAVEL" are relabelled with this handler's name. Others
        ' keep their own source.
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMain.cmdCancel_Click"
        End If

        Call DisplayErrorMessage(Err)

    End Sub

    ''' <summary>
    ''' Delegates to CarryForward. Any error is reported here instead of escaping the click.
    ''' </summary>
    Private Sub cmdCarryForward_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCarryForward.Click
        On Error GoTo ErrorHandler


        CarryForward()

        Exit Sub

ErrorHandler:

        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMain.cmdCarryForward_Click"
        End If

        Call DisplayErrorMessage(Err)

    End Sub
    ''' <summary>
    ''' Empties the search box after ResetSearch and returns focus to it, ready for a new search
    ''' string.
    ''' </summary>
    Private Sub cmdClearSearch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClearSearch.Click
        On Error GoTo ErrorHandler

        ResetSearch()
        txtSearchString.Text = ""
        txtSearchString.Focus()

        Exit Sub
ErrorHandler:

        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMain.cmdDisplayOptions_Click"
        End If

        Call DisplayErrorMessage(Err)

    End Sub
    ''' <summary>
    ''' Opens the preferences dialog owned by the MDI parent form.
    ''' </summary>
    Private Sub cmdDisplayOptions_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDisplayOptions.Click
        On Error GoTo ErrorHandler

        Call frmMDI.DisplayPreferences()
        Exit Sub
ErrorHandler:

        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMain.cmdDisplayOptions_Click"
        End If

        Call DisplayErrorMessage(Err)
    End Sub

    ''' <summary>
    ''' Opens the NIC refund form in its Show action.
    ''' </summary>
    Private Sub cmdNIRefund_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdNIRefund.Click

        On Error GoTo ErrorHandler

        DisplayNICRefundForm(modEnums.qgNICRefundFormActionEnum.qgNICRefundFormActionShow)

        Exit Sub

ErrorHandler:

        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMain.mnuCompanyMaintenance"
        End If

        Call DisplayErrorMessage(Err)

    End Sub

    ''' <summary>
    ''' Validates the P45 check inputs, runs the tax calculation, and compares the result with the
    ''' tax actually paid. After a successful pass the Calculate button is swapped for Next.
    ''' </summary>
    Private Sub cmdP45Calculate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdP45Calculate.Click
        On Error GoTo ErrorHandler
        Dim lblnOK As Boolean
        Dim ldblCalculatedTaxablePay As Double
        Dim lblnCheckYTD As Boolean

        lblnOK = False

        ' The fields are checked in order: tax code, then tax week/month, then taxable gross. The
        ' first empty one gets the message and the focus, so one click shows at most one message.
        If ValidateControl("cmdP45Calculate") = True Then
            If txtP45CheckTaxCode.Text <> "" Then
                If txtP45CheckTaxWM.Text <> "" Then
                    If txtP45CheckTaxableGross.Text <> "" Then
                        lblnOK = True
                    Else
                        DisplayValidationMessage("Taxable Gross must be entered")
                        txtP45CheckTaxableGross.Focus()
                    End If
                Else
                    DisplayValidationMessage("Tax Week/Month must be entered")
                    txtP45CheckTaxWM.Focus()
                End If

            Else
                DisplayValidationMessage("Tax Code must be entered")
                txtP45CheckTaxCode.Focus()
            End If
        End If

        If lblnOK Then

            ' The pre-budget rates check box becomes the second argument to P45Check.
            If chkP45CheckUsePreBudgetTaxRates.CheckState = System.Windows.Forms.CheckState.Checked Then
                lblnCheckYTD = True
            Else
                lblnCheckYTD = False
            End If

            ' The figure compared and displayed below is whatever P45Check leaves in
            ' ldblCalculatedTaxablePay. If P45Check returns False, none of the colouring or
            ' display happens.
            If P45Check(ldblCalculatedTaxablePay, lblnCheckYTD) Then
                If txtP45CheckTaxPaid.Text <> "" Then
                    ' The entered tax paid must equal the calculated Double exactly to be coloured
                    ' green (OLE &HC000). Any other value, or an empty box, is coloured red (OLE
                    ' &HFF). For example, "120.50" against 120.5 matches. Non-numeric text makes
                    ' CDbl raise, which goes to the error handler.
                    If CDbl(txtP45CheckTaxPaid.Text) = ldblCalculatedTaxablePay Then
                        txtP45CheckTaxPaid.BackColor = System.Drawing.ColorTranslator.FromOle(&HC000)
                    Else
                        txtP45CheckTaxPaid.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF)
                    End If
                Else
                    txtP45CheckTaxPaid.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF)
                End If
                ' The calculated figure is shown in the currency format, and the input controls
                ' switch to the display colour scheme to show that the check has been done.
                lblP45CheckCalculated.Text = FormatString(CStr(ldblCalculatedTaxablePay), mstr_CURRENCY_FORMAT)

                ShowControlColourTextBox(txtP45CheckTaxCode, qgControlTypeEnum.qgControlTypedisplay)
                ShowControlColourTextBox(txtP45CheckTaxWM, qgControlTypeEnum.qgControlTypedisplay)
                ShowControlColourControl(chkP45CheckUsePreBudgetTaxRates, qgControlTypeEnum.qgControlTypedisplay)
                ShowControlColourTextBox(txtP45CheckTaxableGross, qgControlTypeEnum.qgControlTypedisplay)
                ShowControlColourControl(lblP45CheckCalculated, qgControlTypeEnum.qgControlTypedisplay)
            End If

            ' These lines run whenever validation passed, even when P45Check returned False.
            ' Printing becomes possible, and Next replaces Calculate until cmdP45Next_Click resets
            ' the panel.
            cmdPrintP45.Enabled = True
            cmdP45Calculate.Visible = False
            cmdP45Next.Visible = True
            cmdP45Next.Focus()
        End If

        Exit Sub

ErrorHandler:

        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMain.cmdP45Calculate_Click"
        End If

        Call DisplayErrorMessage(Err)


    End Sub

    ''' <summary>
    ''' Starts the next P45 check. The tax code and week/month are read before ResetP45Check and
    ''' written back after it, so they carry over and only the remaining figures need entering
    ''' again.
    ''' </summary>
    Private Sub cmdP45Next_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdP45Next.Click
        On Error GoTo ErrorHandler
        Dim lstrTaxCode As String
        Dim lstrTaxWM As String

        lstrTaxCode = txtP45CheckTaxCode.Text
        lstrTaxWM = txtP45CheckTaxWM.Text
        ResetP45Check()
        txtP45CheckTaxCode.Text = lstrTaxCode
        txtP45CheckTaxWM.Text = lstrTaxWM

        Exit Sub

ErrorHandler:

        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMain.cmdP45Next_Click"
        End If

        Call DisplayErrorMessage(Err)

    End Sub

    ''' <summary>
    ''' Steps backwards. It moves through client-code companies when the search field is Client
    ''' Code, Company Ref. or Company Name, and through the employee search results otherwise.
    ''' </summary>
    Private Sub cmdPrevious_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPrevious.Click
        On Error GoTo ErrorHandler
        Dim blnEmployeesLeft As Boolean
        Dim lintCount As Short
        Dim lngClientCodeCount As Integer

        If cboSearchField.Text = "Client Code" Or cboSearchField.Text = "Company Ref." Or cboSearchField.Text = "Company Name" Then

            ' The index is 1-based. The loop walks down past entries marked Closed. When the index
            ' reaches 0, for example Previous pressed at entry 1 (1 becomes 0, so the loop body
            ' never runs), it is raised back to 1 and no company is selected. The form stays on
            ' the first entry.
            mlngClientCodeCount = mlngClientCodeCount - 1
            ' CShort limits the loop start to 32767. A larger count raises an overflow that the
            ' handler reports.
            lintCount = CShort(mlngClientCodeCount)

            For lngClientCodeCount = lintCount To 1 Step -1
                If mcolClientCodeCompanies.Item(lngClientCodeCount).Closed = True And lngClientCodeCount = 1 Then
                    Exit For
                ElseIf mcolClientCodeCompanies.Item(lngClientCodeCount).Closed = False Then
                    Exit For
                End If
                mlngClientCodeCount = lngClientCodeCount
            Next

            If mlngClientCodeCount > 0 Then
                Call SetClientCodeCompany(mlngClientCodeCount)
            Else
                mlngClientCodeCount = mlngClientCodeCount + 1
            End If

            blnEmployeesLeft = True

        Else
            ' The employee index is valid from 1 to the number of search results. Below 1 it is
            ' clamped to 1. Above the count it is left unchanged and nothing is selected.
            mlngEmployeeCount = mlngEmployeeCount - 1

            SetClientCodeCompanyOnSearch()

            If mlngEmployeeCount <= mcolSearchEmployeesForCompanys.Count And mlngEmployeeCount > 0 Then
                ' With the tree suppressed, the employee is reloaded by key and named in lblName
                ' as "Surname , Forenames - StaffNo". Otherwise the matching tree node is
                ' highlighted and the label is hidden.
                If gobjGlobalData.CurrentCompany.SuppressTreeView = True Then
                    Dim lclsEmployees As clsEmployees

                    lclsEmployees = New clsEmployees()

                    If gobjVELRERIX.TorteTecSelectEntity("employee", mcolSearchEmployeesForCompanys.Item(mlngEmployeeCount).PKEmployee, lclsEmployees) = True Then
                        gobjGlobalData.CurrentEmployee = lclsEmployees.Item(1)
                    End If

                    lblName.Text = gobjGlobalData.CurrentEmployee.Surname & " , " & gobjGlobalData.CurrentEmployee.Forenames & " - " & gobjGlobalData.CurrentEmployee.StaffNo
                    lblName.Visible = True

                Else
                    lblName.Visible = False
                    HiglightNode(mlngEmployeeCount)
                End If
            Else
                If mlngEmployeeCount < 1 Then mlngEmployeeCount = 1
            End If

            ' The flag passed to EnableCmdButton is True only in client-code mode and False for
            ' employee stepping.
            blnEmployeesLeft = False
        End If

        EnableCmdButton(CBool(blnEmployeesLeft))
        ' Both modes finish by moving the user's current section to the current company's section
        ' and refreshing the caption.
        gobjGlobalData.CurrentUser.FKCurrentSection = gobjGlobalData.CurrentCompany.FKSection
        SetApplicationCaptionForBureau()

        Exit Sub

ErrorHandler:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMain.cmdPrevious_Click"
        End If

        Call DisplayErrorMessage(Err)

    End Sub

    Private Sub cmdPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPrint.Click

        On Error GoTo ErrorHandler
        Dim lblnIsPayslip As Boolean

        ' The payslip option selects payslips; any other option prints the calculation audit
        ' report without them.
        If OptPayslip.Checked = True Then
            lblnIsPayslip = True
        Else
            lblnIsPayslip = False
        End If

        Call PrintAssistantReports(lblnIsPayslip)

        fraResults.Visible = True

        Exit Sub

ErrorHandler:

        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMain.cmdPrint_Click"
        End If

        Call DisplayErrorMessage(Err)

    End Sub

    ''' <summary>
    ''' Returns True on every path that does not raise, including the early exit when no company
    ''' exists. Errors are re-raised rather than displayed, with the source relabelled when it is
    ''' the project's own, so the caller's handler reports them.
    ''' </summary>
    Public Function PrintAssistantReports(ByVal vblnPayslips As Boolean) As Boolean
        On Error GoTo ErrorHandler

        PrintAssistantReports = True

        If DoesCompanyExist() = False Then
            DisplayInformationMessage("No Companies have been defined" & vbCrLf & vbCrLf & "Calculation can not be printed without a company")
            Exit Function
        End If

        ' The second argument is always True from here.
        PrintCalculationAuditReport(vblnPayslips, True)

        Exit Function

ErrorHandler:

        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMain.PrintAssistantReports"
        End If

        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Switches the MDI parent into QPay mode. There is no error handler, so any error escapes this
    ''' click.
    ''' </summary>
    Private Sub cmdQPay_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdQPay.Click
        Call frmMDI.QPayMode()
    End Sub

    ''' <summary>
    ''' Switches the MDI parent into CyneTec mode. Like cmdQPay_Click, it has no error handler.
    ''' </summary>
    Private Sub cmdCyneTec_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCyneTec.Click
        Call frmMDI.CyneTecMode()
    End Sub

    Private Sub cmdReset_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdReset.Click
        On Error GoTo ErrorHandler

        ' Puts the form back into its initial state.
        Call Reset_Renamed()

        Exit Sub

ErrorHandler:

        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMain.cmdReset_Click"
        End If

        Call DisplayErrorMessage(Err)

    End Sub

    Private Sub cmdRestoreAddsDeds_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRestoreAddsDeds.Click
        'Final and Paid aren't equivalent

        If gobjGlobalData.CurrentUser.QPayMode = True Then
            ' In QPay mode, an employee whose last pay is Paid loads the next pay period. Every
            ' other status, Final included, reloads the current period.
            If gobjGlobalData.CurrentEmployee.LastPayStatus = modEnums.qgPayStatus.qgPayStatusPaid Then

                PopulateEmployeesPayPeriod(qgPayPeriodEnum.qgPayPeriodnext)
            Else
                Call PopulateEmployeesPayPeriod(qgPayPeriodEnum.qgPayPeriodCurrent)
            End If
        Else
            ' Outside QPay mode, a loaded pay row (key not -1) reloads the last pay period. An
            ' unsaved pay (key -1) has nothing to restore, so the whole form is reset.
            If mObjPay.PKPay <> -1 Then
                Call PopulateEmployeesLastPayPeriod()
            Else
                Call Reset_Renamed()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Saves the current calculation. First it confirms a zero net pay, then sets a late-submission
    ''' reason where one is needed. Afterwards it clears the save-and-next state and refreshes the
    ''' buttons and menus.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click

        On Error GoTo ErrorHandler

        Dim lblnTellAssistantSaving As Boolean
        Dim ldtToday As Date
        Dim lintResponse As Integer
        Dim lfrmLateSubmissionReason As frmLateSubmissionReason

        Dim lstrMsg As String

        Saving = True
        mlngCallCount = 0

        ' The employee's QPay flag is tested here, not the user's. When it is off, the print menus
        ' and toolbar item 7 are enabled, and EnableControls is later told a save happened.
        If gobjGlobalData.CurrentEmployee.QPayMode = False Then
            frmMDI.mnuPopupEmployeePrint.Enabled = True
            frmMDI.mnuReportsEmployee.Enabled = True
            frmMDI.tbrMain.Items(7).Enabled = True
            lblnTellAssistantSaving = True
        Else
            lblnTellAssistantSaving = False
        End If

        'check for zero net pay and warn customer
        If mObjPay.NetPay = 0 Then
            lstrMsg = "Net Pay is Zero. Is this correct?"
            lintResponse = MsgBox(lstrMsg, MsgBoxStyle.Question + MsgBoxStyle.YesNo, gobjGlobalData.CurrentVariant.ApplicationTitle)
            If lintResponse = MsgBoxResult.No Then
                Saving = False
                Dirty = True
                Exit Sub
            End If
        End If

        ' Cleared once the save goes ahead, so a later Cancel no longer treats this employee's pay
        ' rows as the result of a multi-period run and won't delete them.
        gobjGlobalData.MultiPeriodCalcCompleted = False

        ldtToday = Today()
        ' The reason starts as None, so subcontractors, and pays that fail the tests below, are
        ' saved with no reason.
        mObjPay.LateSubmissionReason = modEnums.qgLateReasonForSubmission.qgeReasonNone

        If Not gobjGlobalData.CurrentEmployee.Subcontractor = True Then
            If gobjGlobalData.CurrentCompany.MicroEmployerTempRelaxation = False Then
                ' Dates are compared as Julian day numbers. For example, a pay date of yesterday
                ' is earlier than today, so in QPay mode, with work not impractical to report, the
                ' dialog asks for a reason. A pay date of today gives no dialog.
                If gobjGlobalData.CurrentEmployee.ImpracticalToReportWork = False _
                  And CDate2Julian(mObjPay.PayDate) < CDate2Julian(ldtToday) _
                  And gobjGlobalData.CurrentUser.QPayMode = True Then
                    mObjPay.LateSubmissionReason = modEnums.qgLateReasonForSubmission.qgeReasonNone
                    lfrmLateSubmissionReason = New frmLateSubmissionReason
                    lfrmLateSubmissionReason.Paydate = mObjPay.PayDate
                    lfrmLateSubmissionReason.ShowDialog()
                    mObjPay.LateSubmissionReason = lfrmLateSubmissionReason.LateSubmissionReason
                    lfrmLateSubmissionReason = Nothing
                End If
            Else
                ' When the company has the micro-employer relaxation, no dialog appears. The
                ' reason is fixed to a payroll-software problem for every non-subcontractor.
                mObjPay.LateSubmissionReason = modEnums.qgLateReasonForSubmission.qgeReasonProblemWithPayRollSoftware
            End If
        End If

        ' Without a company nothing is saved and Calculated keeps its value, but the cleanup below
        ' still runs.
        If DoesCompanyExist() = False Then
            DisplayInformationMessage("No Companies have been defined" & vbCrLf & vbCrLf & "Calculation can not be saved without a company")
        Else
            SaveCalculation()
            Calculated = False

            frmMDI.EnableMenu()
        End If

        Saving = False

        SaveAndNext = False
        SaveAndNextPayPeriod = 0

        ResetInvoiceReprocessState()

        Call EnableControls(lblnTellAssistantSaving, False)
        frmMDI.EnableButtonsByUserCompany()

        Call EnableRunP32ReportOrSubmitEPSorPeriodOfInactivity()

        Exit Sub

ErrorHandler:

        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMain.cmdSave_Click"
        End If

        Call DisplayErrorMessage(Err)

    End Sub

    ''' <summary>
    ''' Saves the open employee as Final and rebuilds the tree. It then walks forward until it finds
    ''' an employee who is not Left or On-hold, has a payable tree icon, and is not skipped by
    ''' OpenandPayEmployee, and opens that employee for paying.
    ''' </summary>
    Private Sub cmdSaveNext_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSaveNext.Click
        On Error GoTo ErrorHandler

        Dim lnodCurrent As System.Windows.Forms.TreeNode
        Dim lnodLast As System.Windows.Forms.TreeNode
        Dim lnodFirst As System.Windows.Forms.TreeNode
        Dim lnodLastParent As System.Windows.Forms.TreeNode
        Dim lnodFirstParent As System.Windows.Forms.TreeNode
        Dim lnodSecondParent As System.Windows.Forms.TreeNode
        Dim lobjEmployees As clsEmployees
        Dim lobjLUPayrollStatuss As clsLUPayrollStatuss
        Dim lblnCheckFirst As Boolean
        Dim lblnContinue As Boolean
        Dim lblnSkip As Boolean
        Dim lblnFoundInLastParent As Boolean
        Dim lblnLeft As Boolean
        Dim lblnHold As Boolean
        Dim lblnSearch As Boolean

        Saving = True
        SaveAndNext = True
        ' The search list is emptied before the save and tree rebuild. Search mode below is on
        ' only if the rebuild fills it again.
        mcolSearchEmployeesForCompanys.Clear()

        With tvwCompany
            ' The walk starts from mNodCurrent when it is set, or else from the tree's selected
            ' node. The first candidate is the next sibling. If neither node is set, NextNode
            ' fails and the handler reports it.
            If mNodCurrent IsNot Nothing Then
                lnodCurrent = mNodCurrent
                lnodLast = mNodCurrent.NextNode
            Else
                lnodCurrent = .SelectedNode
                lnodLast = lnodCurrent.NextNode
            End If
        End With

        SavePay(modEnums.qgPayStatus.qgPayStatusFinal)

        Calculated = False

        Call PopulateTreeView(gobjGlobalData.CurrentCompany.CompanyName)

        ' On the first pass of a run for a one-week pay, SaveAndNextPayPeriod is still 0 and takes
        ' the saved pay's week/month. Later passes keep that value because it is no longer 0. An
        ' empty or non-numeric weeks box makes CDbl raise.
        If CDbl(txtPayWeeks.Text) = 1 And SaveAndNextPayPeriod = "0" Then SaveAndNextPayPeriod = mObjPay.PayWM

        Saving = False

        Call EnableControls(False, False)
        If mcolSearchEmployeesForCompanys.Count > 0 Then
            lblnSearch = True
        Else
            lblnSearch = False
        End If
        With tvwCompany
            lblnCheckFirst = True
            ' Each pass advances the form-level counter w. In search mode w is the 1-based
            ' position in the search list, and a position past its end means there is nothing
            ' left. Outside search mode w still advances, but the node is taken from the tree.
            While lblnCheckFirst
                w = w + 1
                If lblnSearch = True Then
                    If w > mcolSearchEmployeesForCompanys.Count Then
                        lnodLast = Nothing
                    Else
                        HiglightNode(w)
                        lnodLast = .SelectedNode
                    End If
                Else
                    ' When sorted by current tax period, the walk moves along the siblings of
                    ' lnodCurrent. Otherwise it takes the next sibling of whatever node is
                    ' selected after the previous pass.
                    If gobjGlobalData.CurrentCompany.SortByCurrentTaxPeriod = True Then
                        If lnodLast IsNot Nothing Then
                            If lnodCurrent.NextNode Is Nothing Then
                                lnodLast = Nothing
                            Else
                                lnodCurrent = lnodCurrent.NextNode
                                lnodLast = lnodCurrent
                            End If
                        End If
                    Else
                        lnodCurrent = .SelectedNode
                        lnodLast = lnodCurrent.NextNode
                    End If
                End If

                If lnodLast IsNot Nothing Then
                    lblnLeft = False
                    lblnHold = False
                    lobjEmployees = New clsEmployees()
                    ' The node's Tag is used as the employee key. The payroll status text must
                    ' match "Left" or "On-hold" exactly to exclude the employee. If either lookup
                    ' fails, the employee counts as neither.
                    If gobjVELRERIX.TorteTecSelectEntity("Employee", lnodLast.Tag, lobjEmployees) = True Then
                        lobjLUPayrollStatuss = New clsLUPayrollStatuss()
                        If gobjVELRERIX.TorteTecSelectEntity("LUPayrollStatus", lobjEmployees.Item(1).FKLUPayrollStatus, lobjLUPayrollStatuss) = True Then
                            If lobjLUPayrollStatuss.Item(1).PayrollStatus = "Left" Then
                                lblnLeft = True
                            ElseIf lobjLUPayrollStatuss.Item(1).PayrollStatus = "On-hold" Then
                                lblnHold = True
                            End If
                        End If
                    End If

                    If lblnSearch = False Then
                        If gobjGlobalData.CurrentCompany.SortByCurrentTaxPeriod = True Then
                            lblnContinue = False
                            lblnSkip = False
                            lblnFoundInLastParent = False
                            ' Searches up to four levels under the tree's top node for a node with
                            ' the same Tag. When a match is found, the flags exit the loops from
                            ' the inside out. A match at the deepest level sets
                            ' lblnFoundInLastParent, lblnSkip and lblnContinue, and each enclosing
                            ' loop then exits in turn.
                            For Each lnodFirst In tvwCompany.TopNode.Nodes()
                                If lnodFirst.Tag = lnodLast.Tag Then
                                    .SelectedNode = lnodFirst
                                    Exit For
                                End If
                                If lnodFirst.Nodes.Count >= 1 Then
                                    For Each lnodSecondParent In lnodFirst.Nodes()
                                        If lnodSecondParent.Tag = lnodLast.Tag Then
                                            .SelectedNode = lnodSecondParent
                                            lblnContinue = True
                                            Exit For
                                        End If

                                        If lnodSecondParent.Nodes.Count >= 1 Then
                                            For Each lnodFirstParent In lnodSecondParent.Nodes
                                                If lnodFirstParent.Tag = lnodLast.Tag Then
                                                    .SelectedNode = lnodFirstParent
                                                    lblnContinue = True
                                                    lblnSkip = True

                                                    Exit For
                                                End If

                                                If lnodFirstParent.Nodes.Count >= 1 Then
                                                    For Each lnodLastParent In lnodFirstParent.Nodes
                                                        If lnodLastParent.Tag = lnodLast.Tag Then
                                                            .SelectedNode = lnodLastParent
                                                            lblnContinue = True
                                                            lblnSkip = True
                                                            lblnFoundInLastParent = True
                                                            Exit For
                                                        End If
                                                    Next lnodLastParent
                                                    If lblnFoundInLastParent Then Exit For
                                                End If
                                            Next lnodFirstParent
                                            If lblnSkip Then Exit For
                                        End If

                                    Next lnodSecondParent
                                    If lblnContinue Then Exit For
                                End If
                            Next lnodFirst
                        Else
                            .SelectedNode = lnodLast
                        End If

                        ' The node click is run directly only outside search mode. In search mode,
                        ' HiglightNode has already selected the node.
                        tvwCompany_NodeClick(lnodLast, False)
                    End If

                    ' Nodes with image index 0, 1 or 3, or one of the three RTI icons, are payable
                    ' unless the employee has Left or is On-hold. If OpenandPayEmployee sets
                    ' SkipEmployee, the flag is cleared and the loop moves on. Otherwise the loop
                    ' stops with that employee open. Non-payable nodes simply continue the walk.
                    If (lnodLast.ImageIndex = 0 Or lnodLast.ImageIndex = 1 Or lnodLast.ImageIndex = 3 Or lnodLast.ImageIndex = mint_RTI_ON Or lnodLast.ImageIndex = mint_RTI_OFF Or lnodLast.ImageIndex = mint_RTI_UNPAID) And lblnLeft = False And lblnHold = False Then
                        OpenandPayEmployee()
                        If SkipEmployee = True Then
                            SkipEmployee = False
                        Else
                            lblnCheckFirst = False
                        End If
                    Else
                    End If

                Else
                    ' When no next node exists, the run ends. w goes back to 0 so the next run
                    ' starts from the first search entry, and the save-and-next flags are cleared.
                    w = 0
                    lblnCheckFirst = False
                    DisplayInformationMessage("All employees have been open and paid")
                    SaveAndNext = False
                    SaveAndNextPayPeriod = 0

                End If
            End While
        End With

        Exit Sub

ErrorHandler:

        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMain.cmdSaveNext_Click"
        End If

        Call DisplayErrorMessage(Err)

    End Sub

End Class
