Imports CyteFen.Complex
Imports CyteFen.Standard
Imports GalneRen.Payroll.Enums
Imports DORVAVO.Datasets.Extended
Imports DORVAVO.Datasets.Standard

''' <summary>
''' Runs the portal synchronisation as three background steps and shows a spinner, then a tick, plus
''' a result line and links for each step.
''' </summary>
Public Class frmPortalSychroniseAll

    'Form variables
    Private _dtNewRecords As New dstxTempNewRecordsSummary.vwTempNewRecordsSummaryDataTable
    ''' <summary>
    ''' The tables, result strings, message lists and flags below are written by the DoWork handlers
    ''' on a pool thread and read on the UI thread. RunWorkerCompleted is raised only after DoWork
    ''' returns, so UI code reads them there or later.
    ''' </summary>
    Private _dtUpdates As New dstTempUpdate.tblTempUpdateDataTable
    Private _strNewRecordsResult As String = ""
    Private _strUpdatesResult As String = ""
    Private _strLocalChangesResult As String = ""
    Private _lsBLLMessageNewRecords As New List(Of BRASAVEL.clsBLLMessage)
    Private _lsBLLMessageUpdates As New List(Of BRASAVEL.clsBLLMessage)
    Private _lsBLLMessageLocalChanges As New List(Of BRASAVEL.clsBLLMessage)
    Private _blnTempUpdatesSuccess As Boolean = False
    Private _blnLocalChangesSuccess As Boolean = False
    Private mobjNotificationPanel As NORMEVEX.clsNotificationPanel
    Private mblnPopulated As Boolean

    'Background workers
    Private bwNewRecords As New System.ComponentModel.BackgroundWorker
    Private bwUpdates As New System.ComponentModel.BackgroundWorker
    Private bwLocalChanges As New System.ComponentModel.BackgroundWorker

    Private mstrCurrentProcess As String = ""
    Private mlsBLLMessage As New List(Of BRASAVEL.clsBLLMessage)
    Private mstrSchemeRef As String = ""
    Private mblnFailed As Boolean = False
    Private mintCompleteCount As Integer

    Public Property Populated() As Boolean
        Get
            Return mblnPopulated
        End Get
        Set(ByVal value As Boolean)
            mblnPopulated = value
        End Set
    End Property

    Private Sub frmPortalSychroniseAll_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' =====================================================================================================
        '   Description :   Applies the form design and initialises the form.
        ' -----------------------------------------------------------------------------------------------------
        '   Modification history:
        '
        '   Date      Reason
        '   02/04/14  Customise style comment.
        ' =====================================================================================================
        Dim objDesign As New NORMEVEX.Design.clsDesign
        objDesign.SetFormDesign(Me)
        ' Populated is set False on load and is not changed again in this form.
        Me.Populated = False
        Initalize()
    End Sub

#Region "Initalise"     ' =========================================================================================

    Private Function Initalize() As Object
        ' =====================================================================================================
        '   Description :   Initializes the form
        ' -----------------------------------------------------------------------------------------------------
        '   Modification history:
        '
        '   Date      Reason
        '   15/11/13  Code Review Standards
        '   02/04/14  Customise style comment.
        ' =====================================================================================================
        Dim blnReturn = True

        Try

            DisplayFormIcon(Me)

            'Start Background Workers
            BackgroundWorkerSetup()
            StartBackgroundWorkers()

        Catch ex As Exception

        End Try

        Return blnReturn

    End Function


    ''' <summary>
    ''' This sets up the background workers and their event handlers when called in form load.
    ''' </summary>
    ''' <remarks></remarks>
    Private Function BackgroundWorkerSetup() As Object
        '  Get the background workers ready to go to work

        'New Records Background Worker
        bwNewRecords.WorkerReportsProgress = True
        bwNewRecords.WorkerSupportsCancellation = True
        ' Handlers are attached once per form instance from Load. Calling this again would attach
        ' them a second time and every event would run twice, which is why Resync calls only
        ' StartBackgroundWorkers.
        AddHandler bwNewRecords.DoWork, AddressOf bw_Work_NewRecords
        AddHandler bwNewRecords.ProgressChanged, AddressOf bw_Progress_NewRecords
        AddHandler bwNewRecords.RunWorkerCompleted, AddressOf bw_Completed_NewRecords

        'Updates Background Worker
        bwUpdates.WorkerReportsProgress = True
        bwUpdates.WorkerSupportsCancellation = True
        AddHandler bwUpdates.DoWork, AddressOf bw_Work_Updates
        AddHandler bwUpdates.ProgressChanged, AddressOf bw_Progress_Updates
        AddHandler bwUpdates.RunWorkerCompleted, AddressOf bw_Completed_Updates

        'Sync Background Worker
        bwLocalChanges.WorkerReportsProgress = True
        bwLocalChanges.WorkerSupportsCancellation = True
        AddHandler bwLocalChanges.DoWork, AddressOf bw_Work_LocalChanges
        AddHandler bwLocalChanges.ProgressChanged, AddressOf bw_Progress_LocalChanges
        AddHandler bwLocalChanges.RunWorkerCompleted, AddressOf bw_Completed_LocalChanges

        Return True
    End Function

    ''' <summary>
    ''' Only the first worker is started here. Each RunWorkerCompleted handler starts the next one,
    ''' so the steps always run in the order new records, updates, local changes.
    ''' </summary>
    Private Sub StartBackgroundWorkers()
        bwNewRecords.RunWorkerAsync()
    End Sub

#End Region

#Region "Other Functions"

    Private Sub ResetAllControlsForSync()
        ' =========================================================================================
        '   Description: clear all controls so fresh sync can occur
        ' -----------------------------------------------------------------------------------------
        '   Called From:  btnResync_Click
        ' -----------------------------------------------------------------------------------------
        '   Modification history:
        '
        '   Date      Reason
        '   04/05/15  Initial Version 
        ' =========================================================================================

        'Set form variables back to fresh state
        _dtNewRecords = New dstxTempNewRecordsSummary.vwTempNewRecordsSummaryDataTable
        ' The tables are replaced with new instances, while the message lists are cleared in
        ' place.
        _dtUpdates = New dstTempUpdate.tblTempUpdateDataTable
        _lsBLLMessageLocalChanges.Clear()
        _lsBLLMessageNewRecords.Clear()
        _lsBLLMessageUpdates.Clear()
        _strNewRecordsResult = ""
        _strUpdatesResult = ""
        _strLocalChangesResult = ""
        _blnTempUpdatesSuccess = False
        _blnLocalChangesSuccess = False

        'Set All the form controls blank
        lblLocalChanges.Text = ""
        lblLocalChangesResult.Text = ""
        lblNewRecordsResult.Text = ""
        lblUpdatesResult.Text = ""
        hlLocalChanges.Text = ""
        hlLocalChangesError.Text = ""
        hlNewRecords.Text = ""
        hlNewRecordsError.Text = ""
        hlUpdates.Text = ""
        hlUpdatesError.Text = ""
        imgLocalChanges.Visible = True
        imgLocalChangesSuccess.Visible = False
        imgNewRecords.Visible = True
        imgNewRecordSuccess.Visible = False
        imgUpdates.Visible = True
        imgUpdatesSuccess.Visible = False
        ' Keeps Resync disabled until a chain finishes, because RunWorkerAsync on a busy worker
        ' raises InvalidOperationException.
        btnResync.Enabled = False


    End Sub

#End Region

#Region "Event Handling"

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' =====================================================================================================
        '   Description :   Will Close form and dispose object 
        ' -----------------------------------------------------------------------------------------------------
        '   Modification history:
        '
        '   Date      Reason
        '   15/11/13  Code Review Standards
        ' =====================================================================================================

        Try
            ' If still running background worker then this will cancel it, otherwise it will close and dispose reference

            ' New Records
            If bwNewRecords.IsBusy Then
                ' CancelAsync only sets CancellationPending. A DoWork handler has to read that
                ' flag to stop early.
                bwNewRecords.CancelAsync()
                bwNewRecords.Dispose()
            End If

            ' Updates
            If bwUpdates.IsBusy Then
                bwUpdates.CancelAsync()
                bwUpdates.Dispose()
            End If

            ' Sync
            If bwLocalChanges.IsBusy Then
                bwLocalChanges.CancelAsync()
                bwLocalChanges.Dispose()
            End If

            Me.Close()
            Me.Dispose()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub bw_Work_NewRecords(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        ' =====================================================================================================
        '   Description :   Retrieves new records from the portal
        ' -----------------------------------------------------------------------------------------------------
        '   Parameters:   sender, e
        ' -----------------------------------------------------------------------------------------------------
        '   Modification history:
        '
        '   Date      Reason
        '   19/07/13  Code Review Standards
        '   14/03/13  Updated for new background worker design for Talmevik Portal
        ' =====================================================================================================
        'Objects
        Dim objBackgroundWorkerSender As System.ComponentModel.BackgroundWorker

        'Set Sender as background worker for reporting of progress and error handling
        ' ----------------------------------------------------------------------------------------------------
        objBackgroundWorkerSender = sender

        Try

            Dim objRetrieveNewRecords As New clsDownloadNewRecords
            objRetrieveNewRecords.RetrieveNewRecordsFromPortal(gobjGlobalData.CurrentUser.PKUser, _lsBLLMessageNewRecords)

            If IsErrorOrWarning(_lsBLLMessageNewRecords) Then
                _strNewRecordsResult = GetErrorMessage(_lsBLLMessageNewRecords)
                ' Setting e.Cancel in DoWork makes RunWorkerCompletedEventArgs.Cancelled True. The
                ' completed handler reads that as "came back with errors or warnings", not as a
                ' user cancel.
                e.Cancel = True
            Else
                Dim objTemp As New BRASAVEL.clsTempNewRecord
                ' The pending rows are read only when the download returned no error or warning.
                ' After a failure the table stays empty and the completed handler takes the
                ' Cancelled branch.
                objTemp.GetTempNewRecordSummaryRowsByEnumProcessState(SyncProcessState.None, _dtNewRecords)
            End If

            ' ProgressChanged is raised on the UI thread and needs WorkerReportsProgress set to
            ' True in BackgroundWorkerSetup. This line is reached on both the error and the
            ' success path, so the spinner is swapped for the tick either way.
            bwNewRecords.ReportProgress(100)

        Catch ex As Exception
            e.Cancel = True
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    Private Sub bw_Progress_NewRecords(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs)
        '=====================================================================================================
        '   Description :   Updates background worker process message
        ' -----------------------------------------------------------------------------------------------------
        '   Parameters:   sender, e
        ' -----------------------------------------------------------------------------------------------------
        '   Modification history:
        '
        '   Date      Reason
        '   19/07/13  Code Review Standards
        '   14/03/13  Updated for new background worker design for Talmevik Portal
        ' =====================================================================================================
        'Function  variables
        Dim blnUpload As String = False

        Try
            ' ReportProgress(100) passes no UserState, and Convert.ToBoolean of Nothing returns
            ' False.
            blnUpload = Convert.ToBoolean(e.UserState)

            'Update progress
            ' ----------------------------------------------------------------------------------------------------
            If e.ProgressPercentage = 100 Then

                'Form statuses
                imgNewRecords.Visible = False
                imgNewRecordSuccess.Visible = True

            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    Private Sub bw_Completed_NewRecords(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        '=====================================================================================================
        '   Description :   Sets the labels text based on BackgroundWorker results when complete
        '                   Initiates the next background worker
        ' -----------------------------------------------------------------------------------------------------
        '   Parameters:   sender, e
        ' -----------------------------------------------------------------------------------------------------
        '   Modification history:
        '
        '   Date      Reason
        '   19/07/13  Code Review Standards
        '   14/03/13  Updated for new background worker design for Talmevik Portal
        '   11/06/14  Added result message if nothing to process
        ' =====================================================================================================
        Try
            ' Row count is tested before Cancelled, so rows that were loaded are always offered
            ' for processing.
            If _dtNewRecords.Rows.Count > 0 Then
                lblNewRecordsResult.Text = _dtNewRecords.Rows.Count.ToString & " new records downloaded from portal. "
                hlNewRecords.Text = "Process now"

                'However if we cancelled it we know that it has come back with errors.
            ElseIf e.Cancelled Then
                ' _strNewRecordsResult holds the summary built by GetErrorMessage in
                ' bw_Work_NewRecords, for example "3 errors encountered during processing.".
                lblNewRecordsResult.Text = _strNewRecordsResult
                hlNewRecordsError.Text = "View errors"
            Else
                lblNewRecordsResult.Text = "No new records to process."
            End If

            'Once the complete, call next worker 'Updates:
            If Not Me.IsDisposed Then bwUpdates.RunWorkerAsync()

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    Private Sub bw_Work_Updates(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        '=====================================================================================================
        '   Description :   Calls the logic required for this background worker process
        ' -----------------------------------------------------------------------------------------------------
        '   Parameters:  sender, e
        ' -----------------------------------------------------------------------------------------------------
        '   Modification history:
        '
        '   Date      Reason
        '   12/12/14  Initial Version
        ' =====================================================================================================
        'Objects
        Dim objBackgroundWorkerSender As System.ComponentModel.BackgroundWorker

        'Set Sender as background worker for reporting of progress and error handling
        ' ----------------------------------------------------------------------------------------------------
        objBackgroundWorkerSender = sender

        Try

            Dim objUpdates As New clsTempUpdate
            objUpdates.ReturnTempUpdatesFromPortal(gobjGlobalData.CurrentUser.PKUser, _lsBLLMessageUpdates)

            If IsErrorOrWarning(_lsBLLMessageUpdates) Then
                _strUpdatesResult = GetErrorMessage(_lsBLLMessageUpdates)
                e.Cancel = True
            Else
                Dim objTemp As New BRASAVEL.clsTempUpdate
                objTemp.GetTempUpdateRowsByenmProcessState(SyncProcessState.None, _dtUpdates)
            End If

            ' As with new records, progress 100 is reported whether or not the download returned
            ' errors. It only swaps the spinner for the tick.
            bwUpdates.ReportProgress(100)

        Catch ex As Exception
            e.Cancel = True
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    Private Sub bw_Progress_Updates(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs)
        '=====================================================================================================
        '   Description :   Updates background worker process message
        ' -----------------------------------------------------------------------------------------------------
        '   Parameters:   sender, e
        ' -----------------------------------------------------------------------------------------------------
        '   Modification history:
        '
        '   Date      Reason
        '   12/12/14  Initial Version
        ' =====================================================================================================
        'Function  variables
        Dim blnUpload As String = False

        Try
            blnUpload = Convert.ToBoolean(e.UserState)

            'Update progress
            ' ----------------------------------------------------------------------------------------------------
            If e.ProgressPercentage = 100 Then

                'Form statuses
                imgUpdates.Visible = False
                imgUpdatesSuccess.Visible = True

            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    Private Sub bw_Completed_Updates(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        '=====================================================================================================
        '   Description :   Sets the labels text based on BackgroundWorker results when complete
        '                   Initiates the next background worker
        ' -----------------------------------------------------------------------------------------------------
        '   Parameters:   sender, e
        ' -----------------------------------------------------------------------------------------------------
        '   Modification history:
        '
        '   Date      Reason
        '   13/12/14  Initial Version
        '   12/01/15  QA mention that need to wait until updates are finished before you can process
        '   04/05/15  Update link to resync and only enable if cant process new records until updates
        '             are completed
        '   08/01/19  Do not process if temp update has been rejected 
        ' =====================================================================================================
        Dim objTempUpdate As BRASAVEL.clsTempUpdate

        Try
            If _dtUpdates.Rows.Count > 0 Then
                lblUpdatesResult.Text = _dtUpdates.Rows.Count.ToString & " updates downloaded from portal. "
                hlUpdates.Text = "Process now"
                ' A non-empty download counts as success. The rows still have to be processed
                ' before local changes can be uploaded.
                _blnTempUpdatesSuccess = True

                'However if we cancelled it we know that it has come back with errors.
            ElseIf e.Cancelled Then
                lblUpdatesResult.Text = _strUpdatesResult
                hlUpdatesError.Text = "View errors"
            Else
                lblUpdatesResult.Text = "No updates to process."
                _blnTempUpdatesSuccess = True
            End If

            'Now we need to check the status of the updates and if they have all been completed.
            objTempUpdate = New BRASAVEL.clsTempUpdate
            ' Re-reads the pending update rows from the local temp store. It is these rows, not
            ' the count shown above, that decide whether the upload may start.
            objTempUpdate.GetTempUpdateRowsByenmProcessState(SyncProcessState.None, _dtUpdates)

            ' Local changes are uploaded only when this update step counts as a success and no
            ' update rows are still pending after the re-read. Otherwise the local-change row is
            ' closed off with a tick and an explanation, and Resync is enabled so the user can run
            ' it again once the updates are processed.
            If _blnTempUpdatesSuccess = True And _dtUpdates.Rows.Count = 0 Then
                ' Once the complete, call next worker.
                '  Local Changes, but only if there are no pending updates to process
                If Not Me.IsDisposed Then bwLocalChanges.RunWorkerAsync()
            Else
                ' Otherwise enable the button for the user to resync to the portal once they have completed updates.
                'Form statuses
                imgLocalChanges.Visible = False
                imgLocalChangesSuccess.Visible = True
                ' The tick on this row marks the step as finished for this run. This text explains
                ' that nothing was uploaded.
                lblLocalChangesResult.Text = "Cannot process local changes until updates from portal have been processed. "
                btnResync.Enabled = True
            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    Private Sub bw_Work_LocalChanges(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        '=====================================================================================================
        '   Description :   Calls the logic required for this background worker process
        ' -----------------------------------------------------------------------------------------------------
        '   Parameters:  sender, e
        ' -----------------------------------------------------------------------------------------------------
        '   Modification history:
        '
        '   Date      Reason
        '   19/07/13  Code Review Standards
        '   18/03/13  Updated for Background Worker for Talmevik Portal
        ' =====================================================================================================
        'Objects
        Dim objBackgroundWorkerSender As System.ComponentModel.BackgroundWorker

        'Set Sender as background worker for reporting of progress and error handling
        ' ----------------------------------------------------------------------------------------------------
        objBackgroundWorkerSender = sender

        Try

            'Perform logic
            ' ----------------------------------------------------------------------------------------------------
            Dim objSync As New clsSync
            objSync.UploadAllRecordsRequiringSynchronisation(False, gobjGlobalData.CurrentUser.PKUser, _lsBLLMessageLocalChanges)

            If IsErrorOrWarning(_lsBLLMessageLocalChanges) Then
                _strLocalChangesResult = GetErrorMessage(_lsBLLMessageLocalChanges)
                e.Cancel = True
            Else
                ' Only error and warning messages block success. Information messages still count
                ' as success and are offered through "View results".
                _blnLocalChangesSuccess = True
            End If

            ' Reached on both the error and the success path, so the tick replaces the spinner
            ' either way. The outcome is shown by the completed handler.
            bwLocalChanges.ReportProgress(100)

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    Private Sub bw_Progress_LocalChanges(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs)
        '=====================================================================================================
        '   Description :   Updates background worker process message
        ' -----------------------------------------------------------------------------------------------------
        '   Parameters:   sender, e
        ' -----------------------------------------------------------------------------------------------------
        '   Modification history:
        '
        '   Date      Reason
        '   19/07/13  Code Review Standards
        '   18/03/14  Updated for Background Worker for Talmevik Portal
        ' =====================================================================================================
        'Function  variables
        Dim blnUpload As String = False

        Try
            blnUpload = Convert.ToBoolean(e.UserState)

            'Update progress
            ' ----------------------------------------------------------------------------------------------------
            If e.ProgressPercentage = 100 Then

                'Form statuses
                imgLocalChanges.Visible = False
                imgLocalChangesSuccess.Visible = True

            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    Private Sub bw_Completed_LocalChanges(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        '=====================================================================================================
        '   Description :   Sets the labels text based on BackgroundWorker results when complete
        ' -----------------------------------------------------------------------------------------------------
        '   Parameters:   sender, e
        ' -----------------------------------------------------------------------------------------------------
        '   Modification history:
        '
        '   Date      Reason
        '   19/07/13  Code Review Standards
        '   18/03/14  Updated for Background Worker for Talmevik Portal
        '   28/05/14  BW results display is screwed up because it looks at whether a cancelled instead
        '             of whether errors
        '   04/05/15  Update link to resync and only enable if cant process new records until updates
        '             are completed
        ' =====================================================================================================
        Try
            'View if successful
            If _blnLocalChangesSuccess Then
                lblLocalChangesResult.Text = "All local changes processed."
                ' The link is shown only when the upload returned messages. With an empty list the
                ' result label stands alone.
                If _lsBLLMessageLocalChanges.Count > 0 Then hlLocalChanges.Text = "View results"

                'However if we cancelled it we know that it has come back with errors.
            ElseIf e.Cancelled Then
                lblLocalChangesResult.Text = _strLocalChangesResult
                hlLocalChangesError.Text = "View errors"
            Else
                lblLocalChangesResult.Text = "No new records to process."
            End If

            ' Allow sync to be rerun
            btnResync.Enabled = True

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    Private Sub btnViewErrors_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        '=====================================================================================================
        '   Description :   View Errors
        ' -----------------------------------------------------------------------------------------------------
        '   Parameters:   sender, e
        ' -----------------------------------------------------------------------------------------------------
        '   Modification history:
        '
        '   Date        Reason
        '   16/08/13    Initial Version
        ' =====================================================================================================
        Try
            Dim frm As New NORMEVEX.frmDisplayErrors("Submission Errors", True, True, GalneRen.Payroll.Enums.VariantType.TALMEVIK, mlsBLLMessage)
            frm.Show()
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    Private Sub hlNewRecords_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles hlNewRecords.LinkClicked
        '=====================================================================================================
        '   Description :   Display Form
        ' -----------------------------------------------------------------------------------------------------
        '   Parameters:   sender, e
        ' -----------------------------------------------------------------------------------------------------
        '   Modification history:
        '
        '   Date        Reason
        '   16/08/13    Initial Version
        '   03/07/19    Use copy of temp earlier not reference of Temp table , when cleared 
        '               Temp table was not be filled with records from Temp Table
        '   06/04/20    HR-43 - Additional auto processing logic, try and process after download is
        '               complete.
        ' =====================================================================================================
        Dim objFormPortalProcessTempData As New frmPortalDownloadNewRecords
        Dim _dtTempNewRecordsSummary As New dstxTempNewRecordsSummary.vwTempNewRecordsSummaryDataTable
        Dim objTempNewRecordSummary As BRASAVEL.clsTempNewRecord

        ' 03/07/19
        _dtTempNewRecordsSummary = DirectCast(_dtNewRecords.Copy, dstxTempNewRecordsSummary.vwTempNewRecordsSummaryDataTable)

        objFormPortalProcessTempData._dtTempNewRecordSummary = New dstxTempNewRecordsSummary.vwTempNewRecordsSummaryDataTable
        objFormPortalProcessTempData._dtTempNewRecordSummary = _dtTempNewRecordsSummary
        objFormPortalProcessTempData.ShowDialog()

        '06/04/2020 - Get rows again, so we can view the updated number or determine whether to process
        objTempNewRecordSummary = New BRASAVEL.clsTempNewRecord
        ' Clearing before the refill keeps the count below to the rows that are still pending.
        _dtNewRecords.Clear()
        objTempNewRecordSummary.GetTempNewRecordSummaryRowsByEnumProcessState(SyncProcessState.None, _dtNewRecords)

        'If we have processed all records then update the label to reflect completion 
        If _dtNewRecords.Count = 0 Then
            ' Only changes the label when it came from the download-count branch. For example "12
            ' new records downloaded from portal. " becomes "12 new records downloaded and
            ' processed successfully. ". Any other text is left as it is.
            lblNewRecordsResult.Text = lblNewRecordsResult.Text.Replace("downloaded from portal", "downloaded and processed successfully")
            hlNewRecords.Text = ""
        End If

    End Sub

    Private Function IsErrorOrWarning(ByVal lsMessages As List(Of BRASAVEL.clsBLLMessage)) As Boolean
        '=====================================================================================================
        '   Description :   Check to see if there are any error or warnings. If there are return true.
        ' -----------------------------------------------------------------------------------------------------
        '   Parameters:   lsMessages
        ' -----------------------------------------------------------------------------------------------------
        '   Returns: True - error or warning
        ' -----------------------------------------------------------------------------------------------------
        '   Modification history:
        '
        '   Date        Reason
        '   18/12/14    Initial Version
        ' =====================================================================================================

        Dim intErrors As Integer
        Dim intWarnings As Integer
        ' Warnings count as failure as much as errors do. Information and Urgent (untyped) messages do not,
        ' and an empty list returns False.
        intErrors = (From objErrors In lsMessages
                        Where objErrors.MessageType = BRASAVEL.clsEnum.enmMessageType.Error).Count
        ' Returns the number of objects that are located in blMessage where the field is the same type
        intWarnings = (From objWarnings In lsMessages
                        Where objWarnings.MessageType = BRASAVEL.clsEnum.enmMessageType.Warning).Count

        If intErrors > 0 Then
            Return True
        End If

        If intWarnings > 0 Then
            Return True
        End If

        Return False
    End Function

    Private Function GetErrorMessage(ByVal lsMessages As List(Of BRASAVEL.clsBLLMessage)) As String
        '=====================================================================================================
        '   Description :   Gets the error messages
        ' -----------------------------------------------------------------------------------------------------
        '   Parameters:   lsMessages
        ' -----------------------------------------------------------------------------------------------------
        '   Modification history:
        '
        '   Date        Reason
        '   18/12/14    Initial Version
        ' =====================================================================================================
        'Objects
        Dim objBLLMessage As BRASAVEL.clsBLLMessage

        'Function variables
        Dim intErrors As Integer
        Dim intWarnings As Integer
        Dim intInformation As Integer
        Dim intError As Integer
        intErrors = (From objErrors In lsMessages
                      Where objErrors.MessageType = BRASAVEL.clsEnum.enmMessageType.Error).Count
        ' Returns the number of objects that are located in blMessage where the field is the same type
        intWarnings = (From objWarnings In lsMessages
                        Where objWarnings.MessageType = BRASAVEL.clsEnum.enmMessageType.Warning).Count
        intInformation = (From objInfo In lsMessages
                         Where objInfo.MessageType = BRASAVEL.clsEnum.enmMessageType.Information).Count
        intError = (From objNone In lsMessages
                         Where objNone.MessageType = BRASAVEL.clsEnum.enmMessageType.Urgent).Count

        ' Only the first non-zero count is reported, checked in the order errors, Urgent,
        ' warnings, information. For example 2 errors and 3 warnings give "2 errors encountered
        ' during processing." An empty list gives "0 messages returned."
        If intErrors > 0 Then
            Return intErrors.ToString & " errors encountered during processing."
        End If

        If intError > 0 Then
            Return intError.ToString & " warnings encountered during processing."
        End If

        If intWarnings > 0 Then
            Return intWarnings.ToString & " warnings encountered during processing."
        End If

        If intInformation > 0 Then
            Return intInformation.ToString & " messages returned."
        End If

        Return intInformation.ToString & " messages returned."
    End Function

    Private Sub hlNewRecordsError_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles hlNewRecordsError.LinkClicked
        '=====================================================================================================
        '   Description :   Display form
        ' -----------------------------------------------------------------------------------------------------
        '   Parameters:   sender, e
        ' -----------------------------------------------------------------------------------------------------
        '   Modification history:
        '
        '   Date        Reason
        '   06/04/20    HR-43 - Added new subroutine for adding information messages.
        ' =====================================================================================================
        DisplayErrorsForm("Synchronisation Errors", _lsBLLMessageNewRecords)
    End Sub

    Private Sub hlUpdatesError_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles hlUpdatesError.LinkClicked
        '=====================================================================================================
        '   Description :   Display form
        ' -----------------------------------------------------------------------------------------------------
        '   Parameters:   sender, e
        ' =====================================================================================================
        DisplayErrorsForm("Synchronisation Errors", _lsBLLMessageUpdates)
    End Sub

    Private Sub DisplayErrorsForm(strTitle As String, lsMessages As List(Of BRASAVEL.clsBLLMessage))

        Try
            ' Show is modeless, so several message windows can stay open beside this form.
            Dim frm As New NORMEVEX.frmDisplayErrors(strTitle, True, True, GalneRen.Payroll.Enums.VariantType.TALMEVIK, lsMessages)
            frm.Show()
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    Private Sub hlLocalChanges_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles hlLocalChanges.LinkClicked
        '=====================================================================================================
        '   Description :   Update Portal Update Screen when link is clicked
        ' -----------------------------------------------------------------------------------------------------
        '   Parameters:   sender, e
        ' =====================================================================================================
        If _blnLocalChangesSuccess Then
            DisplayErrorsForm("Synchronisation Results", _lsBLLMessageLocalChanges)
        Else
            'Form statuses
            imgLocalChanges.Visible = True
            imgLocalChangesSuccess.Visible = False
            ' RunWorkerAsync raises InvalidOperationException while the worker is busy. A
            ' LinkLabel with empty text cannot be clicked, so this runs only after hlLocalChanges
            ' has been given text.
            bwLocalChanges.RunWorkerAsync()
        End If

    End Sub

    Private Sub hlLocalChangesError_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles hlLocalChangesError.LinkClicked
        '=====================================================================================================
        '   Description :   Display form
        ' -----------------------------------------------------------------------------------------------------
        '   Parameters:   sender, e
        ' -----------------------------------------------------------------------------------------------------
        '   Modification history:
        '
        '   Date        Reason
        '   13/12/14    Initial Version
        ' =====================================================================================================
        DisplayErrorsForm("Synchronisation Errors", _lsBLLMessageLocalChanges)
    End Sub

    Private Sub hlUpdates_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles hlUpdates.LinkClicked
        '=====================================================================================================
        '   Description :   Update Portal Update Screen when link is clicked
        ' -----------------------------------------------------------------------------------------------------
        '   Parameters:   sender, e
        ' -----------------------------------------------------------------------------------------------------
        '   Modification history:
        '
        '   Date        Reason
        '   13/12/14    Initial Version
        '   04/05/15    Update link to resync and only enable if cant process new records until updates
        '               are completed
        '   06/04/20    HR-43 - Additional auto processing logic, try and process after download is
        '               complete.
        ' =====================================================================================================
        Dim objFormPortalProcessUpdates As frmProcessUpdatesFromPortal
        Dim objTempUpdate As BRASAVEL.clsTempUpdate

        objFormPortalProcessUpdates = New frmProcessUpdatesFromPortal

        objFormPortalProcessUpdates._dtTempUpdate = New dstTempUpdate.tblTempUpdateDataTable
        ' The dialog is given the same table instance as _dtUpdates, not a copy. ShowDialog is
        ' modal, so the dialog has closed before the Clear below empties that table.
        objFormPortalProcessUpdates._dtTempUpdate = _dtUpdates
        objFormPortalProcessUpdates.ShowDialog()

        '06/04/2020 - Get rows again, so we can view the updated number or determine whether to process
        objTempUpdate = New BRASAVEL.clsTempUpdate
        _dtUpdates.Clear()
        objTempUpdate.GetTempUpdateRowsByenmProcessState(SyncProcessState.None, _dtUpdates)

        'If we have processed all records then update the label to reflect completion 
        If _dtUpdates.Rows.Count = 0 Then
            ' For example "5 updates downloaded from portal. " becomes "5 updates downloaded and
            ' processed successfully. ".
            lblUpdatesResult.Text = lblUpdatesResult.Text.Replace("downloaded from portal", "downloaded and processed successfully")
            hlUpdates.Text = ""
            ' With no update rows pending, the rule that held back the upload in
            ' bw_Completed_Updates is now met, so the upload starts from here instead.
            _blnTempUpdatesSuccess = True

            imgLocalChanges.Visible = True
            imgLocalChangesSuccess.Visible = False
            ' RunWorkerAsync raises InvalidOperationException if the worker is still busy. The
            ' upload must not already be running when all updates are processed.
            bwLocalChanges.RunWorkerAsync()
        End If

    End Sub

#End Region

    Private Sub btnResync_Click(sender As Object, e As EventArgs) Handles btnResync.Click
        ' =====================================================================================================
        '   Description :   Resync records
        ' -----------------------------------------------------------------------------------------------------
        '   Parameters:   sender, e
        ' -----------------------------------------------------------------------------------------------------
        '   Modification history:
        '
        '   Date        Reason
        '   04/05/15    Initial Version
        ' =====================================================================================================

        ' Reset all screen fields 
        ResetAllControlsForSync()

        ' Start background workers
        StartBackgroundWorkers()
    End Sub

End Class
