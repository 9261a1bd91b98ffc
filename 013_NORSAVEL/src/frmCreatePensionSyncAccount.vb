' Creates a PensionSync intermediary for the current company on a background worker, then opens
' the returned authorisation address in a browser. On load, an existing intermediary id shows an
' information panel instead of calling Initialise, so the worker handlers are attached only when
' no id is found. The save button shows the loading panel and starts the worker. The worker writes
' step text into a shared field before each progress report, and the UI-thread handler copies it
' to the panel. On completion, the shared message list filled by the worker's calls is shown as
' suspended, failed or successful.
Imports NorteTor.PensionSync
Imports GalneRen.Payroll.Enums
Imports BRASAVEL
Imports NORSAVEL.modDeclarations
Imports NORMEVEX.Design
Imports DORVAVO.Datasets.Extended

Public Class frmCreatePensionSyncAccount
    Private BW As New System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' Filled by the PensionSync calls inside the worker and handed to the loading panel on
    ''' completion. It is cleared before each run so messages from an earlier run are not shown
    ''' again.
    ''' </summary>
    Private mlsBLLMessage As New List(Of clsBLLMessage)
    ''' <summary>
    ''' Set on the worker thread just before each ReportProgress call and read by
    ''' bw_ProgressChanged. The percentage passed with the report is not used for display.
    ''' </summary>
    Private mstrCurrentProcess As String

    Private Sub FormLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim objDesign As New clsDesign
        Dim objDirtyHandler As New NORMEVEX.clsDirtyHandler(Me.pnlFooter)
        Dim clsPensionSync As New clsPensionSync
        Dim strIntermediaryId As String = ""

        Try
            objDesign.SetFormDesign(Me)
            Call DisplayFormIcon(Me)

            ' A true result means an intermediary is already registered, so the worker events are
            ' never wired for this instance.
            If clsPensionSync.GetIntermediaryId(strIntermediaryId) Then
                pnlIntermediaryExists.Visible = True
                pnlIntermediaryExists.BringToFront()
            Else
                Call Initialise()
            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

#Region "Enable / Disable"

    ''' <summary>
    ''' Only hides the loading panel, and always returns True.
    ''' </summary>
    Private Function EnableControls()
        Dim blnReturn As Boolean = True

        Try

            LoadingPanel.Visible = False

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
        Return blnReturn
    End Function

#End Region

#Region "Initialise"

    Private Function Initialise()
        Dim blnReturn As Boolean = True

        Try
            Call EnableControls()

            BW.WorkerReportsProgress = True
            BW.WorkerSupportsCancellation = True

            ' The handlers are added here each time Initialise runs, so calling it twice would run
            ' CreateAccount twice per start.
            AddHandler BW.DoWork, AddressOf CreateAccount
            AddHandler BW.ProgressChanged, AddressOf bw_ProgressChanged
            AddHandler BW.RunWorkerCompleted, AddressOf bw_RunWorkerCompleted

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
        Return blnReturn
    End Function

#End Region

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

