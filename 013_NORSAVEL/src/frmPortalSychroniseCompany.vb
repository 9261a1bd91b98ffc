' Synchronises the current company with the portal in three stages on one form: download new
' records, download pending updates, then upload local changes. Each stage is a BackgroundWorker.
' Its DoWork fills form-level data tables and message lists, and its RunWorkerCompleted handler
' runs on the UI thread, writes the result labels and starts the next stage, so the stages run
' strictly one after another. A stage reports failure by setting e.Cancel, which its completion
' handler reads as Cancelled. Uploading starts only once no pending updates remain, and Resync
' clears all state and restarts the chain.
Imports System.ComponentModel
Imports BRASAVEL
Imports DORVAVO.Datasets.Extended
Imports DORVAVO.Datasets.Standard

Public Class frmPortalSychroniseCompany
    'declare DAL and BLL objects
    Private _dtNewRecords As New dstxTempNewRecordsSummary.vwTempNewRecordsSummaryDataTable
    ''' <summary>
    ''' Filled by the updates worker, filled again by its completion handler, and shared by
    ''' reference with the updates dialog opened from hlUpdates.
    ''' </summary>
    Private _dtUpdates As New dstTempUpdate.tblTempUpdateDataTable
    Private _strNewRecordsResult As String = ""
    Private _strUpdatesResult As String = ""
    Private _strLocalChangesResult As String = ""
    ''' <summary>
    ''' Each stage collects its messages in its own list, which the matching "View errors" link
    ''' displays. Only ResetAllControlsForSync empties these lists.
    ''' </summary>
    Private _lsBLLMessageNewRecords As New List(Of BRASAVEL.clsBLLMessage)
    Private _lsBLLMessageUpdates As New List(Of BRASAVEL.clsBLLMessage)
    Private _lsBLLMessageLocalChanges As New List(Of BRASAVEL.clsBLLMessage)
    ''' <summary>
    ''' Set only when the update stage ends without errors or warnings. Together with an empty
    ''' pending-updates table, it decides whether the upload stage may start.
    ''' </summary>
    Private _blnTempUpdatesSuccess As Boolean = False
    Private _blnLocalChangesSuccess As Boolean = False
    Private mobjNotificationPanel As NORMEVEX.clsNotificationPanel

    ' manage form  populated
    Private mblnPopulated As Boolean
    Public Property Populated() As Boolean
        Get
            Return mblnPopulated
        End Get
        Set(ByVal Value As Boolean)
            mblnPopulated = Value

        End Set
    End Property
   
    Private Sub frmPortalSychroniseCompany_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim objDesign As New NORMEVEX.Design.clsDesign()
        ' Applies the shared form styling before any text is set, so the header set in Initalize
        ' is not overwritten.
        objDesign.SetFormDesign(Me)
        Me.Populated = False
        Me.Initalize()

    End Sub
    ''' <summary>
    ''' Sets up the header, wires the workers and starts the chain. blnSuccess is never changed and
    ''' exceptions are swallowed, so it returns True in every case.
    ''' </summary>
    Private Function Initalize() As Object

        Dim blnSuccess As Boolean = True
        Try
            DisplayFormIcon(Me)
            Me.lblHeaderTitle.Text = "Synchronising " & gobjGlobalData.CurrentCompany.CompanyName
            ' Handlers must be attached before the first RunWorkerAsync, or that stage's DoWork
            ' would have nothing to run.
            Me.BackgroundWorkerSetup()
            Me.StartBackgroundWorkers()
        Catch ex As Exception

        End Try
        Return blnSuccess
    End Function

