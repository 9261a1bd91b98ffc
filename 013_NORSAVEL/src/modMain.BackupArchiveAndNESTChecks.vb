' Runs the shutdown path (backup prompts, saving settings, ending the process) and the NEST
' pension checks made before payroll steps. CloseMDIForm saves the current user, offers to save an
' unsaved calculation and closes the main form. It then calls DisableArchive to choose between
' ArchiveIfRequired's monthly forced archive and a general backup prompt. Every path through
' frmBackup calls UpdateTheArchiveDate only when the form reports BackupTaken. The NEST functions
' act only when feature set 1 is configured and the company's scheme is active, query transaction
' tables and open retrieval forms only when the user agrees. Functions using On Error re-raise to
' the caller, while Try-based functions report through gobjMessage instead.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Diagnostics
Imports VELRERIX
Partial Module modMain
    ''' <summary>
    ''' Shows the backup form modally and returns True. Any failure is re-raised rather than
    ''' returned as False, so callers never see a False result.
    ''' </summary>
    Public Function OpenBackupAndRestoreForm() As Boolean
        Dim strExec As String

        On Error GoTo ErrLabel

        'opens the other application  for backup and restore
        strExec = My.Application.Info.DirectoryPath & "\BackupandRestore.exe"
        ' ShowDialog blocks until the form closes, so BackupTaken is read only after the user has
        ' finished with it.
        frmBackup.ShowDialog()
        If frmBackup.BackupTaken Then UpdateTheArchiveDate()

        OpenBackupAndRestoreForm = True
        Exit Function

