' Menu and toolbar click handlers for the main MDI window: each one opens a modal form, runs a
' report, switches the view or starts a separate program. Most form handlers build a new form on
' every click and set any inputs from gobjGlobalData.CurrentCompany or from pension enums. They
' then call ShowDialog, which blocks until the user closes the form, and Dispose it. Report
' handlers call RunReportDll with a report constant and a new, empty DataSet; the auto-enrolment
' ones first make sure the shared gObjReportValues exists. Errors are reported through
' gobjMessage.DisplayExceptionError in Try blocks, or through DisplayErrorMessage in older On
' Error handlers that relabel the error source.
Imports System.ServiceProcess
Imports DORVAVO
Imports NORMEVEX
Imports TelreNia1718
Imports BRASAVEL
Imports GalneRen.Global
Imports GalneRen.Pensions
Imports GalneRen.Pensions.Enums


Partial Friend Class frmMDI
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Opens account management for the current company. The bureau logins item uses the same form
    ''' but sets lngFKBureau instead of lngFKCompany.
    ''' </summary>
    Private Sub ToolStripMenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem15.Click

        Dim objForm As New frmAccountManagement
        Try
            With objForm
                ' The key is read at click time, so the form gets whichever company is current in
                ' the main window when the item is chosen.
                .lngFKCompany = gobjGlobalData.CurrentCompany.PKCompany
                .strFormTitle = "Manage Company Account Logins"
                ' A form shown with ShowDialog is not disposed when it closes, so the Dispose on
                ' the next line is what releases it.
                .ShowDialog()
                .Dispose()
            End With
        Catch ex As Exception
            ' Any exception from building, setting up or showing the form is reported here, and
            ' the menu stays usable.
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub


    ''' <summary>
    ''' Shows bureau details using classic VB error handling rather than Try/Catch.
    ''' </summary>
    Private Sub _mnuCompany_22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _mnuCompany_22.Click

        ' From here on, any runtime error jumps to ErrorHandler instead of leaving the handler.
        On Error GoTo ErrorHandler

        Dim objForm As New frmBureauDetails

        With objForm
            .ShowDialog()
            .Dispose()
        End With
        ' Clearing the reference after Dispose drops the handler's last hold on the form.
        objForm = Nothing

        ' Exit Sub stops the normal path from running on into the error handler below.
        Exit Sub

ErrorHandler:

        With Err()
            ' UCase$ makes the check ignore case. An error whose Source is this project gets this
            ' handler's name as its Source, so the message shows where it happened. Errors raised
            ' by other components keep their own Source.
            If UCase$(.Source) = "NORSAVEL" Then
                .Source = "frmMDI.mnuBureauDetails"
            End If
            ' The whole Err object, with the Source possibly replaced, is passed on for display.
            DisplayErrorMessage(Err)
        End With

    End Sub

    ''' <summary>
    ''' Opens account management for the bureau linked to the current company.
    ''' </summary>
    Private Sub ManageBureauAccountLoginsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ManageBureauAccountLoginsToolStripMenuItem.Click
        Dim objForm As New frmAccountManagement
        Try

            ' A bureau key of zero or below means the company has no contact bureau, so an
            ' information message is shown and the form is never displayed.
            If gobjGlobalData.CurrentCompany.FKContactBureau > 0 Then
                With objForm
                    .lngFKBureau = gobjGlobalData.CurrentCompany.FKContactBureau
                    .strFormTitle = "Manage Bureau Account Logins"
                    .ShowDialog()
                    .Dispose()
                End With
            Else
                DisplayInformationMessage("No Bureaux have been defined.")
            End If
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub
    ''' <summary>
    ''' Opens the same admin form as OpenPensionSyncAdminToolStripMenuItem_Click, with nothing set
    ''' beforehand and no Try block around it.
    ''' </summary>
    Private Sub CreatePensionSchemeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreatePensionSchemeToolStripMenuItem.Click
        Dim objForm As New frmOpenPensionSyncAdmin


        With objForm
            .ShowDialog()
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Submits membership and contributions together to the NOW destination. The Scottish Widows
    ''' item uses the same file and submission types, while the Aviva items split membership and
    ''' contributions into two submissions.
    ''' </summary>
    Private Sub SubmitMembersContributionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SubmitMembersContributionsToolStripMenuItem.Click
        Dim objForm As New frmSubmitPensionSyncMembersAndConts
        Try

            With objForm
                ' All three properties are set before ShowDialog; together they choose the
                ' provider and the kind of submission.
                .PensionProvider = PensionSyncDestination.NOW
                .PensionFileType = PensionFileSubmissionType.PayPeriodMembershipAndContributions
                .PensionSyncSubmissionType = PensionSyncSubmissionType.MembershipAndContributions
                .ShowDialog()
                ' Each click builds a new form, so values set by another menu item do not carry
                ' over.
                .Dispose()
            End With
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Retrieves worker changes from the NOW destination. The Scottish Widows and Aviva retrieve
    ''' items build the same form and change only the destination.
    ''' </summary>
    Private Sub RetrieveWorkerChangesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RetrieveWorkerChangesToolStripMenuItem.Click
        Dim objForm As New frmRetrievePensionSyncUpdates
        Try
            ' PensionSyncDestination must be set before ShowDialog.
            With objForm
                .PensionSyncDestination = PensionSyncDestination.NOW
                .ShowDialog()
                .Dispose()
            End With

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub


    Private Sub mnuReportsAESelectReEnrolment_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub


    Private Sub MainMenu1_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles MainMenu1.ItemClicked

    End Sub


    Private Sub mnuInvoicing_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuInvoicing.Click

    End Sub

    ''' <summary>
    ''' Opens the invoice dashboard modally. No inputs are set, so the form works from its own
    ''' defaults.
    ''' </summary>
    Private Sub InvoiceDashboardToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InvoiceDashboardToolStripMenuItem.Click
        Dim objForm As New frmInvoiceDashboard
        Try
            With objForm
                .ShowDialog()
                .Dispose()
            End With
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the company invoice status form, which this menu item presents as building an invoice.
    ''' </summary>
    Private Sub mnuBuildInvoice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBuildInvoice.Click


        Dim objForm As New frmCompanyInvoiceStatus

        Try
            With objForm
                .ShowDialog()
                .Dispose()
            End With
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Opens the invoice distribution form modally, with no inputs set.
    ''' </summary>
    Private Sub DistributeInvoicesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim objForm As New frmDistributeInvoices
        Try
            With objForm
                .ShowDialog()
                .Dispose()
            End With
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the form for enrolling workers across all companies, with the same create, show and
    ''' dispose steps as the other items.
    ''' </summary>
    Private Sub mnuAEGlobalEnrolWorkers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAEGlobalEnrolWorkers.Click

        Dim objForm As New frmNESTGlobalEnrolWorkers

        Try
            With objForm
                .ShowDialog()
                .Dispose()
            End With
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Opens the form for updating contributions across all companies, in the same way as the
    ''' global enrol item above.
    ''' </summary>
    Private Sub mnuAEGlobalUpdateContributions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAEGlobalUpdateContributions.Click

        Dim objForm As New frmNESTGlobalContributions


        Try
            With objForm
                .ShowDialog()
                .Dispose()
            End With
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Opens the People's Pension CSV export form; only the form class differs from the other
    ''' provider items.
    ''' </summary>
    Private Sub mnuPeoplesPensionCSVExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPeoplesPensionCSVExport.Click
        Dim objForm As New frmPeoplesPension

        Try
            With objForm
                .ShowDialog()
                .Dispose()
            End With
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the Standard Life form, set up the same way as the other provider export items.
    ''' </summary>
    Private Sub StandardLifeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StandardLifeToolStripMenuItem.Click
        Dim objForm As New frmStandardLife

        Try
            With objForm
                .ShowDialog()
                .Dispose()
            End With
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Opens the Scottish Widows form. This is separate from the Scottish Widows pension sync
    ''' submit and retrieve items further down.
    ''' </summary>
    Private Sub ScottishWidowsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ScottishWidowsToolStripMenuItem.Click
        Dim objForm As New frmScottishWidows

        Try
            With objForm
                .ShowDialog()
                .Dispose()
            End With
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Opens the company invoice settings form modally.
    ''' </summary>
    Private Sub mnuConfigureCompanyInvoices_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuConfigureCompanyInvoices.Click

        Dim objForm As New frmCompanyInvoiceSettings

        Try
            With objForm
                .ShowDialog()
                .Dispose()
            End With
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Runs the auto-enrolment activity history report. The body matches
    ''' mnuAEPayPeriodActivity_Click_1, including the Source label it sets on error.
    ''' </summary>
    Private Sub PayPeriodActivityToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim ds As New DataSet

        On Error GoTo ErrorHandler

        ' gObjReportValues is created only when it is missing. After that the same instance is
        ' kept across clicks, so any values it holds from an earlier report stay in place.
        If gObjReportValues Is Nothing Then
            gObjReportValues = New clsReportValues
        End If

        ' The arguments are the report constant, an empty DataSet, False and Nothing.
        RunReportDll(glng_R209_AUTO_ENROLMENT_ACTIVITY_HISTORY, ds, False, Nothing)

        Exit Sub

ErrorHandler:

        With Err()
            If UCase$(.Source) = "NORSAVEL" Then
                .Source = "frmMDI.mnuAEPayPeriodActivity_Click"
            End If
            DisplayErrorMessage(Err)
        End With

    End Sub

    ''' <summary>
    ''' Starts the separate Auto Enrolment Control Centre program from the application folder and
    ''' passes it the current user's credentials.
    ''' </summary>
    Private Sub mnuAutoEnrolmentControlCentre_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAutoEnrolmentControlCentre.Click

        Dim strProcessMessage As String = ""
        Dim prcAECC As Process

        ' Dir$ returns an empty string when no file matches, so a missing executable gives the
        ' "could not be found" warning and no start is tried.
        If Dir$(My.Application.Info.DirectoryPath & "\AutoEnrolmentControlCentre1718.exe") <> "" Then
            prcAECC = New Process
            prcAECC.StartInfo = New ProcessStartInfo(My.Application.Info.DirectoryPath & "\AutoEnrolmentControlCentre1718.exe")
            ' The argument string is the user name and a comma; the password goes on the program's
            ' standard input, not the command line. Spaces in the name become "/", so a user
            ' "Jo Smith" is passed as "Jo/Smith,".
            prcAECC.StartInfo.Arguments = gobjGlobalData.CurrentUser.UserName.Replace(" ", "/") & ","
            ' RedirectStandardInput works only with UseShellExecute set to False; with shell
            ' execute on, Process.Start throws instead of starting.
            prcAECC.StartInfo.UseShellExecute = False
            prcAECC.StartInfo.RedirectStandardInput = True


            prcAECC.Start()
            ' The password is written as a single line right after the start. Closing the stream
            ' then gives the child end of input after that line.
            prcAECC.StandardInput.WriteLine(gobjGlobalData.CurrentUser.Password)
            prcAECC.StandardInput.Close()

            ' Responding asks whether the started process's main window is answering. False only
            ' shows a warning; the process is not stopped.
            If prcAECC.Responding = False Then
                strProcessMessage = "Auto Enrolment Control Centre could not be run"
                DisplayWarningMessage(strProcessMessage)
            End If
        Else
            strProcessMessage = "Auto Enrolment Control Centre could not be found"
            DisplayWarningMessage(strProcessMessage)
        End If
    End Sub

    ''' <summary>
    ''' Runs BackProcess with True for the current company, and reports any exception it throws.
    ''' </summary>
    Private Sub BackProcessCompanyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackProcessCompanyToolStripMenuItem.Click
        Try
            BackProcess(True)
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the form for managing regular invoice charge items.
    ''' </summary>
    Private Sub mnuInvoicingRegularCharges_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuInvoicingRegularCharges.Click

        Dim objForm As New frmManageInvoiceItems

        Try
            With objForm
                .ShowDialog()
                .Dispose()
            End With
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub
    ''' <summary>
    ''' No report is run here. clsInitialise is set up for the current company, and its re-enrolment
    ''' date is copied into the shared company object.
    ''' </summary>
    Private Sub mnuReportsAESelectReEnrolment_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuReportsAESelectReEnrolment.Click
        Dim oInit As New SysaVio.clsInitialise

        Try
            oInit.Initialise(gobjGlobalData.CurrentCompany.PKCompany)

            ' Writing to gobjGlobalData.CurrentCompany means any later code reading
            ' ReEnrolmentDate sees this value until it is set again.
            gobjGlobalData.CurrentCompany.ReEnrolmentDate = oInit._dtmRenenrolmentDate


        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub
    ''' <summary>
    ''' Opens the resubmit scope form modally; the same form is also opened by
    ''' ResubmitAllPensionSyncScopeToolStripMenuItem1_Click.
    ''' </summary>
    Private Sub ResubmitAllPensionSyncScopeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim objForm As New frmResubmitAllCreatePensionSyncIntermediaryScope

        With objForm
            .ShowDialog()
        End With
    End Sub

    Private Sub mnuBureau_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBureau.Click

    End Sub

    ''' <summary>
    ''' Opens the auto-enrolment health check form modally.
    ''' </summary>
    Private Sub AEHealthCheckToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAEHealthCheckToolStripMenuItem.Click

        Dim objForm As New frmAEHealthCheck

        Try
            With objForm
                .ShowDialog()
                .Dispose()
            End With
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Switches the main window to its start view. The Payroll and Activities buttons below do the
    ''' same with their own view setters.
    ''' </summary>
    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click
        Try
            SetStartView()
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Switches the main window to the payroll view; exceptions are reported rather than left to
    ''' escape the click.
    ''' </summary>
    Private Sub btnPayroll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPayroll.Click
        Try
            SetPayrollView()
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Switches the main window to the activities view, in the same way as the buttons above.
    ''' </summary>
    Private Sub btnActivities_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnActivities.Click
        Try
            SetActivityView()
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    Private Sub _mnuAdmin_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _mnuAdmin_1.Click

    End Sub

    Private Sub _mnuCompanyIR_20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _mnuCompanyIR_20.Click

    End Sub

    Private Sub _mnuCompany_16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _mnuCompany_16.Click

    End Sub

    ''' <summary>
    ''' Opens contact management modally.
    ''' </summary>
    Private Sub mnuManageContacts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuManageContacts.Click
        Dim objForm As New frmContactManagement

        Try
            With objForm
                .ShowDialog()
                .Dispose()
            End With
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the employee absence form modally.
    ''' </summary>
    Private Sub mnuEmployeeAbsence_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEmployeeAbsence.Click
        Dim objForm As New frmEmployeeAbsence

        Try
            With objForm
                .ShowDialog()
                .Dispose()
            End With
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the holiday credit check form modally.
    ''' </summary>
    Private Sub CheckHolidayCreditsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckHolidayCreditsToolStripMenuItem.Click
        Dim objForm As New frmCheckHolidayCredits

        Try
            With objForm
                .ShowDialog()
                .Dispose()
            End With
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the pension sync admin form with no Try block. Any exception from the form leaves this
    ''' handler unreported here.
    ''' </summary>
    Private Sub OpenPensionSyncAdminToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpenPensionSyncAdmin.Click
        Dim objForm As New frmOpenPensionSyncAdmin


        With objForm
            .ShowDialog()
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Opens the same resubmit scope form as the handler above, then disposes it after it closes.
    ''' </summary>
    Private Sub ResubmitAllPensionSyncScopeToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResubmitAllPensionSyncScopeToolStripMenuItem1.Click
        Dim objForm As New frmResubmitAllCreatePensionSyncIntermediaryScope

        With objForm
            .ShowDialog()
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' The wizard gets the current company's key before ShowDialog. This handler has no Try block.
    ''' </summary>
    Private Sub mnuCompanyInvoicingWizard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCompanyInvoicingWizard.Click

        Dim objForm As New frmCompanyInvoiceWizard
        With objForm
            .FKCompany = gobjGlobalData.CurrentCompany.PKCompany
            .ShowDialog()
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Opens the price list band management form modally.
    ''' </summary>
    Private Sub mnuManagePriceLists_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuManagePriceLists.Click

        Dim objform As New frmManagePriceListBands
        With objform
            .ShowDialog()
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Delegates to RunHMRCRemittanceReport instead of calling RunReportDll directly.
    ''' </summary>
    Private Sub MnuReportPayPeriodNewHMRCRemiitanceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuReportPayPeriodNewHMRCRemittanceToolStripMenuItem.Click
        Dim ds As New DataSet
        RunHMRCRemittanceReport()
    End Sub

    ''' <summary>
    ''' Submits membership and contributions for Scottish Widows.
    ''' </summary>
    Private Sub SubmitMembersContributionsToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SubmitMembersContributionsToolStripMenuItem1.Click
        Dim objForm As New frmSubmitPensionSyncMembersAndConts
        Try

            ' As the NowPensions item does, but the provider is Scottish Widows. The file type and
            ' submission type are the same values used there.
            With objForm
                .PensionProvider = PensionSyncDestination.Scottish_Widows
                .PensionFileType = PensionFileSubmissionType.PayPeriodMembershipAndContributions
                .PensionSyncSubmissionType = PensionSyncSubmissionType.MembershipAndContributions
                .ShowDialog()
                .Dispose()
            End With
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Retrieves worker changes for Scottish Widows.
    ''' </summary>
    Private Sub RetrieveWorkerChangesToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RetrieveWorkerChangesToolStripMenuItem1.Click
        Dim objForm As New frmRetrievePensionSyncUpdates
        Try
            ' The destination differs from the NowPensions item only in its
            ' PensionSyncDestination value.
            With objForm
                .PensionSyncDestination = PensionSyncDestination.Scottish_Widows
                .ShowDialog()
                .Dispose()
            End With

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Opens the company brought-forward form. Two of its options are switched on from settings
    ''' held on the current company.
    ''' </summary>
    Private Sub mnuCompanyBroughtForward_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCompanyBroughtForward.Click
        Dim objForm As New frmCompanyBroughtForward
        Try
            ' The flags below are only ever set to True here. Each opening builds a new form, so
            ' they start from the form's own defaults.
            With objForm
                ' Only the qgSet value turns on employment allowance; any other value leaves the
                ' form's default.
                If gobjGlobalData.CurrentCompany.EmploymentAllowance = qgEmploymentAllowance.qgSet Then
                    .EnableEmploymentAllowance = True
                End If

                ' The apprentice levy claim status is compared with the Long literal 1, and only
                ' that value turns on the option.
                If gobjGlobalData.CurrentCompany.enmApprenticeLevyClaimStatus = 1L Then
                    .EnableApprenticeLevy = True
                End If

                .ShowDialog()
                .Dispose()
            End With

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Runs the auto-enrolment activity history report, the same call as
    ''' PayPeriodActivityToolStripMenuItem_Click.
    ''' </summary>
    Private Sub mnuAEPayPeriodActivity_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAEPayPeriodActivity.Click
        Dim ds As New DataSet

        On Error GoTo ErrorHandler

        If gObjReportValues Is Nothing Then
            gObjReportValues = New clsReportValues
        End If

        RunReportDll(glng_R209_AUTO_ENROLMENT_ACTIVITY_HISTORY, ds, False, Nothing)

        Exit Sub

