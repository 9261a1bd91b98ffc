' Holds the main window's menu handlers for pension scheme submissions, provider pension exports,
' automated reports, report runs and a few admin tools. Most handlers build a dialog form, set the
' properties that pick its mode, then show it modally. Those properties include submission type,
' provider, file type and selection activity. Report items first make sure the shared
' gObjReportValues object exists and then call RunReportDll with a report number. NESTMenuEnabling
' reads flags on gobjGlobalData to decide which scheme items can be used. Errors go through two
' paths: On Error traps report through DisplayErrorMessage, and Try blocks report through
' gobjMessage.DisplayExceptionError.
Imports System.Reflection
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports VELRERIX
Imports DORVAVO
Imports GalneRen
Imports GalneRen.clsConstShared
Imports GalneRen.clsConstPensions
Imports GalneRen.Pensions.Enums
Imports BELDAVO
Imports SysaVio
Imports NorteTor
Imports NORMEVEX.clsSQLSendAPI
Imports GalneRen.Payroll

Partial Friend Class frmMDI
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The error trap covers building and showing the form. After reporting an error it leaves
    ''' through PROC_EXIT, so no error from this click reaches the menu.
    ''' </summary>
    Private Sub CreateNILFPSToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CreateNILFPSToolStripMenuItem1.Click
        On Error GoTo PROC_ERR
        Dim frmNILFPS As New frmNILFPS
        frmNILFPS.ShowDialog()

PROC_EXIT:
        Exit Sub

PROC_ERR:
        ' Only an error whose source is "NORSAVEL" (compared case-insensitively through UCase) is
        ' relabelled with this handler's name before it is shown. Errors raised with any other
        ' source keep it, so the message still names the component that raised them.
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.CreateNILFPSToolStripMenuItem_Click"
        DisplayErrorMessage(Err)
        GoTo PROC_EXIT
    End Sub
    ''' <summary>
    ''' ShowDialog blocks until the export form closes, so control returns here only after the user
    ''' is done with it.
    ''' </summary>
    Private Sub CreateEditPensionFileToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CreateEditPensionFileToolStripMenuItem.Click
        Dim frmCreatePension As New frmCreatePensionExport
        frmCreatePension.ShowDialog()
    End Sub
    Private Sub mnuPreStagingCostAnalysisToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPreStagingCostAnalysisToolStripMenuItem.Click
        Dim ds As New DataSet
        On Error GoTo PROC_ERR
        ' The shared report values object is created on first use, so RunReportDll always finds
        ' gObjReportValues set. An instance that already exists is reused as it is.
        If gObjReportValues Is Nothing Then gObjReportValues = New clsReportValues
        ' The number 213 picks which report runs. The DataSet passed in is newly created and
        ' empty.
        RunReportDll(213, ds, False, Nothing)
PROC_EXIT:
        Exit Sub

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.mnuPreStagingCostAnalysisToolStripMenuItem_Click"
        DisplayErrorMessage(Err)
        GoTo PROC_EXIT
    End Sub
    Private Sub mnuGlobalAutomatedReportsSetup_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuGlobalAutomatedReportsSetup.Click
        On Error GoTo PROC_ERR
        Dim frmGlobalAutomatedReportsSetup As New frmGlobalAutomatedReportsSetup
        frmGlobalAutomatedReportsSetup.ShowDialog()
PROC_EXIT:
        Exit Sub