ErrLabel:
        With VB.Err
            ' UCase makes the source check case-insensitive. An error sourced as "NORSAVEL" gets
            ' this function's qualified name, any other source passes through unchanged, and the
            ' same number and description are raised again to the caller.
            If UCase(.Source) = "NORSAVEL" Then .Source = "modMain.OpenBackupAndRestoreForm"
            .Raise(VB.Err.Number, .Source, VB.Err.Description)
        End With
    End Function

    ''' <summary>
    ''' The result starts as True and is then replaced by the outcome of the user update. It can be
    ''' replaced again in the archive branch: False when frmBackup reports other users logged on,
    ''' otherwise the result of ArchiveIfRequired. The order matters, because the search settings
    ''' must be read from frmMain before it is closed.
    ''' </summary>
    Public Function CloseMDIForm() As Boolean

        Dim lintRes As Integer
        Dim frmMain As NORSAVEL.frmMain = Nothing
        ' A new, empty validation object is passed to the delete call below, and it is released at
        ' the end of the function.
        Dim objEOY As New VELRERIX.clsEOYValidation
        Const csModuleName As String = "modMain.CloseMDIForm"

        On Error GoTo ErrLabel
        'bug 54776 -  Qpay application does not close immediately after selecting the User Log off

        Dim ostrInfoMsg As String
        Dim ostrWarningMsg As String

        CloseMDIForm = True

        ' OpenForms returns Nothing when no form of that name is open, so every later use of
        ' frmMain checks for Nothing first.
        frmMain = Application.OpenForms("frmMain")

        'BUG 1802
        If Not OtherLoggedOnUsers() Then
            ' The shared EOY validation entity is removed only when OtherLoggedOnUsers reports
            ' that nobody else is logged on.
            gobjVELRERIX.TorteTecDeleteEntity("EOYValidation", objEOY)
        End If
        'update user info
        'CITRIX WORK - if the multiple versions are installed then user will be updated propertly for all versions 
        SelectVersionResponerUserInfo(gobjGlobalData.CurrentUser)
        If (frmMain IsNot Nothing) Then
            ' These are combo indexes and can be -1 when nothing is selected. They are stored on
            ' the user object so that the update below saves them.
            gobjGlobalData.CurrentUser.ComparisonField = frmMain.cboSearchComparison.SelectedIndex
            gobjGlobalData.CurrentUser.SearchField = frmMain.cboSearchField.SelectedIndex
        End If
        ' This persists the user object, including the two search indexes just copied from the
        ' main form.
        CloseMDIForm = gobjVELRERIX.TorteTecUpdateEntity("User", gobjGlobalData.CurrentUser)

        ' After a database restore there is no offer to save the calculation.
        If Not gobjGlobalData.DatabaseRestored Then
            If (frmMain IsNot Nothing) Then
                ' The offer to save appears only when a calculation exists, its results frame is
                ' visible and the user is in QPay mode. Because And does not short-circuit, all
                ' three operands are evaluated.
                If (frmMain.Calculated And frmMain.fraResults.Visible) And gobjGlobalData.CurrentUser.QPayMode Then
                    'if unsaved calculation then offer to save
                    ostrInfoMsg = "Last calculation not saved - save it now ?"
                    lintRes = MsgBox(ostrInfoMsg, MsgBoxStyle.Question + MsgBoxStyle.YesNo, gobjGlobalData.CurrentVariant.ApplicationTitle)
                    If lintRes = vbYes Then
                        If frmMain.Calculated Then
                            ' The calculation is saved with provisional status.
                            frmMain.SavePay(qgPayStatus.qgpsProvisional, False)
                        End If
                    End If
                End If
            End If
        End If

        If frmMain IsNot Nothing Then
            ' The main form is closed only after its combo values have been saved and the save
            ' offer has been handled.
            frmMain.Close()
        End If

        ' When SkipBackup is set, the whole backup section is bypassed and the function keeps the
        ' result of the user update.
        If Not gobjGlobalData.SkipBackup Then ' if the backup and restore is triggered from Tidyup menu item then skip backup message
            'BUG 51110 - Should now recheck whether backup allowed before confirming on close of application

            If Not gobjGlobalData.DatabaseRestored AndAlso gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 <> 8802 And gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 <> 8803 Then

                ' DisableArchive returns True only for a non-local data source whose user lacks
                ' the backup or archive right. Those users get only the monthly check. Everyone
                ' else gets the general prompt.
                If DisableArchive() Then
                    'Fault 12590
                    ArchiveIfRequired()

                Else

                    ostrWarningMsg = "BACKUP - you are strongly advised to archive (ie back up) all your" & VB.vbCrLf & _
                    "payroll data files after any changes have been made." & VB.vbCrLf & VB.vbCrLf & _
                    "Store the archived data in a safe place so that your payroll" & VB.vbCrLf & _
                    "data files can be restored in the event of system failure." & VB.vbCrLf & VB.vbCrLf & _
                    "Do you want to archive your payroll data files now?"

                    ' No title argument is passed here, so this box uses the default title, unlike
                    ' the other prompts, which use the application title.
                    If MsgBox(ostrWarningMsg, MsgBoxStyle.YesNo Or MsgBoxStyle.Information) = MsgBoxResult.Yes Then 'Fault 10971 
                        frmBackup.ShowDialog()

                        ' Fault 14505 - not relying on the backup taken status and 
                        '	automatically take backup for the multi version. 
                        If frmBackup.OtherUsersLoggedOn Then
                            ' If the backup form reports other logged-on users, closing is
                            ' reported as not completed and the monthly archive check is not run.
                            CloseMDIForm = False
                        Else
                            ' The monthly check still runs after a voluntary backup. Its date test
                            ' reads DateLastArchived from the configuration and is not tied to
                            ' BackupTaken.
                            CloseMDIForm = ArchiveIfRequired()
                        End If

                        ' This runs after ArchiveIfRequired, so a backup taken in either dialog
                        ' can lead to an archive date update.
                        If frmBackup.BackupTaken Then UpdateTheArchiveDate()

                    End If

                End If
            End If
        End If 'To avoid backup message while using Tidyup menu item from within application

        ' Releases the local references before the normal exit.
        objEOY = Nothing
        frmMain = Nothing
        Exit Function