ErrorHandler:

        With Err()
            If UCase$(.Source) = "NORSAVEL" Then
                ' The label omits the _1 suffix of this handler's name, so errors from either
                ' activity-history handler carry the same Source.
                .Source = "frmMDI.mnuAEPayPeriodActivity_Click"
            End If
            DisplayErrorMessage(Err)
        End With

    End Sub

    ''' <summary>
    ''' Runs the auto-enrolment employee assessment report, using the same lazy creation of
    ''' gObjReportValues as the activity report.
    ''' </summary>
    Private Sub mnuEmployeeAssessment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEmployeeAssessment.Click
        Dim ds As New DataSet

        On Error GoTo ErrorHandler

        If gObjReportValues Is Nothing Then
            gObjReportValues = New clsReportValues
        End If

        ' Only the report constant differs from the activity history call.
        RunReportDll(glng_R203_AUTO_ENROLMENT_EMPLOYEE_ASSESSMENT, ds, False, Nothing)

        Exit Sub

ErrorHandler:

        With Err()
            If UCase$(.Source) = "NORSAVEL" Then
                ' The Source label names this handler, so assessment report errors can be told
                ' apart from activity report errors.
                .Source = "frmMDI.mnuEmployeeAssessment_Click"
            End If
            DisplayErrorMessage(Err)
        End With
    End Sub

    ''' <summary>
    ''' Submits new members only to Aviva.
    ''' </summary>
    Private Sub mnuAvivaSubmitNewMembers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAvivaSubmitNewMembers.Click
        Dim objForm As New frmSubmitPensionSyncMembersAndConts
        Try

            ' Aviva uses separate file and submission types for new members and for
            ' contributions, so each menu item sets all three values.
            With objForm
                .PensionProvider = PensionSyncDestination.Aviva
                ' This pairs the membership file type with the Membership submission type; the
                ' contributions item below uses the contribution pair.
                .PensionFileType = PensionFileSubmissionType.PayPeriodMemberShip
                .PensionSyncSubmissionType = PensionSyncSubmissionType.Membership
                .ShowDialog()
                .Dispose()
            End With
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Submits contributions only to Aviva; the provider is the same as in the new members item.
    ''' </summary>
    Private Sub mnuAvivaSubmitContributions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAvivaSubmitContributions.Click
        Dim objForm As New frmSubmitPensionSyncMembersAndConts
        Try

            ' Aviva's contributions file and submission types.
            With objForm
                .PensionProvider = PensionSyncDestination.Aviva
                .PensionFileType = PensionFileSubmissionType.PayPeriodContributions
                .PensionSyncSubmissionType = PensionSyncSubmissionType.Contribution
                .ShowDialog()
                .Dispose()
            End With
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Retrieves worker changes from Aviva; only the destination differs from the NOW and Scottish
    ''' Widows retrieve items.
    ''' </summary>
    Private Sub mnuAvivaRetrieveWorkerChanges_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAvivaRetrieveWorkerChanges.Click
        Dim objForm As New frmRetrievePensionSyncUpdates
        Try
            ' Aviva is the destination.
            With objForm
                .PensionSyncDestination = PensionSyncDestination.Aviva
                .ShowDialog()
                .Dispose()
            End With

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the form for emailing P60s modally.
    ''' </summary>
    Private Sub EmailP60ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EmailP60ToolStripMenuItem.Click
        Dim objForm As New frmEmailP60

        Try
            With objForm
                .ShowDialog()
                .Dispose()
            End With
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the wizard that imports from an FPS.
    ''' </summary>
    Private Sub ImportFromFPSToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportFromFPSToolStripMenuItem.Click
        Dim objForm As New frmImportFromFPSWizard
        Try
            With objForm
                .ShowDialog()
                .Dispose()
            End With
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Runs the benefits-in-kind summary report. Unlike the auto-enrolment report handlers, it does
    ''' not create gObjReportValues first.
    ''' </summary>
    Private Sub mnuPayPeriodBenefitsInKindSummaryToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles mnuPayPeriodBenefitsInKindSummaryToolStripMenuItem.Click
        Dim ds As New DataSet

        Try

            RunReportDll(glng_R219_BENEFITS_IN_KIND_SUMMARY, ds, False, Nothing)

        Catch ex As Exception
            ' Errors go to MsgBox, prefixed with the handler name, instead of gobjMessage, so the
            ' text shows which report failed.
            MsgBox("mnuPayPeriodBenefitsInKindSummaryToolStripMenuItem_Click " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Detail counterpart of the summary handler above. It uses the R220 constant and the same
    ''' MsgBox reporting.
    ''' </summary>
    Private Sub MnuPayPeriodBenefitsInKindDetailToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles MnuPayPeriodBenefitsInKindDetailToolStripMenuItem.Click
        Dim ds As New DataSet
        Try
            RunReportDll(glng_R220_BENEFITS_IN_KIND_DETAIL, ds, False, Nothing)

        Catch ex As Exception
            MsgBox("MnuPayPeriodBenefitsInKindDetailToolStripMenuItem_Click " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Opens the form for approving payments across all companies.
    ''' </summary>
    Private Sub ApproveForPaymentToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApproveForPaymentToolStripMenuItem.Click

        Dim objForm As New frmNESTGlobalApproveForPayment

        Try
            With objForm
                .ShowDialog()
                .Dispose()
            End With
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Opens email message management for the current company. The database-level item below opens
    ''' the same form without setting FKCompany.
    ''' </summary>
    Private Sub mnuCompanyEmailMessageManagement_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCompanyEmailMessageManagement.Click
        Dim objForm As New frmEmailMessageManagement
        Try
            With objForm
                ' This key is the only difference from the database-level handler.
                .FKCompany = gobjGlobalData.CurrentCompany.PKCompany
                .ShowDialog()
                .Dispose()
            End With
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Opens email message management with FKCompany left at the form's own default, unlike the
    ''' company-level item.
    ''' </summary>
    Private Sub mnuDatabaseEmailMessageManagement_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDatabaseEmailMessageManagement.Click

        Dim objForm As New frmEmailMessageManagement
        Try
            With objForm
                .ShowDialog()
                .Dispose()
            End With
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub
End Class