PROC_ERR:
        DisplayErrorMessage(Err)
        GoTo PROC_EXIT
    End Sub

    ''' <summary>
    ''' One handler serves two menu items, so both items open the same system-date form.
    ''' </summary>
    Private Sub SetTALMEVIKSystemDateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetTALMEVIKSystemDateToolStripMenuItem.Click, SetQTACSystemDateToolStripMenuItem.Click
        Dim frmADD As New frmSetTALMEVIKSystemDate
        frmADD.ShowDialog()
    End Sub
    Private Sub _mnuAdminDataConversion_1_Click(sender As Object, e As EventArgs) Handles _mnuAdminDataConversion_1.Click
    End Sub

    Private Sub mnuRTIDeclarationsStatus_Click(sender As Object, e As EventArgs) Handles mnuRTIDeclarationsStatus.Click
        Dim ds As New DataSet
        On Error GoTo PROC_ERR
        If gObjReportValues Is Nothing Then gObjReportValues = New clsReportValues
        ' Same create-if-missing-then-run pattern as the other report items, here with report
        ' number 214.
        RunReportDll(214, ds, False, Nothing)
PROC_EXIT:
        Exit Sub

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.mnuRTIDeclarationsStatus_Click"
        DisplayErrorMessage(Err)
        GoTo PROC_EXIT
    End Sub

    Private Sub mnuReportsPayPeriodEmailPayslips_Click(sender As Object, e As EventArgs) Handles mnuReportsPayPeriodEmailPayslips.Click
        OpenEmailPayslipForm()
    End Sub

    ''' <summary>
    ''' This is public so callers other than the menu can open the payslip email dialog with a
    ''' selection activity ready. The menu item calls it with no argument, so SelectionActivity
    ''' stays Nothing.
    ''' </summary>
    Public Sub OpenEmailPayslipForm(Optional objSelection As clsSelectionActivity = Nothing)
        On Error GoTo PROC_ERR

        ' A delivery method of 0 stops the method before the form is built, and the jump to
        ' PROC_EXIT skips the dialog. If no current company is loaded, reading this property
        ' raises an error, which the trap reports instead of opening the form.
        If gobjGlobalData.CurrentCompany.EmailDeliveryMethodEnum = 0 Then
            DisplayInformationMessage("You must specify an email delivery method. A delivery method can be set within Company > Company Maintenance > Reports.")
            GoTo PROC_EXIT
        End If

        Dim frmEmailPayslips As New frmEmailPayslips
        ' SelectionActivity is assigned before ShowDialog so the form already has it when it
        ' loads.
        frmEmailPayslips.SelectionActivity = objSelection
        frmEmailPayslips.ShowDialog()

PROC_EXIT:
        Exit Sub

PROC_ERR:
        DisplayErrorMessage(Err)
        GoTo PROC_EXIT
    End Sub

    Private Sub ExportPeoplesPensionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportPeoplesPensionToolStripMenuItem.Click
        Dim frmPensionExport As New frmSelectPensionExport
        ' The provider string is the only thing that separates this export from the other handler
        ' that opens frmSelectPensionExport with a different provider value.
        frmPensionExport.PensionProvider = "Peoples"
        frmPensionExport.ShowDialog()
    End Sub

    Private Sub RTIFPSSubmissionDetailToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RTIFPSSubmissionDetailToolStripMenuItem.Click
        Dim ds As New DataSet
        On Error GoTo PROC_ERR
        If gObjReportValues Is Nothing Then gObjReportValues = New clsReportValues
        ' Same pattern again, with report number 216.
        RunReportDll(216, ds, False, Nothing)