ErrLabel:
        With VB.Err
            If UCase(.Source) = "NORSAVEL" Then .Source = csModuleName
            .Raise(VB.Err.Number, .Source, VB.Err.Description)
        End With
    End Function

    'Fault 5429 & 4070
    Private Function ArchiveIfRequired() As Boolean
        ' Fault 7794	- replaces the flag gblnSkipBackup
        ' Fault 9235	- dont show the backup message while using other menu items
        ' Fault 12590	- backup msg box should not disappear immediately using tidyup menu
        ' bearing in mind the user does not necessarily go back to MDI form after tidyup but quits the application

        Dim sMsg As String
        ' The flag defaults to False and is set only for a user who is neither a supervisor nor
        ' allowed to back up. Such a user gets advice instead of a backup dialog.
        Dim bolDisplayMessageOnly As Boolean

        On Error GoTo ErrLabel

        ' Nothing is checked unless the last two characters of registration PIN group 4 are "01".
        ' Otherwise the function returns True without any prompt.
        If RightString(gobjGlobalData.RegistrationDetails.RegistrationPINGroup4, 2) = "01" Then
            ' Archiving is due when the last archive is older than one month before now. For
            ' example, 40 days after the last archive the stored date is earlier than the cutoff
            ' and the prompt follows, while after 20 days nothing happens.
            If gobjGlobalData.CurrentConfiguration.DateLastArchived < DateAdd(Microsoft.VisualBasic.DateInterval.Month, -1, Now) Then

                ' Supervisors skip the permission test and go straight to the backup path.
                If gobjGlobalData.CurrentUser.Supervisor = False Then
                    If gobjGlobalData.CurrentUser.BackupAllowed = False Then
                        bolDisplayMessageOnly = True
                    End If
                End If
                'Fault 10488 - They shouldn't get the message asking them if they want to backup straight away!

                If bolDisplayMessageOnly Then
                    sMsg = "Advise the system administrator that a backup should be taken"
                    DisplayInformationMessage(sMsg)
                Else
                    '******************
                    '   USERS CANNOT OPERATE IF OTHER USERS STILL ON SYSTEM, OR NOT AUTHORISED TO BACKUP
                    '******************
                    If (frmBackup.OtherUsersLoggedOn = False) Or (gobjGlobalData.CurrentUser.Archive) Then
                        '******************
                        'BUG 49796 - tidy up messages to come back from backup
                        'frmBackup.OtherUsersLoggedOn is not true if screen not yet loaded because this function is called first hence showing
                        'the error message to the sys admin
                        sMsg = "Archive must be performed every month."

                        ' The user is told that archiving is mandatory before the backup form
                        ' opens in forced mode.
                        MsgBox(sMsg, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, gobjGlobalData.CurrentVariant.ApplicationTitle)

                        ' Both flags are set before ShowDialog so they are in place while the
                        ' modal form runs.
                        frmBackup.EndOfApp = True
                        frmBackup.ForceBackup = True          'force the backup

                        frmBackup.ShowDialog()

                        ' The archive date is updated only if the forced dialog actually produced
                        ' a backup.
                        If frmBackup.BackupTaken Then UpdateTheArchiveDate()

                    Else
                        sMsg = "Log out the other users before a backup can be done."
                        DisplayInformationMessage(sMsg)
                    End If
                End If
            End If
        End If

        ' Every path that does not raise an error returns True, including the paths that show only
        ' a message or do nothing.
        Return True