#Region "BackgroundWorker Code"

    Private bwNewRecords As New BackgroundWorker
    Private bwUpdates As New BackgroundWorker
    Private bwLocalChanges As New BackgroundWorker

    Private mstrCurrentProcess As String = ""
    Private mlsBLLMessage As New List(Of clsBLLMessage)
    Private mstrSchemeRef As String = ""
    Private mblnFailed As Boolean = False
    Private mintCompleteCount As Integer

    Private Function BackgroundWorkerSetup() As Object
        'background workers

        'New Record background worker
        bwNewRecords.WorkerReportsProgress = True
        ' CancelAsync in btnClose_Click throws InvalidOperationException unless this is True; the
        ' same holds for the other two workers.
        bwNewRecords.WorkerSupportsCancellation = True

        ' Without WorkerReportsProgress = True, the ReportProgress(100) call in DoWork would throw
        ' InvalidOperationException.
        AddHandler bwNewRecords.DoWork, AddressOf bw_Work_NewRecords
        AddHandler bwNewRecords.ProgressChanged, AddressOf bw_Progress_NewRecords
        AddHandler bwNewRecords.RunWorkerCompleted, AddressOf bw_Completed_NewRecords

        'Updates background Worker
        bwUpdates.WorkerReportsProgress = True
        bwUpdates.WorkerSupportsCancellation = True

        AddHandler bwUpdates.DoWork, AddressOf bw_Work_Updates
        AddHandler bwUpdates.ProgressChanged, AddressOf bw_Progress_Updates
        AddHandler bwUpdates.RunWorkerCompleted, AddressOf bw_Completed_Updates

        'Local Changes background worker
        bwLocalChanges.WorkerReportsProgress = True
        bwLocalChanges.WorkerSupportsCancellation = True

        AddHandler bwLocalChanges.DoWork, AddressOf bw_Work_LocalChanges
        AddHandler bwLocalChanges.ProgressChanged, AddressOf bw_Progress_LocalChanges
        AddHandler bwLocalChanges.RunWorkerCompleted, AddressOf bw_Completed_LocalChanges

        Return True
    End Function

    ''' <summary>
    ''' Only the first stage is started here. bw_Completed_NewRecords starts updates, and the
    ''' updates completion handler decides whether local changes start.
    ''' </summary>
    Private Sub StartBackgroundWorkers()

        bwNewRecords.RunWorkerAsync()

    End Sub

    Private Sub ResetAllControlsForSync()
        ' Fresh table instances are created instead of calling Clear. hlUpdates hands the dialog
        ' _dtUpdates itself, so after a resync that dialog's table stays separate from the new
        ' one.
        _dtNewRecords = New dstxTempNewRecordsSummary.vwTempNewRecordsSummaryDataTable
        _dtUpdates = New dstTempUpdate.tblTempUpdateDataTable
        _lsBLLMessageLocalChanges.Clear()
        _lsBLLMessageNewRecords.Clear()
        _lsBLLMessageUpdates.Clear()
        _strNewRecordsResult = ""
        _strUpdatesResult = ""
        _strLocalChangesResult = ""
        _blnTempUpdatesSuccess = False
        _blnLocalChangesSuccess = False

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

        btnResync.Enabled = False

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Try
            ' CancelAsync only sets CancellationPending, and none of the DoWork handlers here read
            ' it, so a running call carries on. The completion handlers check IsDisposed before
            ' starting the next stage.
            If bwNewRecords.IsBusy Then
                bwNewRecords.CancelAsync()
                bwNewRecords.Dispose()
            End If

            If bwUpdates.IsBusy Then
                bwUpdates.CancelAsync()
                bwUpdates.Dispose()
            End If

            If bwLocalChanges.IsBusy Then
                bwLocalChanges.CancelAsync()
                bwLocalChanges.Dispose()
            End If

            Me.Close()
            Me.Dispose()
        Catch ex As Exception

        End Try

    End Sub