PROC_EXIT:
        Exit Sub

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.RTIFPSSubmissionDetailToolStripMenuItem_Click"
        DisplayErrorMessage(Err)
        GoTo PROC_EXIT
    End Sub

    ''' <summary>
    ''' There is no Handles clause, so this runs only for menu items connected to it at run time.
    ''' The sender is cast to ToolStripMenuItem, and its Tag supplies FKBeneficiary, so each
    ''' connected item exports for the beneficiary key stored in its own Tag.
    ''' </summary>
    Private Sub ExportPAPDISFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim frmPensionExport As New frmSelectPensionExport
        frmPensionExport.PensionProvider = "PAPDIS"
        frmPensionExport.FKBeneficiary = CType(sender, ToolStripMenuItem).Tag
        frmPensionExport.ShowDialog()
    End Sub

    Private Sub mnuPortalSettings_Click(sender As Object, e As EventArgs) Handles mnuPortalSettings.Click
        Dim frmPortalSettingAll As New frmPortalSettings
        frmPortalSettingAll.ShowDialog()
    End Sub
    Private Sub mnuAutoEnrolment_ElectronicSubmissions_GenLife_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAutoEnrolment_ElectronicSubmissions_GenLife.Click
        Dim frmSubmit As New frmPensionSubmission
        frmSubmit.ShowDialog()
    End Sub
    Private Sub mnuGlobalAutomatedReportsProcess_Click(sender As Object, e As EventArgs) Handles mnuGlobalAutomatedReportsProcess.Click
        OpenGlobalAutomatedReportsForm()
    End Sub

    ''' <summary>
    ''' Passes the optional selection activity to the form before showing it. The menu handler calls
    ''' it with none.
    ''' </summary>
    Public Sub OpenGlobalAutomatedReportsForm(Optional objSelection As clsSelectionActivity = Nothing)
        Dim frmGlobalAutomatedReportsProcess As New frmGlobalAutomatedReportsProcess
        frmGlobalAutomatedReportsProcess.SelectionActivity = objSelection
        frmGlobalAutomatedReportsProcess.ShowDialog()
    End Sub

    ''' <summary>
    ''' There is no Handles clause. The work sits in the public OpenPortalSyncCompanyForm, which
    ''' other code can call directly.
    ''' </summary>
    Private Sub SyncCurrentCompanyToolStripMenuItem_Click(sender As Object, e As EventArgs)
        OpenPortalSyncCompanyForm()
    End Sub

    Public Sub OpenPortalSyncCompanyForm()
        Dim frmMain As New frmPortalUploadPendingChanges
        frmMain.ShowDialog()
    End Sub

#Region "NEST Submissions"
    ''' <summary>
    ''' The enrol, contributions and approve-payment actions all use frmNESTPayPeriodSubmission.
    ''' SubmissionType, set before ShowDialog, is the only thing that picks which of the three the
    ''' form performs.
    ''' </summary>
    Private Sub mnuNESTEnrolWorkers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNESTEnrolWorkers.Click
        Dim frmSub As New frmNESTPayPeriodSubmission
        frmSub.SubmissionType = NESTSubmissionType.EnrolWorkers
        frmSub.ShowDialog()

    End Sub
    Private Sub mnuNESTContributions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNESTContributions.Click
        Dim frmSub As New frmNESTPayPeriodSubmission
        frmSub.SubmissionType = NESTSubmissionType.Contributions
        frmSub.ShowDialog()
    End Sub
    Private Sub mnuRetrievePendingSubmissions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRetrievePendingSubmissions.Click
        ' Opens the form that fetches responses to submissions already sent.
        Dim frmNESTResponse As New frmNESTRetrieveResponses
        frmNESTResponse.ShowDialog()
    End Sub
    Private Sub EmployerSetupToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EmployerSetupToolStripMenuItem.Click
        Try
            ' Setup is refused before the tax year start held in clsConstTaxYear. If Now is one
            ' second before dtmTaxYearStart, the message is shown. At exactly that moment the
            ' comparison is false and the form opens. Any exception from the check or the form
            ' goes to DisplayExceptionError.
            If Now < clsConstTaxYear.clsDates.dtmTaxYearStart Then
                DisplayInformationMessage("A NEST Scheme cannot be setup prior to tax year start, the previous year product must be used.")
            Else
                Dim frmSetupScheme As New frmNESTNewEmployer
                frmSetupScheme.ShowDialog()
            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Sets which NEST items are usable. AutoEnrolmentPIN decides whether the block runs at all.
    ''' AllowTalmevikToAssessWorkers on the current company then decides the per-company submission
    ''' and retrieval items, and Specialist decides the global auto-enrolment items. When the PIN
    ''' test fails, only mnuRetrieveNESTSetup is changed; every other item listed here keeps
    ''' whatever Enabled state it already had.
    ''' </summary>
    Private Sub NESTMenuEnabling()
        If gobjGlobalData.AutoEnrolmentPIN Then
            mnuRetrieveNESTSetup.Enabled = True
            mnuRetrievePendingSubmissions.Enabled = True
            ' CurrentCompany is read at call time, so the per-company states match the company
            ' current when this runs. The method must run again after a company change for them to
            ' follow, and CurrentCompany must be set whenever AutoEnrolmentPIN is true.
            If gobjGlobalData.CurrentCompany.AllowTalmevikToAssessWorkers Then
                EmployerSetupToolStripMenuItem.Enabled = True
                mnuNESTEnrolWorkers.Enabled = True
                mnuNESTContributions.Enabled = True
                mnuNESTApproveForPayment.Enabled = True
                RetrieveOptoutsToolStripMenuItem.Enabled = True
                RetrieveCeasedContributionsToolStripMenuItem.Enabled = True
                RetrieveContributionSchedulesToolStripMenuItem.Enabled = True
                RetrieveAllToolStripMenuItem.Enabled = True
            Else
                EmployerSetupToolStripMenuItem.Enabled = False
                mnuNESTEnrolWorkers.Enabled = False
                mnuNESTContributions.Enabled = False
                mnuNESTApproveForPayment.Enabled = False
                RetrieveOptoutsToolStripMenuItem.Enabled = False
                RetrieveCeasedContributionsToolStripMenuItem.Enabled = False
                RetrieveContributionSchedulesToolStripMenuItem.Enabled = False
                RetrieveAllToolStripMenuItem.Enabled = False
            End If

            ' The Specialist test does not depend on the company flag above, so the global items
            ' can be on while the per-company items are off, or the other way round.
            If gobjGlobalData.Specialist Then
                NestSubmissionsToolStripMenuItem.Enabled = True
                mnuAEGlobalEnrolWorkers.Enabled = True
                mnuAEGlobalUpdateContributions.Enabled = True
                ApproveForPaymentToolStripMenuItem.Enabled = True
                RetrieveResponsesToolStripMenuItem.Enabled = True
            Else
                NestSubmissionsToolStripMenuItem.Enabled = False
                NestSubmissionsToolStripMenuItem.Enabled = False
                mnuAEGlobalEnrolWorkers.Enabled = False
                mnuAEGlobalUpdateContributions.Enabled = False
                ApproveForPaymentToolStripMenuItem.Enabled = False
                RetrieveResponsesToolStripMenuItem.Enabled = False
            End If
        Else
            mnuRetrieveNESTSetup.Enabled = False
        End If

    End Sub
    ''' <summary>
    ''' Uses the same tax-year gate and setup form as EmployerSetupToolStripMenuItem_Click, so any
    ''' change to that rule has to be made in both handlers.
    ''' </summary>
    Private Sub mnuNESTSchemeSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNESTSchemeSetup.Click
        Try
            If Now < clsConstTaxYear.clsDates.dtmTaxYearStart Then
                DisplayInformationMessage("A NEST Scheme cannot be setup prior to tax year start, the previous year product must be used.")
            Else
                Dim frmSetupScheme As New frmNESTNewEmployer
                frmSetupScheme.ShowDialog()
            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Opens the form that fetches the scheme's current setup details. Exceptions go through
    ''' gobjMessage, not through the Err-based DisplayErrorMessage used by the On Error handlers.
    ''' </summary>
    Private Sub mnuRetrieveNESTSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRetrieveNESTSetup.Click
        Try
            Dim frmNESTSetup As New frmNESTRetrieveCurrentSetUpDetails
            frmNESTSetup.ShowDialog()
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    Private Sub RetrieveOptoutsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RetrieveOptoutsToolStripMenuItem.Click

        Try
            ' Opens the form that fetches opt-outs recorded with the scheme.
            Dim frmNESTOptout As New frmNESTRetrieveOptOuts
            frmNESTOptout.ShowDialog()
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub
    Private Sub PayslipCountExportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PayslipCountExportToolStripMenuItem.Click
        On Error GoTo PROC_ERR
        Dim frmPayslipCountExport As New frmPayslipCountExport
        frmPayslipCountExport.ShowDialog()

PROC_EXIT:
        Exit Sub
PROC_ERR:
        ' The source set here is a fixed tag, not the handler name, so errors from this item show
        ' "frmMDI.Reports-PRO-PayslipCountExport".
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.Reports-PRO-PayslipCountExport"
        DisplayErrorMessage(Err)
        GoTo PROC_EXIT
    End Sub
    Private Sub RetrieveCeasedContributionsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RetrieveCeasedContributionsToolStripMenuItem.Click
        Try
            ' Opens the form that fetches ceased contributions.
            Dim frmCeasedContributions As New frmNESTRetrieveCeasedContributions
            frmCeasedContributions.ShowDialog()
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub
    Private Sub RetrieveContributionSchedulesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RetrieveContributionSchedulesToolStripMenuItem.Click
        Try
            ' Opens the form that fetches contribution schedules.
            Dim frmSchedule As New frmNESTRetrieveSchedules
            frmSchedule.ShowDialog()

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    Private Sub mnuNESTApproveForPayment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNESTApproveForPayment.Click
        Try
            Dim frmSub As New frmNESTPayPeriodSubmission
            ' The third use of the shared submission form, set to ApprovePayment before it is
            ' shown.
            frmSub.SubmissionType = NESTSubmissionType.ApprovePayment
            frmSub.ShowDialog()

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

#End Region
    Private Sub mnuPensionSchemeMaintenance_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPensionSchemeMaintenance.Click

        Dim objCompanys As VELRERIX.clsCompanys
        Dim rsFill As New ADODB.Recordset
        Dim frmCompanyPensions As frmPensionMaintenance
        On Error GoTo PROC_ERR

        ' ReturnCompaniesUserCanViewFaster fills rsFill with the companies this user may see. The
        ' check below uses the recordset's RecordCount to decide whether to continue.
        Dim blnOK As Boolean = ReturnCompaniesUserCanViewFaster(rsFill, False)
        If rsFill.RecordCount > 0 Then
            frmCompanyPensions = New frmPensionMaintenance

            With frmCompanyPensions
                ' "Is Nothing = False" reads as "is not Nothing". With a current company, the form
                ' starts on that company's key. Without one, StartPKCompany is set to -1.
                If gobjGlobalData.CurrentCompany Is Nothing = False Then
                    .StartPKCompany = gobjGlobalData.CurrentCompany.PKCompany
                Else
                    .StartPKCompany = -1
                End If
                .ShowDialog()
            End With
        Else
            ' When the recordset holds no rows, the maintenance form is never opened and the user
            ' is told a company must be defined first.
            DisplayInformationMessage("No Companies have been defined" & vbNewLine & vbNewLine & _
            "Company Pensions can only be entered once a Company has been defined")
        End If
        objCompanys = Nothing
PROC_EXIT:
        ' PROC_EXIT runs after both the normal path and the error handler, so the recordset is
        ' closed on either route. The state check avoids calling Close on a recordset that never
        ' opened, which ADO would reject.
        If rsFill.State = ADODB.ObjectStateEnum.adStateOpen Then rsFill.Close()
        Exit Sub
PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.mnuCompanyPensions"
        DisplayErrorMessage(Err)
        GoTo PROC_EXIT
    End Sub
    Private Sub RetrieveAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RetrieveAllToolStripMenuItem.Click

        Try
            ' Opens the single form that fetches all submission results at once.
            Dim frmAllRetrieval As New frmRetrieveSubmissions
            frmAllRetrieval.ShowDialog()
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub
    Private Sub MyActivitiesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MyActivitiesToolStripMenuItem.Click
        Try
            ' Only the Complete and Core feature sets open the activity list. For any other
            ' feature set, the click does nothing and shows no message.
            If gobjGlobalData.CurrentConfiguration.EnumFeatureSet = GalneRen.Generic.Enums.FeatureSet.Complete Or _
                gobjGlobalData.CurrentConfiguration.EnumFeatureSet = GalneRen.Generic.Enums.FeatureSet.Core Then

                Dim frmChecklist As New frmUserActivity
                ' Show, not ShowDialog, opens the activity form modelessly, so this handler
                ' returns at once and the main window stays usable.
                frmChecklist.Show()

            End If
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    Private Sub UnsetEAForSingleDirectorsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UnsetEAForSingleDirectorsToolStripMenuItem.Click
        Dim blnDoEmpty As Boolean = False
        UnsetEAForSingleDirectors(blnDoEmpty)
    End Sub

#Region "Auto-Enrolment - New Pension Module"
    Private Sub mnuAECreatePensonSyncAccount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAECreatePensonSyncAccount.Click

        Dim frmDB As New frmCreatePensionSyncAccount
        Try
            ' A form closed after ShowDialog is hidden, not disposed, by Windows Forms. Calling
            ' Dispose here releases it once the dialog returns.
            With frmDB
                .ShowDialog()
                .Dispose()
            End With
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' There is no Handles clause, so this runs only if connected at run time. It shows the same
    ''' admin form as mnuCreatePensionScheme_Click.
    ''' </summary>
    Private Sub mnuOpenPensionSyncAdmin_Click(sender As Object, e As EventArgs)
        Dim frmDB As New frmOpenPensionSyncAdmin
        With frmDB
            .ShowDialog()
            .Dispose()
        End With

    End Sub

    Private Sub mnuCreatePensionScheme_Click(sender As Object, e As EventArgs) Handles mnuCreatePensionScheme.Click
        Dim frmDB As New frmOpenPensionSyncAdmin
        With frmDB
            .ShowDialog()
            .Dispose()
        End With

    End Sub

    'frmSubmitPensionSyncMembersAndConts
    Private Sub mnuAELegalAndGeneralNewMembers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAELegalAndGeneralNewMembers.Click
        ' Provider, file type and submission type together choose what the form sends. They are
        ' set before ShowDialog so the dialog loads in that mode. The contributions handler below
        ' uses the same provider with the contribution file and submission types.
        Dim frmDB As New frmSubmitPensionSyncMembersAndConts
        Try
            With frmDB
                .PensionProvider = PensionSyncDestination.LegalAndGeneral
                .PensionFileType = PensionFileSubmissionType.PayPeriodMemberShip
                .PensionSyncSubmissionType = PensionSyncSubmissionType.Membership
                .ShowDialog()
                .Dispose()
            End With
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub
    Private Sub mnuAELegalAndGeneralContributions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAELegalAndGeneralContributions.Click
        Dim frmDB As New frmSubmitPensionSyncMembersAndConts
        Try
            With frmDB
                ' Same form and provider as the membership item, switched to contribution file and
                ' submission types.
                .PensionProvider = PensionSyncDestination.LegalAndGeneral
                .PensionFileType = PensionFileSubmissionType.PayPeriodContributions
                .PensionSyncSubmissionType = PensionSyncSubmissionType.Contribution
                .ShowDialog()
                .Dispose()
            End With
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub
    Private Sub mnuRetrieveWorkerChangesLegalAndGeneral_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRetrieveWorkerChangesLegalAndGeneral.Click

        Dim frmDB As New frmRetrievePensionSyncUpdates
        Try
            With frmDB
                ' PensionSyncDestination alone decides which provider the retrieval form asks for
                ' worker changes.
                .PensionSyncDestination = PensionSyncDestination.LegalAndGeneral
                .ShowDialog()
                .Dispose()
            End With
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' There is no Handles clause. The body matches mnuRetrieveWorkerChangesPeoplesPension_Click,
    ''' which the menu item is connected to.
    ''' </summary>
    Private Sub mnuAEPeoplesPensionRetrieveDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim frmDB As New frmRetrievePensionSyncUpdates
        Try
            With frmDB
                .PensionSyncDestination = PensionSyncDestination.PeoplesPension
                .ShowDialog()
                .Dispose()
            End With
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    Private Sub mnuAEPeoplesPensionMemAndConts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAEPeoplesPensionMemAndConts.Click
        Dim frmDB As New frmSubmitPensionSyncMembersAndConts
        Try
            With frmDB
                .PensionProvider = PensionSyncDestination.PeoplesPension
                ' This destination sends membership and contributions in one submission. One item
                ' sets the combined file and submission types, where the other destination uses
                ' two separate items.
                .PensionFileType = PensionFileSubmissionType.PayPeriodMembershipAndContributions
                .PensionSyncSubmissionType = PensionSyncSubmissionType.MembershipAndContributions
                .ShowDialog()
                .Dispose()
            End With
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    Private Sub mnuRetrieveWorkerChangesPeoplesPension_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRetrieveWorkerChangesPeoplesPension.Click

        Dim frmDB As New frmRetrievePensionSyncUpdates
        Try
            With frmDB
                .PensionSyncDestination = PensionSyncDestination.PeoplesPension
                .ShowDialog()
                .Dispose()
            End With
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub
    Private Sub mnuAutomatedReportsProcess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAutomatedReportsProcess.Click
        ' Opens the automated reports process form with no selection activity, unlike
        ' OpenGlobalAutomatedReportsForm, which can pass one.
        Dim frmDB As New frmGlobalAutomatedReportsProcess
        Try
            With frmDB
                .ShowDialog()
                .Dispose()
            End With
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Public variant that uses an On Error trap. It passes no selection activity and leaves
    ''' Err.Source unchanged before reporting.
    ''' </summary>
    Public Sub OpenAutomatedReportsProcessForm()
        On Error GoTo PROC_ERR
        Dim frmGlobalAutomatedReportsProcess As New frmGlobalAutomatedReportsProcess
        frmGlobalAutomatedReportsProcess.ShowDialog()
PROC_EXIT:
        Exit Sub

PROC_ERR:
        DisplayErrorMessage(Err)
        GoTo PROC_EXIT
    End Sub

    Private Sub mnuAutomatedReportsConfigure_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAutomatedReportsConfigure.Click
        ' Opens the automated reports setup form and disposes it after it closes.
        Dim frmDB As New frmGlobalAutomatedReportsSetup
        Try
            With frmDB
                .ShowDialog()
                .Dispose()
            End With
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub
    Private Sub PastelMigrationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PastelMigrationToolStripMenuItem.Click
        On Error GoTo PROC_ERR
        ' Runs the migration routine inside the standard trap. A failure whose source is
        ' "NORSAVEL" is reported under this handler's name.
        RunPastelMigration()
PROC_EXIT:
        Exit Sub

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.PastelMigrationToolStripMenuItem_Click"
        DisplayErrorMessage(Err)
        GoTo PROC_EXIT
    End Sub

    Private Sub _mnuAdminDataConversion_2_Click(sender As Object, e As EventArgs) Handles _mnuAdminDataConversion_2.Click
    End Sub

    Private Sub mnuAutomatedReports2_Configure_Click(sender As Object, e As EventArgs) Handles mnuAutomatedReports2_Configure.Click
        ' Serves a second menu entry with the same setup form and dispose step as
        ' mnuAutomatedReportsConfigure_Click.
        Dim frmDB As New frmGlobalAutomatedReportsSetup
        Try
            With frmDB
                .ShowDialog()
                .Dispose()
            End With
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    Private Sub mnuAutomatedReports2_Process_Click(sender As Object, e As EventArgs) Handles mnuAutomatedReports2_Process.Click
        ' Serves a second menu entry with the same process form and dispose step as
        ' mnuAutomatedReportsProcess_Click.
        Dim frmDB As New frmGlobalAutomatedReportsProcess
        Try
            With frmDB
                .ShowDialog()
                .Dispose()
            End With
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

#End Region

    Private Sub ManageDBAccountsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ManageDBAccountsToolStripMenuItem.Click
        Dim frmAccountManagement As New frmAccountManagement
        Try
            With frmAccountManagement
                ' The title is assigned before the dialog is shown, so the account management form
                ' opens with it already in place.
                .strFormTitle = "Manage Database Account Logins"
                .ShowDialog()
                .Dispose()
            End With
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

End Class