ErrLabel:
        With VB.Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "modMain.ArchiveIfRequired"
            .Raise(VB.Err.Number, .Source, VB.Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Decides whether the shutdown prompt is limited to the monthly check. A local data source
    ''' always gives False. Otherwise the result is True when the stored user record lacks either
    ''' the backup or the archive right, and False when the record has both or cannot be loaded.
    ''' </summary>
    Private Function DisableArchive() As Boolean
        'Fault 12590 - find out whether sys admin
        'if not they are not allowed to switch backups off, but  they could be able to switch backups
        'off from sys admin screen (give user permission dont give backup permission)

        Dim objUsers As VELRERIX.clsUsers
        Dim lblnRes As Boolean
        Dim strSource As String = ""
        Dim strComputername As String = ""
        Const csModuleName As String = "modMain.DisableArchive"
        On Error GoTo ErrLabel
        ' GetDataSource fills strSource through its argument, and the result is compared with the
        ' computer name below.
        GetDataSource(strSource)
        strComputername = My.Computer.Name

        ' A local data source never disables the archive prompt. For example, computer "PC1" with
        ' source "PC1\NORSAVEL" returns False here.
        If (strSource = "(local)") Or (strComputername & "\NORSAVEL" = strSource) Then 'FAULT 8815
            DisableArchive = False
            Exit Function
        End If

        objUsers = New VELRERIX.clsUsers
        ' The current user is re-read by primary key so that the permission check uses the stored
        ' values rather than the in-memory user object.
        lblnRes = gobjVELRERIX.TorteTecSelectEntity("User", gobjGlobalData.CurrentUser.PKUser, objUsers)


        If lblnRes Then 'Fault 12623 should check if supervisor
            ' Or evaluates both rights. Missing either one, for example BackupAllowed True with
            ' Archive False, gives True.
            If ((Not objUsers(1).BackupAllowed) Or (Not objUsers(1).Archive)) Then
                'if the user does not have permision to backup
                DisableArchive = True
            Else
                DisableArchive = False
            End If

        End If
        ' When the select fails, the assignments above are skipped and the function returns the
        ' Boolean default, False.
        Exit Function

ErrLabel:
        With VB.Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "modMain.DisableArchive"
            .Raise(VB.Err.Number, .Source, VB.Err.Description)
        End With
    End Function
    ' Fault 9023
    Public Sub Tidyup()

        Dim lstrMsg As String
        Dim lintLoop As Short
        Dim lintReply As Integer
        Try
            ' User and variant details are saved first, so they are stored even if a later step
            ' fails.
            SaveUserDetails(gobjGlobalData.CurrentUser)
            SaveVariantDetails()

            If Not OtherLoggedOnUsers() Then
                ' Statistics are updated only when OtherLoggedOnUsers reports that nobody else is
                ' logged on.
                UpdateStatistics()
            End If

            If gobjGlobalData.DatabaseRestored Then
                lstrMsg = "Once the Payroll application has closed run the 'Restore Database' utility which is available from the Taskbar."
                DisplayInformationMessage(lstrMsg)
                ' DoEvents processes pending window messages before the global objects are
                ' released.
                Application.DoEvents()
                ' After a restore, the globals are set to Nothing. The Kill call below does not
                ' depend on them.
                gobjVELRERIX = Nothing
                gobjGlobalData = Nothing
            End If
            ' Sets the wait cursor just before the process ends.
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Catch ex As Exception


        End Try
        ' The empty Catch swallows any failure above, so this Kill is reached on every path. It
        ' ends the process at once, without normal form closing.
        System.Diagnostics.Process.GetCurrentProcess().Kill()
    End Sub

    'BUG 51486 - NST 16_12
    Public Function NESTCalculationChecks(ByVal vdtmPaydate As Date, ByVal vlngFKPayFrequency As Long, ByVal vlngCurrentPayPeriod As Long) As Boolean
        ' Becomes True if any one of the four previous-period queries below finds no successful
        ' transaction.
        Dim blnRetrieveInformationDetails As Boolean = False

        Dim dtmPreviousPaydate As Date

        Dim strPayFrequency As GalneRen.Payroll.Enums.PayFrequency
        Dim dstNESTTransactions As DORVAVO.Datasets.Standard.dstNestTransaction.tblNestTransactionDataTable

        Dim bllPay As New BRASAVEL.clsPay
        Dim blluPayFrequency As New BRASAVEL.clsLUPayFrequency
        Dim bllNestTransaction As New BRASAVEL.clsNestTransaction
        Dim bllPension As BRASAVEL.Functions.clsPension
        Dim blnResult As Boolean
        Dim frmRetrieve As frmRetrieveSubmissions

        dstNESTTransactions = New DORVAVO.Datasets.Standard.dstNestTransaction.tblNestTransactionDataTable
        bllPension = New BRASAVEL.Functions.clsPension
        blnResult = False
        Try
            ' All NEST work requires feature set 1 and an active scheme for the pay date.
            ' Otherwise the function returns False without prompting.
            If gobjGlobalData.CurrentConfiguration.EnumFeatureSet = 1 Then
                If bllPension.IsActiveNESTScheme(gobjGlobalData.CurrentCompany.PKCompany, vdtmPaydate) Then

                    'retrieve previous pay period 
                    blluPayFrequency.GetEnumFromPK(strPayFrequency, vlngFKPayFrequency)
                    ' Converts the frequency key to its enum and gets the previous period's
                    ' payslip date. That date is passed as the created-date argument to each of
                    ' the four queries.
                    bllPay.GetPreviousPeriodPayslipDate(gobjGlobalData.CurrentCompany.PKCompany, strPayFrequency, vlngCurrentPayPeriod, dtmPreviousPaydate)

                    'Get transaction information from the previous period 
                    bllNestTransaction.GetRowsByCompanyAndSubmissionTypeAndStatusAndDateCreated(gobjGlobalData.CurrentCompany.PKCompany, GalneRen.Pensions.Enums.NESTSubmissionType.SetUpEmployer, GalneRen.Pensions.Enums.NESTSubmissionStatus.Successful, dstNESTTransactions, dtmPreviousPaydate)

                    ' The same data table is reused for every query, and each row count is read
                    ' immediately after its own query.
                    If dstNESTTransactions.Rows.Count = 0 Then blnRetrieveInformationDetails = True

                    'Request for Result Submission : last pay period against last successful interface
                    bllNestTransaction.GetRowsByCompanyAndSubmissionTypeAndStatusAndDateCreated(gobjGlobalData.CurrentCompany.PKCompany, GalneRen.Pensions.Enums.NESTSubmissionType.RetrieveResponses, GalneRen.Pensions.Enums.NESTSubmissionStatus.Successful, dstNESTTransactions, dtmPreviousPaydate)

                    ' The check for retrieved responses follows the same rule: no successful rows
                    ' means a retrieval is needed.
                    If dstNESTTransactions.Rows.Count = 0 Then blnRetrieveInformationDetails = True

                    bllNestTransaction.GetRowsByCompanyAndSubmissionTypeAndStatusAndDateCreated(gobjGlobalData.CurrentCompany.PKCompany, GalneRen.Pensions.Enums.NESTSubmissionType.RetrieveSetupdetails, GalneRen.Pensions.Enums.NESTSubmissionStatus.Successful, dstNESTTransactions, dtmPreviousPaydate)

                    ' Setup-detail retrievals are checked the same way.
                    If dstNESTTransactions.Rows.Count = 0 Then blnRetrieveInformationDetails = True

                    bllNestTransaction.GetRowsByCompanyAndSubmissionTypeAndStatusAndDateCreated(gobjGlobalData.CurrentCompany.PKCompany, GalneRen.Pensions.Enums.NESTSubmissionType.RetrieveOptOut, GalneRen.Pensions.Enums.NESTSubmissionStatus.Successful, dstNESTTransactions, dtmPreviousPaydate)

                    ' Opt-out retrievals are the last of the four checks. One empty result is
                    ' enough to trigger the prompt.
                    If dstNESTTransactions.Rows.Count = 0 Then blnRetrieveInformationDetails = True


                    ' With at least one retrieval missing, the user is offered the retrieval form
                    ' before running payroll.
                    If blnRetrieveInformationDetails = True Then 'no recent info in nest retrieval table - ask user if they want to update changes

                        If MsgBox("Updated NEST details have not been retrieved since the last pay period, would you like retrieve details prior to running payroll?", MsgBoxStyle.YesNo, "Retrieve NEST Information") = MsgBoxResult.Yes Then
                            frmRetrieve = New NORSAVEL.frmRetrieveSubmissions
                            With frmRetrieve
                                .ShowDialog()
                            End With
                            ' True tells the caller that the retrieval form was shown. Declining
                            ' leaves the result False.
                            blnResult = True
                        Else
                            blnResult = False
                        End If
                    Else
                        blnResult = False
                    End If
                End If


                ' This return is reached whenever the feature-set check passes, whether or not the
                ' scheme is active.
                Return blnResult

            End If
        Catch ex As Exception
            ' Exceptions are shown to the user instead of propagating, and the function returns
            ' the value of blnResult at the point of failure.
            gobjMessage.DisplayExceptionError(ex)
        End Try
        Return blnResult
    End Function

    'BUG 51486 - NST 13_40
    Public Function NESTUpdateContributionsChecks(ByVal vstrPayFrequency As String, ByVal vlngCurrentPayPeriod As Long) As Boolean

        ' The payslip date is derived from the frequency string and the period, then used for the
        ' active-scheme check. The two pending checks below run independently, so the user can be
        ' offered both forms in one call.
        Dim dtmPayslipDate As Date
        Dim dtmPreviousPaydate As Date
        Dim strPayFrequency As GalneRen.Payroll.Enums.PayFrequency
        Dim dstNESTTransactions As DORVAVO.Datasets.Standard.dstNestTransaction.tblNestTransactionDataTable
        Dim bllPay As New BRASAVEL.clsPay
        Dim blluPayFrequency As New BRASAVEL.clsLUPayFrequency
        Dim bllNestTransaction As New BRASAVEL.clsNestTransaction
        Dim bllPension As BRASAVEL.Functions.clsPension
        Dim blnResult As Boolean

        Dim frmNESTSubmission As frmNESTPayPeriodSubmission

        dstNESTTransactions = New DORVAVO.Datasets.Standard.dstNestTransaction.tblNestTransactionDataTable
        bllPension = New BRASAVEL.Functions.clsPension
        blnResult = False
        Try
            If gobjGlobalData.CurrentConfiguration.EnumFeatureSet = 1 Then

                ' Check is a successful interface has ben performed 
                bllPay.GetPayslipDateFromPayPeriod(vstrPayFrequency, vlngCurrentPayPeriod, gobjGlobalData.CurrentCompany.PKCompany, dtmPayslipDate)

                If bllPension.IsActiveNESTScheme(gobjGlobalData.CurrentCompany.PKCompany, dtmPayslipDate) Then
                    'Employee Enrolment
                    bllNestTransaction.GetRowsByCompanyAndSubmissionTypeAndStatus(gobjGlobalData.CurrentCompany.PKCompany, GalneRen.Pensions.Enums.NESTSubmissionType.EnrolWorkers, GalneRen.Pensions.Enums.NESTSubmissionStatus.Pending, dstNESTTransactions)
                    ' Any pending enrolment submission counts as still awaiting results from NEST.
                    If dstNESTTransactions.Rows.Count > 0 Then

                        DisplayWarningMessage("Still awaiting results of Employee Enrolment from NEST. Do you want to retrieve these results now?")
                        If MsgBox("Still awaiting results of Employee Enrolment from NEST. Do you want to retrieve these results now?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

                            frmNESTSubmission = New frmNESTPayPeriodSubmission
                            With frmNESTSubmission
                                ' SubmissionType is set before ShowDialog so the form knows which
                                ' kind of submission it is retrieving.
                                .SubmissionType = GalneRen.Pensions.Enums.NESTSubmissionType.EnrolWorkers
                                .ShowDialog()
                            End With

                            NESTUpdateContributionsChecks = True
                        End If
                    End If

                    'Approve for Payment - submission 
                    bllNestTransaction.GetRowsByCompanyAndSubmissionTypeAndStatus(gobjGlobalData.CurrentCompany.PKCompany, GalneRen.Pensions.Enums.NESTSubmissionType.ApprovePayment, GalneRen.Pensions.Enums.NESTSubmissionStatus.Pending, dstNESTTransactions)
                    ' Runs after the enrolment block whether or not that form was shown, reusing
                    ' the same data table for the pending payment query.
                    If dstNESTTransactions.Rows.Count > 0 Then
                        If MsgBox("Still awaiting results of the previous Approve for Payment submission. Do you want to retrieve these results now?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

                            frmNESTSubmission = New frmNESTPayPeriodSubmission
                            With frmNESTSubmission
                                ' Chooses the approve-for-payment submission for this second use
                                ' of the form.
                                .SubmissionType = GalneRen.Pensions.Enums.NESTSubmissionType.ApprovePayment
                                .ShowDialog()
                            End With
                            NESTUpdateContributionsChecks = True

                        End If
                    End If
                End If
                Return blnResult

            End If

        Catch ex As Exception
            ' Exceptions are reported through gobjMessage rather than re-raised to the caller.
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Function

    'BUG 51486 - check to see if nest has been set up, if not show how to set up window
    Public Function NESTCalculationCheckIfFirstCalc(ByVal vdtmPaydate As Date) As Boolean
        ' Stays False unless the user agrees and the setup-details form is shown. The checks apply
        ' only with feature set 1, an active scheme and the company's
        ' NestRetrieveCurrentSetupDetails flag still False.
        Dim blnReturnValue As Boolean = False
        Dim bllPension As BRASAVEL.Functions.clsPension
        Dim bllNestTransaction As BRASAVEL.clsNestTransaction
        Dim frmNestRetrieve As NORSAVEL.frmNESTRetrieveCurrentSetUpDetails   'screen for request


        Dim dstNestTransaction As DORVAVO.Datasets.Standard.dstNestTransaction.tblNestTransactionDataTable

        bllPension = New BRASAVEL.Functions.clsPension
        bllNestTransaction = New BRASAVEL.clsNestTransaction

        dstNestTransaction = New DORVAVO.Datasets.Standard.dstNestTransaction.tblNestTransactionDataTable

        Try
            If gobjGlobalData.CurrentConfiguration.EnumFeatureSet = 1 Then 'if NEST setup
                If bllPension.IsActiveNESTScheme(gobjGlobalData.CurrentCompany.PKCompany, vdtmPaydate) Then 'is that scheme active
                    ' Once the company's flag is True, no prompt appears and the function returns
                    ' False.
                    If gobjGlobalData.CurrentCompany.NestRetrieveCurrentSetupDetails = False Then 'has the first calculation processed
                        'BUG 1098
                        'Check to see if request pending
                        If (bllNestTransaction.GetRowsByCompanyAndSubmissionTypeAndStatus(gobjGlobalData.CurrentCompany.PKCompany, GalneRen.Pensions.Enums.NESTSubmissionType.SetUpEmployer, GalneRen.Pensions.Enums.NESTSubmissionStatus.Successful, dstNestTransaction) = False) Then

                            ' Reached when the query for successful SetUpEmployer transactions
                            ' returns False. The user can open the retrieval form or decline.
                            If MsgBox("Current Scheme Details have to be retrieved before processing the payroll. Do you want to retrieve these details now?", MsgBoxStyle.YesNo, "Retrieve Setup Details") = MsgBoxResult.Yes Then
                                'create new form
                                frmNestRetrieve = New NORSAVEL.frmNESTRetrieveCurrentSetUpDetails
                                With frmNestRetrieve
                                    .ShowDialog()
                                End With
                                ' True tells the caller that the retrieval form was opened in this
                                ' call.
                                blnReturnValue = True 'is it the first time
                            End If
                        Else 'Build in the acknowledgment for Set Up Details
                            'Check to see if the acknowledgment has been received
                            If (bllNestTransaction.GetRowsByCompanyAndSubmissionTypeAndStatus(gobjGlobalData.CurrentCompany.PKCompany, GalneRen.Pensions.Enums.NESTSubmissionType.SetUpEmployer, GalneRen.Pensions.Enums.NESTSubmissionStatus.Pending, dstNestTransaction) = False) Then
                                ' Reached only when the successful-setup query returned True. This
                                ' prompt then depends on the pending SetUpEmployer query returning
                                ' False.
                                If MsgBox("Still awaiting results of Scheme Set Up from NEST. Do you want to retrieve these details now?", MsgBoxStyle.YesNo, "Retrieve Setup Details") = MsgBoxResult.Yes Then
                                    'Retrieve Result Set 
                                    frmNestRetrieve = New NORSAVEL.frmNESTRetrieveCurrentSetUpDetails
                                    With frmNestRetrieve
                                        .ShowDialog()
                                    End With
                                    ' This second branch sets the same True result as the first
                                    ' when the form is shown.
                                    blnReturnValue = True 'is it the first time

                                End If
                            End If
                        End If
                    End If

                End If

            End If
        Catch ex As Exception
            ' Any exception is displayed, and the function returns the value held at that point.
            gobjMessage.DisplayExceptionError(ex)
        End Try
        Return blnReturnValue

    End Function

    ''' <summary>
    ''' Looks up the current company's pension fund whose beneficiary type is "NEST" and, on
    ''' success, copies its scheme reference into the ByRef argument. The function has no return
    ''' type, so it returns the Boolean as an Object. There is no error handler, so exceptions reach
    ''' the caller.
    ''' </summary>
    Public Function getNESTDetails(ByRef rstrSchemeRef As String)
        Dim blnReturnValue As Boolean = False
        Dim bllPensionFund As BRASAVEL.clsPensionFund
        Dim dstPension As DORVAVO.Datasets.Standard.dstPensionFund.tblPensionFundDataTable
        Dim drPension As DORVAVO.Datasets.Standard.dstPensionFund.tblPensionFundRow

        bllPensionFund = New BRASAVEL.clsPensionFund
        dstPension = New DORVAVO.Datasets.Standard.dstPensionFund.tblPensionFundDataTable

        If bllPensionFund.GetPensionFundByBeneficiaryTypeDescriptionAndCompany("NEST", gobjGlobalData.CurrentCompany.PKCompany, dstPension) = True Then
            ' Only the first row is used. This relies on the lookup returning True only when at
            ' least one row was loaded.
            drPension = dstPension.Rows(0)
            rstrSchemeRef = drPension.strSchemeRef
            blnReturnValue = True

        Else
            ' On failure the argument keeps whatever value the caller passed in.
            blnReturnValue = False
        End If

        Return blnReturnValue

    End Function

    'BUG 52889 - 21/Nov/2013
    Public Function DataSecurityCheck()
        Dim blnResult As Boolean = True
        ' Becomes True when either lookup below reports records without passwords.
        Dim blnBLResult As Boolean = False

        Dim dstCompaniesWithoutPassword As DORVAVO.Datasets.Extended.dstxCompaniesWithoutPassword.spxSelectCompaniesWithoutPasswordDataTable
        Dim dstEmployeesWithoutPassword As DORVAVO.Datasets.Extended.dstxEmployeesWithoutPassword.spxSelectEmployeesWithoutPasswordDataTable
        Dim frmSecurityCheckMsg As New frmDataSecurityCheckMessage
        Dim clsCompany As New BRASAVEL.clsCompany
        Dim clsEmployee As New BRASAVEL.clsEmployee

        dstCompaniesWithoutPassword = New DORVAVO.Datasets.Extended.dstxCompaniesWithoutPassword.spxSelectCompaniesWithoutPasswordDataTable
        dstEmployeesWithoutPassword = New DORVAVO.Datasets.Extended.dstxEmployeesWithoutPassword.spxSelectEmployeesWithoutPasswordDataTable
        Try
            ' Users who have rejected data security advice are never shown the message.
            If Not gobjGlobalData.CurrentUser.DataSecurityAdviceRejected Then
                'If any company exist without passwords 
                If clsCompany.GetCompaniesWithNoPassword(dstCompaniesWithoutPassword) Then
                    blnBLResult = True
                End If
                'If any employee exist without passwords 
                If clsEmployee.GetEmployeesWithNoPassword(dstEmployeesWithoutPassword) Then
                    blnBLResult = True
                End If
                If blnBLResult = True Then
                    ' Both counts are passed even when only one lookup found records, so one of
                    ' them can be zero.
                    frmSecurityCheckMsg.CompanyCount = dstCompaniesWithoutPassword.Count
                    frmSecurityCheckMsg.EmployeeCount = dstEmployeesWithoutPassword.Count
                    ' The form is modal, so the function continues only after the user closes it.
                    frmSecurityCheckMsg.ShowDialog()
                End If
            End If
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
        ' blnResult is set only at its declaration, so the function returns True whether or not
        ' the message was shown or an exception was reported.
        Return blnResult

    End Function


End Module
