' Uploads records that are waiting to be synchronised to the portal on a BackgroundWorker, and
' reports progress and the outcome on a loading panel. FormLoad styles the form and then calls
' CallBGWorker. DoWork checks the configuration and runs the upload. The upload writes a status
' text into a shared field and raises ReportProgress, and ProgressChanged shows that text on the
' UI thread. Sync messages gather in a list shared between the threads, and RunWorkerCompleted
' hands that list to the panel along with the final status.
Imports CyteFen.Complex
Imports BRASAVEL
Imports BRASAVEL.clsEnum
Imports NORMEVEX.Controls
Imports DORVAVO

Friend Class frmPortalUploadPendingChanges

#Region "Page Specific Fields"
    Private mstrProgressMessage As String = ""
    Private mthrSyncCompanies As System.Threading.Thread
    ''' <summary>
    ''' This list is filled on the worker thread and read on the UI thread. It is never cleared, so
    ''' a second run started from the checkbox adds to the first run's messages.
    ''' </summary>
    Private mlsBLLMessage As New List(Of clsBLLMessage)
#End Region

#Region "Load form and populate controls"
    Private Sub FormLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim clsDesign As New NORMEVEX.Design.clsDesign
        Dim clsDirtyHandler As New NORMEVEX.clsDirtyHandler(pnlFooter)

        Try

            'Design form
            clsDesign.SetFormDesign(Me)
            DisplayFormIcon(Me)

            'Initialise the form
            Initialise()

            'Set up the dirty handler
            clsDirtyHandler.SetDirtyHandler(Me)

            'Enable controls
            EnableControls()

            'execute this function after the form is loaded
            CallBGWorker()

        Catch exError As Exception
            gobjMessage.DisplayExceptionError(exError)
        End Try
    End Sub

    Private Function CallBGWorker() As Boolean
        Try
            ' VB's Or evaluates both sides. Outside test mode the worker starts at once. In test
            ' mode the checkbox helper decides. If a run is already busy, RunWorkerAsync throws,
            ' and the Catch displays that error.
            If (clsCheckBox.IsTestModeSet(Me.chkTestMode) Or Not clsConfiguration.IsTestModeSet()) Then
                bgWorker.RunWorkerAsync()
                LoadingPanel.Visible = True
            End If
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Function
    Private Function EnableControls() As Boolean
        Try
            ' The test-mode checkbox appears only when the configuration is in test mode, which
            ' lets a tester start runs by hand.
            If clsConfiguration.IsTestModeSet Then
                chkTestMode.Visible = True
            End If
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Function

    Private Function Initialise() As Boolean

        Populate()


    End Function

    Private Sub Populate()
        Try
            AdjustFormControls(Me)
        Catch exError As Exception
            gobjMessage.DisplayExceptionError(exError)
        End Try
    End Sub
#End Region

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' The worker is disposed before the form closes. The completion handler checks IsDisposed
        ' so that a late completion does not touch disposed controls.
        bgWorker.Dispose()
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub bgWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgWorker.DoWork
        Dim clsBLLCompany As New clsCompany
        Dim clsCompany As New clsDALCompany
        Dim drCompanyKeyFieldRowView As DORVAVO.Datasets.Standard.dstCompanyKeyFields.vwCompanyKeyFieldsDataTable = New DORVAVO.Datasets.Standard.dstCompanyKeyFields.vwCompanyKeyFieldsDataTable
        Dim clsSync As New CyteFen.Complex.clsSync
        Dim clsBLLConfiguration As New clsConfiguration
        Dim dtConfiguration As New DORVAVO.Datasets.Standard.dstConfiguration.tblConfigurationDataTable

        Try
            ' Setting Cancel does not end the method, so the portal check below still runs against
            ' whatever rows were loaded.
            If Not clsBLLConfiguration.GetConfigurationRows(dtConfiguration) Then
                e.Cancel = True
            End If

            If clsBLLConfiguration.IsPortalLinkActivated(dtConfiguration) Then
                'Synchronise records that have yet to be uploaded to the Portal.
                If Not UploadRecordsRequiringSynchronisation() Then
                    e.Cancel = True
                    Exit Sub
                End If

            Else
                ' An inactive portal link counts as a cancellation and is explained to the user by
                ' an information message.
                mlsBLLMessage.Add(New clsBLLMessage("Portal link has not been activated.", enmMessageType.Information))
                e.Cancel = True
                Exit Sub
            End If

        Catch exError As Exception
            ' Exceptions are caught here, so they reach RunWorkerCompleted as a cancellation with
            ' a critical message, not through e.Error.
            mlsBLLMessage.Add(New clsBLLMessage(exError.Message, enmMessageType.Critical))
            e.Cancel = True
        End Try

    End Sub

    Private Function UploadRecordsRequiringSynchronisation() As Boolean
        Dim clsSync As clsSync
        Dim booReturn As Boolean = True

        ' ProgressChanged reads this field, not the percentage, so the field must be set before
        ' ReportProgress(0) is called.
        mstrProgressMessage = "Uploading new records..."
        bgWorker.ReportProgress(0)

        clsSync = New clsSync
        ' The sync call adds its own messages to the shared list. A False result makes DoWork
        ' cancel.
        If Not clsSync.UploadAllRecordsRequiringSynchronisation(True, gobjGlobalData.CurrentUser.PKUser, mlsBLLMessage) Then
            booReturn = False
        End If

        Return booReturn

    End Function

    Private Function UploadRecordsRequiringDeletion() As Boolean
        Dim clsSync As clsSync
        Dim booReturn As Boolean = True

        mstrProgressMessage = "Synchronising Deletions..."
        bgWorker.ReportProgress(0)

        clsSync = New clsSync
        If Not clsSync.UploadAllRecordsRequiringSynchronisation(True, gobjGlobalData.CurrentUser.PKUser, mlsBLLMessage) Then
            booReturn = False
        End If

        Return booReturn

    End Function

    Private Sub bgWorker_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bgWorker.ProgressChanged

        ' This runs on the UI thread, so panel controls can be updated here. Refresh forces a
        ' repaint while the worker keeps running.
        LoadingPanel.Message1 = mstrProgressMessage
        LoadingPanel.Refresh()
        LoadingPanel.refreshControls()

    End Sub

    Private Sub bgWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgWorker.RunWorkerCompleted
        ' The form may already have been closed by btnClose, which disposes it.
        If Me.IsDisposed Then
            Exit Sub
        End If

        LoadingPanel.ErrorList = mlsBLLMessage

        ' Cancelled is checked first, so failures reported by DoWork show as "Synchronisation
        ' Cancelled".
        If e.Cancelled Then
            LoadingPanel.processMessages("Synchronisation Cancelled")
        ElseIf e.Error IsNot Nothing Then
            ' The message joins the outer exception's text with the inner exception's full text.
            mlsBLLMessage.Add(New clsBLLMessage(e.Error.Message.ToString & " - " & e.Error.InnerException.ToString, enmMessageType.Critical))
            LoadingPanel.processMessages("Synchronisation Failed")
        Else
            LoadingPanel.processMessages("Synchronisation Successful")
        End If

        ' The panel is shown for every outcome, so the user sees the collected messages.
        LoadingPanel.Visible = True
        LoadingPanel.BringToFront()

    End Sub

    Private Sub chkTestMode_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTestMode.CheckedChanged
        Try
            ' Every toggle checks the start condition again. In test mode this can start another
            ' upload run.
            CallBGWorker()
        Catch exError As Exception
            gobjMessage.DisplayExceptionError(exError)
        End Try
    End Sub
End Class