#Region "Submission / Generate"

    Private Sub btnSaveAccount_Click(sender As Object, e As EventArgs) Handles btnSaveAccount.Click
        MessageBox.Show("Upon successfully connecting to PensionSync a web browser window will pop up on screen. Please ensure that you complete the sign up process in this web browser window.")
        CreateAccountClick()
    End Sub

    Private Function CreateAccountClick()
        Dim blnReturn As Boolean

        Try
            LoadingPanel.Visible = True
            LoadingPanel.BringToFront()
            LoadingPanel.Message1 = "Submitting to PensionSync..."
            LoadingPanel.MessagePanelVisible = True
            LoadingPanel.Refresh()
            LoadingPanel.refreshControls()

            ' RunWorkerAsync throws if the worker is still running, so a second click during a run
            ' only refreshes the panel.
            If Not BW.IsBusy Then
                Me.mlsBLLMessage.Clear()
                BW.RunWorkerAsync()
            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnReturn
    End Function

    Private Sub CreateAccount(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Dim worker As System.ComponentModel.BackgroundWorker = CType(sender, System.ComponentModel.BackgroundWorker)
        Dim clsPensionSync As New NorteTor.PensionSync.clsPensionSync
        Dim strAuthorisationUrl As String = ""
        Dim clsGetAccount As New clsAccount
        Dim dtxSPXAccountLogin As New dstxAccountLoginByAccountTypeForCompany.spxSelectAccountLoginByAccountTypeForCompanyDataTable
        Dim dtrSPXAccountLogin As dstxAccountLoginByAccountTypeForCompany.spxSelectAccountLoginByAccountTypeForCompanyRow

        ' Cancellation is checked once, before any work starts.
        If BW.CancellationPending Then
            e.Cancel = True
        Else
            mstrCurrentProcess = "Creating PensionSync Account..."
            BW.ReportProgress(0)

            ' Setting e.Cancel on failure makes the completion handler take its Cancelled branch,
            ' which shows the collected messages as "Submission Suspended" rather than as an
            ' exception.
            If Not clsPensionSync.SubmitCreateIntermediaryToPensionSync(gobjGlobalData.CurrentCompany.PKCompany, Me.mlsBLLMessage) Then
                e.Cancel = True
                Return
            End If

            'Sleep for higher progress percent
            System.Threading.Thread.Sleep(800)
            mstrCurrentProcess = "Requesting Access to PensionSync..."
            BW.ReportProgress(50)

            ' get agent token
            If clsGetAccount.GetRowsByAccountTypeForCompany(gobjGlobalData.CurrentCompany.PKCompany, AccountType.PensionSync, dtxSPXAccountLogin) Then
                ' Only the first row of PensionSync logins for the company is used; its
                ' strIdentifier is the value sent when requesting the authorisation address.
                dtrSPXAccountLogin = dtxSPXAccountLogin.Rows(0)
                If Not clsPensionSync.GetSchemeManagementToolAuthorisation(gobjGlobalData.CurrentCompany.PKCompany, dtrSPXAccountLogin.strIdentifier, strAuthorisationUrl, Me.mlsBLLMessage) Then
                    e.Cancel = True
                Else
                    ' Runs on the worker thread and opens the address with the system's default
                    ' handler, typically a browser, before the worker completes.
                    Process.Start(strAuthorisationUrl)
                End If
            Else
                e.Cancel = True
            End If

        End If

    End Sub

    Private Sub bw_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs)
        LoadingPanel.Message1 = mstrCurrentProcess
        LoadingPanel.Refresh()
        LoadingPanel.refreshControls()
    End Sub

    Private Sub bw_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs)
        ' Checked before e.Error, so a run stopped by a failed call reports its messages as
        ' suspended, while an exception thrown inside CreateAccount reaches the failure branch.
        If e.Cancelled Then
            LoadingPanel.ErrorList = Me.mlsBLLMessage
            LoadingPanel.processMessages("Submission Suspended")
            Return
        End If
        If e.Error IsNot Nothing Then
            Dim strInner As String = ""
            If e.Error.InnerException IsNot Nothing Then
                strInner = e.Error.InnerException.ToString()
            End If
            ' Joins the top-level message and the full inner exception text with " - ". With no
            ' inner exception the text ends in " - ", for example "Timeout - ".
            Me.mlsBLLMessage.Add(New clsBLLMessage(e.Error.Message.ToString & " - " & strInner, clsEnum.enmMessageType.Error))
            LoadingPanel.ErrorList = Me.mlsBLLMessage
            LoadingPanel.processFailed("Submission Failed")
        Else
            LoadingPanel.ErrorList = Me.mlsBLLMessage
            LoadingPanel.processMessages("Successfully Complete")
        End If
    End Sub

#End Region

    Private Sub btnPensionSyncLogin_Click(sender As Object, e As EventArgs) Handles btnPensionSyncLogin.Click
        ' ShowDialog blocks until the admin form is closed, and only then is this form closed.
        Dim objOpenPensionSyncAdmin As New frmOpenPensionSyncAdmin
        objOpenPensionSyncAdmin.ShowDialog()
        Me.Close()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs)
        CreateAccountClick()
    End Sub


End Class