#Region "NewRecordsBackgroundWorker"
    ''' <summary>
    ''' Downloads the company's new records from the portal into local tables. If that raised no
    ''' error or warning, it then loads their summary rows into _dtNewRecords.
    ''' </summary>
    Private Sub bw_Work_NewRecords(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Dim worker As BackgroundWorker = CType(sender, BackgroundWorker)
        ' Do your work here
        Try

            ' retrieve new records from portal server And copy into local database tables

            Dim objNewRecords As New CyteFen.Complex.clsDownloadNewRecords
            With gobjGlobalData
                objNewRecords.RetrieveNewRecordsFromPortalByCompany(CInt(.CurrentCompany.WPKCompany), CInt(.CurrentUser.PKUser), _lsBLLMessageNewRecords)
            End With

            If IsErrorOrWarning(_lsBLLMessageNewRecords) Then
                _strNewRecordsResult = GetErrorMessage(_lsBLLMessageNewRecords)
                ' Setting e.Cancel is how this form signals failure. RunWorkerCompleted then sees
                ' e.Cancelled = True and shows _strNewRecordsResult.
                e.Cancel = True
            Else
                Dim objSync As New BRASAVEL.clsTempNewRecord
                ' The summary is loaded only on success, so on the error path _dtNewRecords stays
                ' empty and the completion handler reaches its Cancelled branch.
                objSync.GetTempNewRecordSummaryRowsByEnumProcessStateAndWPKCompany(0, CInt(gobjGlobalData.CurrentCompany.WPKCompany), _dtNewRecords)
            End If

            ' report process completed
            bwNewRecords.ReportProgress(100)

        Catch ex As Exception
            e.Cancel = True
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    Private Sub bw_Progress_NewRecords(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs)

        ' ReportProgress(100) passes no state, so UserState is Nothing and Convert.ToBoolean gives
        ' False. Only ProgressPercentage drives the icon swap.
        Dim blnSuccess As String = False

        Try

            blnSuccess = Convert.ToBoolean(e.UserState)
            ' Reached after both the success and the error branch of DoWork, so the success icon
            ' appears whenever DoWork did not throw. The result label tells the two apart.
            If e.ProgressPercentage = 100 Then
                Me.imgNewRecords.Visible = False
                Me.imgNewRecordSuccess.Visible = True
            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    Private Sub bw_Completed_NewRecords(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        ' check if cancelled

        Try

            ' Row count is checked before Cancelled. For example, 4 summary rows give "4 new
            ' records downloaded from portal. " plus a "Process now" link.
            If _dtNewRecords.Rows.Count > 0 Then
                lblNewRecordsResult.Text = _dtNewRecords.Rows.Count.ToString + " new records downloaded from portal. "
                hlNewRecords.Text = "Process now"
            Else
                If e.Cancelled Then
                    lblNewRecordsResult.Text = _strNewRecordsResult
                    hlNewRecordsError.Text = "View errors"
                Else
                    lblNewRecordsResult.Text = "No new records to process."
                End If

            End If

            ' run next worker
            If Not Me.IsDisposed Then bwUpdates.RunWorkerAsync()

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

#End Region

#Region "UpdateBackgroundWorker"
    ''' <summary>
    ''' Same pattern as the new-records stage. Portal updates are copied locally, then pending rows
    ''' are loaded into _dtUpdates with WPKCompany and 0 as arguments.
    ''' </summary>
    Private Sub bw_Work_Updates(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Dim worker As BackgroundWorker = CType(sender, BackgroundWorker)
        ' Do your work here
        Try

            ' retrieve updates from portal server And copy into local database tables
            Dim objUpdates As New CyteFen.Standard.clsTempUpdate

            With gobjGlobalData
                objUpdates.ReturnTempUpdatesFromPortalForCompany(CInt(.CurrentCompany.WPKCompany), CInt(.CurrentUser.PKUser), _lsBLLMessageUpdates)
            End With

            If IsErrorOrWarning(_lsBLLMessageUpdates) Then
                _strUpdatesResult = GetErrorMessage(_lsBLLMessageUpdates)
                e.Cancel = True
            Else
                Dim objSync As New BRASAVEL.clsTempUpdate
                objSync.GetTempUpdateRowsByenmProcessStateAndWFKCompany(CInt(gobjGlobalData.CurrentCompany.WPKCompany), 0, _dtUpdates, _lsBLLMessageUpdates)
            End If

            ' report process completed
            bwUpdates.ReportProgress(100)

        Catch ex As Exception
            e.Cancel = True
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    Private Sub bw_Progress_Updates(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs)

        Dim blnSuccess As String = False

        Try

            blnSuccess = Convert.ToBoolean(e.UserState)
            If e.ProgressPercentage = 100 Then
                Me.imgUpdates.Visible = False
                Me.imgUpdatesSuccess.Visible = True
            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Sets the update stage's result text, then queries pending updates again to decide whether
    ''' uploading local changes may start.
    ''' </summary>
    Private Sub bw_Completed_Updates(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)

        Try

            If _dtUpdates.Rows.Count > 0 Then
                lblUpdatesResult.Text = _dtUpdates.Rows.Count.ToString + " updates downloaded from portal. "
                hlUpdates.Text = "Process now"
                _blnTempUpdatesSuccess = True

            Else
                If e.Cancelled Then
                    lblUpdatesResult.Text = _strUpdatesResult
                    hlUpdatesError.Text = "View errors"

                Else
                    ' DONT TOUCH THIS - working fine needs to run even when there are no updates,
                    ' can be changed to cope with individual completion of each stage if required
                    lblUpdatesResult.Text = "No updates to process."
                    _blnTempUpdatesSuccess = True

                End If

            End If

            ' check to see if there are any updates to process, if yes, don't start LocalChanges process yet 
            Dim objTempUpdate As New clsTempUpdate
            ' This query writes its messages into the local-changes list. The list is empty at
            ' this point, apart from a resync that cleared it, because the upload stage starts
            ' only when this list has no entries.
            objTempUpdate.GetTempUpdateRowsByenmProcessStateAndWFKCompany(CInt(gobjGlobalData.CurrentCompany.WPKCompany), 0, _dtUpdates, _lsBLLMessageLocalChanges)

            ' check for errors
            If _lsBLLMessageLocalChanges.Count > 0 Then
                _strLocalChangesResult = GetErrorMessage(_lsBLLMessageLocalChanges)
                imgLocalChangesSuccess.Visible = True
                lblLocalChangesResult.Text = _strLocalChangesResult
                hlLocalChangesError.Text = "View errors"
                btnResync.Enabled = True

            Else
                ' Example: 3 pending updates set _blnTempUpdatesSuccess True, but the row count is
                ' 3, so the "Cannot process local changes" text shows. Uploading waits until the
                ' updates dialog brings the count to 0.
                If _blnTempUpdatesSuccess = True And _dtUpdates.Rows.Count = 0 Then
                    If Not Me.IsDisposed Then bwLocalChanges.RunWorkerAsync()

                Else
                    imgLocalChanges.Visible = False
                    imgLocalChangesSuccess.Visible = True
                    lblLocalChangesResult.Text = "Cannot process local changes until updates from portal have been processed. "
                    btnResync.Enabled = True

                End If
            End If


        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

#End Region

#Region "LocalChangesBackgroundWorker"
    ''' <summary>
    ''' Uploads every local record awaiting synchronisation. Unlike the downloads, it is keyed by
    ''' PKCompany, not WPKCompany. The success flag is set only when no error or warning comes back.
    ''' </summary>
    Private Sub bw_Work_LocalChanges(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Dim worker As BackgroundWorker = CType(sender, BackgroundWorker)
        ' Do your work here
        Try
            Dim objSync As New CyteFen.Complex.clsSync
            objSync.UploadAllRecordsRequiringSynchronisationByCompany(CInt(gobjGlobalData.CurrentCompany.PKCompany), False, CInt(gobjGlobalData.CurrentUser.PKUser), _lsBLLMessageLocalChanges)

            If IsErrorOrWarning(_lsBLLMessageLocalChanges) Then
                _strLocalChangesResult = GetErrorMessage(_lsBLLMessageLocalChanges)
                e.Cancel = True
            Else

                _blnLocalChangesSuccess = True
            End If

            ' report process completed
            bwLocalChanges.ReportProgress(100)

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    Private Sub bw_Progress_LocalChanges(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs)

        Dim blnSuccess As String = False

        Try

            blnSuccess = Convert.ToBoolean(e.UserState)
            If e.ProgressPercentage = 100 Then
                Me.imgLocalChanges.Visible = False
                Me.imgLocalChangesSuccess.Visible = True
            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    Private Sub bw_Completed_LocalChanges(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        Try

            ' Success is checked before Cancelled. A success that returned only Urgent or
            ' Information messages also gets a "View results" link.
            If _blnLocalChangesSuccess Then
                lblLocalChangesResult.Text = "All local changes processed."
                If _lsBLLMessageLocalChanges.Count > 0 Then hlLocalChanges.Text = "View results"
            Else
                If e.Cancelled Then
                    lblLocalChangesResult.Text = _strLocalChangesResult
                    hlLocalChangesError.Text = "View errors"
                Else
                    lblLocalChangesResult.Text = "No new records to process."
                End If
            End If
            ' The chain ends here, so Resync becomes available whatever the outcome.
            btnResync.Enabled = True

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub


#End Region

#End Region

    ''' <summary>
    ''' Opens a non-modal error window titled "Submission Errors" over mlsBLLMessage.
    ''' </summary>
    Private Sub btnViewErrors_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        Try

            Dim formError As New NORMEVEX.frmDisplayErrors("Submission Errors", True, True, Nothing, mlsBLLMessage)
            formError.Show()

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    Private Sub hlNewRecords_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles hlNewRecords.LinkClicked

        Dim frm As New frmPortalDownloadNewRecords

        Dim dtTemp As New dstxTempNewRecordsSummary.vwTempNewRecordsSummaryDataTable
        ' The dialog receives a copy, so the Clear and refill below do not change the rows it was
        ' shown.
        dtTemp = _dtNewRecords.Copy
        frm._dtTempNewRecordSummary = New dstxTempNewRecordsSummary.vwTempNewRecordsSummaryDataTable
        frm._dtTempNewRecordSummary = dtTemp
        frm.ShowDialog()

        ' update label if successful
        Dim clsTmpNewRecord As New BRASAVEL.clsTempNewRecord
        _dtNewRecords.Clear()
        ' Re-queries the unprocessed summary rows after the modal dialog closes, to find out
        ' whether the user processed all of them.
        clsTmpNewRecord.GetTempNewRecordSummaryRowsByEnumProcessStateAndWPKCompany(0, CInt(gobjGlobalData.CurrentCompany.WPKCompany), _dtNewRecords)

        If _dtNewRecords.Count = 0 Then
            ' Example: "4 new records downloaded from portal. " becomes "4 new records downloaded
            ' and processed successfully. ". Text without that phrase is left as it is.
            lblNewRecordsResult.Text = lblNewRecordsResult.Text.Replace("downloaded from portal", "downloaded and processed successfully")
            hlNewRecords.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Returns True if the list holds at least one Error or Warning entry. An empty list returns
    ''' False.
    ''' </summary>
    Private Function IsErrorOrWarning(lsMessages As List(Of clsBLLMessage)) As Boolean

        ' Only Error and Warning count as failure. Urgent and Information entries leave the step
        ' successful.
        Dim intErrors As Integer = lsMessages.Where(Function(M) M.MessageType = clsEnum.enmMessageType.Error).Count
        Dim intWarnings As Integer = lsMessages.Where(Function(M) M.MessageType = clsEnum.enmMessageType.Warning).Count

        If intErrors > 0 Then
            Return True
        ElseIf intWarnings > 0 Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Builds the summary text, with error count first, then Urgent, then Warning, then
    ''' Information. For example, 2 errors and 3 warnings give "2 errors encountered during
    ''' processing.", and an empty list gives "0 messages returned.". Urgent (untyped) entries are reported
    ''' as "warnings".
    ''' </summary>
    Private Function GetErrorMessage(lsMessages As List(Of clsBLLMessage)) As String
        Dim intErrors As Integer = lsMessages.Where(Function(M) M.MessageType = clsEnum.enmMessageType.Error).Count
        Dim intMessages As Integer = lsMessages.Where(Function(M) M.MessageType = clsEnum.enmMessageType.Urgent).Count
        Dim intWarnings As Integer = lsMessages.Where(Function(M) M.MessageType = clsEnum.enmMessageType.Warning).Count
        Dim intInformation As Integer = lsMessages.Where(Function(M) M.MessageType = clsEnum.enmMessageType.Information).Count

        If intErrors > 0 Then
            Return intErrors.ToString & " errors encountered during processing."
        ElseIf intMessages > 0 Then
            Return intMessages.ToString & " warnings encountered during processing."

        ElseIf intWarnings > 0 Then
            Return intWarnings.ToString & " warnings encountered during processing."

        ElseIf intInformation > 0 Then
            Return intInformation.ToString & " messages returned."

        Else
            Return intInformation.ToString & " messages returned."

        End If

    End Function

    Private Sub hlNewRecordsError_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles hlNewRecordsError.LinkClicked
        DisplayErrorsForm("Synchronisation Errors", _lsBLLMessageNewRecords)

    End Sub
    Private Sub hlUpdatesError_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles hlUpdatesError.LinkClicked
        DisplayErrorsForm("Synchronisation Errors", _lsBLLMessageUpdates)
    End Sub
    ''' <summary>
    ''' Shows the given list in a non-modal errors window, so the sync form stays usable while it is
    ''' open.
    ''' </summary>
    Private Sub DisplayErrorsForm(strTitle As String, lsMessages As List(Of clsBLLMessage))
        Try

            Dim formError As New NORMEVEX.frmDisplayErrors(strTitle, True, True, Nothing, lsMessages)
            formError.Show()

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    Private Sub hlLocalChanges_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles hlLocalChanges.LinkClicked
        ' After a successful upload, the link shows the collected results. Otherwise it resets the
        ' icons and runs the upload again.
        If _blnLocalChangesSuccess Then

            DisplayErrorsForm("Synchronisation Results", _lsBLLMessageLocalChanges)
        Else
            ' start the process again

            Me.imgLocalChanges.Visible = True
            Me.imgLocalChangesSuccess.Visible = False
            ' RunWorkerAsync throws InvalidOperationException if the worker is still busy.
            bwLocalChanges.RunWorkerAsync()
        End If

    End Sub

    Private Sub hlLocalChangesError_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles hlLocalChangesError.LinkClicked
        DisplayErrorsForm("Synchronisation Errors", _lsBLLMessageLocalChanges)
    End Sub


    Private Sub hlUpdates_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles hlUpdates.LinkClicked
        Dim frm As New frmProcessUpdatesFromPortal
        frm._dtTempUpdate = New dstTempUpdate.tblTempUpdateDataTable
        ' The dialog gets the same table instance, not a copy, so rows it changes are also the
        ' rows cleared below.
        frm._dtTempUpdate = _dtUpdates
        frm.ShowDialog()
        ' update label if successful
        Dim clsTmpUpdate As New BRASAVEL.clsTempUpdate
        _dtUpdates.Clear()
        ' Like every other pending updates query in this form, this one also passes WPKCompany.
        clsTmpUpdate.GetTempUpdateRowsByenmProcessStateAndWFKCompany(CInt(gobjGlobalData.CurrentCompany.WPKCompany), 0, _dtUpdates, New List(Of clsBLLMessage))
        If _dtUpdates.Rows.Count = 0 Then
            lblUpdatesResult.Text = lblUpdatesResult.Text.Replace("downloaded from portal", "downloaded and processed successfully")
            hlUpdates.Text = ""
            _blnTempUpdatesSuccess = True
            imgLocalChanges.Visible = True
            imgLocalChangesSuccess.Visible = False
            bwLocalChanges.RunWorkerAsync()
        End If

    End Sub

    ''' <summary>
    ''' Clears every table, list, label and link first, so the chain's checks see no leftovers from
    ''' the previous run, then restarts from the new-records stage.
    ''' </summary>
    Private Sub btnResync_Click(sender As Object, e As EventArgs) Handles btnResync.Click
        ResetAllControlsForSync()
        StartBackgroundWorkers()
    End Sub

End Class
