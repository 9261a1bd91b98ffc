' Pulls worker-instruction updates from Pension Sync for the current company and the chosen
' PensionSyncDestination, then shows the outcome in a loading panel. When the form is shown,
' Submit starts a BackgroundWorker whose bw_Work resolves the intermediary ID, destination name,
' pension fund scheme ref and destination code in turn, stopping at the first failure. The worker
' and the UI thread share mlsBLLMessage and mstrCurrentProcess: the worker fills them, and the
' progress and completion handlers read them. Load runs Initialise, which attaches the worker
' handlers before Shown first starts the worker.
Imports BRASAVEL
Imports DORVAVO.Datasets.Standard
Imports NorteTor.PensionSync
Imports GalneRen.Pensions

Public Class frmRetrievePensionSyncUpdates

#Region "Member Variables"
    ''' <summary>
    ''' Last percentage reported by the worker; bw_Work only ever reports 0.
    ''' </summary>
    Dim intProgress As Integer = 0
    ''' <summary>
    ''' One worker is reused for every run; Submit starts it only when it is not already busy.
    ''' </summary>
    Dim BW As New System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' Collects the error and result messages from every step of a run, including any added by
    ''' GetWorkerInstructionUpdatesFromPensionSync; completion hands this same list to the loading
    ''' panel.
    ''' </summary>
    Private mlsBLLMessage As New List(Of clsBLLMessage)
    ''' <summary>
    ''' Status text set by the worker just before ReportProgress, so that bw_ProgressChanged can
    ''' display it.
    ''' </summary>
    Private mstrCurrentProcess As String
    ''' <summary>
    ''' Read by bw_Work, which converts it into both the destination name used for the fund lookup
    ''' and the destination code sent with the update request.
    ''' </summary>
    Private mlngPensionProvider As GalneRen.Pensions.Enums.PensionSyncDestination
#End Region

#Region "Properties"
    Public Property PensionSyncDestination() As GalneRen.Pensions.Enums.PensionSyncDestination
        Get
            Return mlngPensionProvider
        End Get
        Set(ByVal value As GalneRen.Pensions.Enums.PensionSyncDestination)
            mlngPensionProvider = value
        End Set
    End Property
#End Region

#Region "Form"
    Private Sub FormLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim objDesign As New NORMEVEX.Design.clsDesign
        Dim dirty As New NORMEVEX.clsDirtyHandler(pnlFooter)

        Try

            objDesign.SetFormDesign(Me)
            DisplayFormIcon(Me)

            '   Initialise

            Initialise()

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    Private Function Initialise()
        Dim blnSuccessful As Boolean = True
        Try
            DisplayFormIcon(Me)
            Populate()
            EnableControls()

            ' ReportProgress in bw_Work would throw InvalidOperationException unless
            ' WorkerReportsProgress is True.
            BW.WorkerReportsProgress = True
            BW.WorkerSupportsCancellation = True
            AddHandler BW.DoWork, AddressOf bw_Work
            AddHandler BW.ProgressChanged, AddressOf bw_ProgressChanged
            AddHandler BW.RunWorkerCompleted, AddressOf bw_RunWorkerCompleted

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
        Return blnSuccessful
    End Function

    Private Function Populate()
        Dim blnSuccessful As Boolean = True
        Dim clsCMB As New NORMEVEX.clsComboBox
        Try

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
        Return blnSuccessful

    End Function

    Private Function EnableControls()
        Dim blnSuccessful As Boolean = True
        Try
            ' The panel starts hidden and is shown again by Submit when retrieval begins.
            LoadingPanel.Visible = False
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
        Return blnSuccessful
    End Function

    Private Sub btnSubmit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Submit()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Function Submit()
        Dim blnSuccessful As Boolean
        Try
            ' The panel is shown and repainted at once so the message is visible before the worker
            ' starts.
            LoadingPanel.Visible = True
            LoadingPanel.Message1 = "Retrieving updates from Pension Sync..."
            LoadingPanel.MessagePanelVisible = True
            LoadingPanel.Refresh()
            LoadingPanel.refreshControls()

            ' A call made while a run is in progress does nothing, so runs never overlap.
            If Not BW.IsBusy Then
                BW.RunWorkerAsync()
            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
        Return blnSuccessful
    End Function
#End Region

#Region "Background Worker"
    ''' <summary>
    ''' Each lookup must succeed before the next one runs. A failure adds one error message and sets
    ''' e.Cancel, which the completion handler sees as Cancelled and reports as suspended.
    ''' </summary>
    Private Sub bw_Work(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)

        '' Declare the BW as a background worker, then set it to equal the sender object as the worker is attached to the 
        'form
        Dim BW As System.ComponentModel.BackgroundWorker = sender
        Dim objPensionSync As New clsPensionSync
        Dim objPensionFund As New clsPensionFund
        Dim dstFunds As New dstPensionFund.tblPensionFundDataTable
        Dim rowFund As dstPensionFund.tblPensionFundRow
        Dim objEnumConversion As New GalneRen.Pensions.EnumConversion.clsEnumConversion
        Dim strDestination As String
        Dim objAccount As New clsAccount
        Dim strSyncIntermediaryID As String = ""
        Dim strDestinationCode As String
        Try

            If Me.BW.CancellationPending Then
                e.Cancel = True
            Else
                ' The intermediary ID is fetched first; a False result stops the run before any
                ' destination lookup.
                If objAccount.GetPensionSyncIntermediaryID(strSyncIntermediaryID) Then
                    '   Get the Pension Sync destination from the enum (mlngPensionProvider)
                    If objEnumConversion.GetPensionSyncDestinationFromEnum(mlngPensionProvider, strDestination) Then

                        '   Get the Pension Fund from the database that has the same beneficiary type description as
                        '   strDestination. This allows scheme ref to be referenced later in the
                        '   synching process
                        If objPensionFund.GetPensionFundByBeneficiaryTypeDescriptionAndCompany(strDestination, gobjGlobalData.CurrentCompany.PKCompany, dstFunds) Then
                            ' Only the first fund matching the destination's beneficiary type
                            ' description is used; its strSchemeRef identifies the scheme for the
                            ' update call.
                            rowFund = dstFunds.Rows(0)

                            '   Get the Pension Sync destination code from the enum (mlngPensionProvider)
                            If objEnumConversion.GetPensionSyncDestinationCodeFromEnum(mlngPensionProvider, strDestinationCode) Then
                                ' The text is stored before ReportProgress so that
                                ' bw_ProgressChanged, which runs on the UI thread, picks up the
                                ' current message.
                                mstrCurrentProcess = "Retrieving updates from Pension Sync..."
                                Me.BW.ReportProgress(0)
                                ' A False result cancels the run and keeps whatever messages the
                                ' call added to mlsBLLMessage.
                                If Not objPensionSync.GetWorkerInstructionUpdatesFromPensionSync(gobjGlobalData.CurrentCompany.PKCompany, rowFund.strSchemeRef, _
                                                                                                 strDestinationCode, mlsBLLMessage) Then
                                    e.Cancel = True
                                End If
                            Else
                                mlsBLLMessage.Add(New clsBLLMessage("Could not find Pension Sync destination code.", BRASAVEL.clsEnum.enmMessageType.Error))
                                e.Cancel = True
                            End If

                        Else
                            mlsBLLMessage.Add(New clsBLLMessage("Could not locate beneficiary.", BRASAVEL.clsEnum.enmMessageType.Error))
                            e.Cancel = True
                        End If
                    Else
                        mlsBLLMessage.Add(New clsBLLMessage("Could not find Pension Sync destination.", BRASAVEL.clsEnum.enmMessageType.Error))
                        e.Cancel = True
                    End If
                Else
                    mlsBLLMessage.Add(New clsBLLMessage("Could not find Pension Sync intermediary ID.", BRASAVEL.clsEnum.enmMessageType.Error))
                    e.Cancel = True
                End If
            End If


        Catch ex As Exception
            ' An exception caught here is rethrown so that it reaches e.Error and completion
            ' reports it on the UI thread.
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' Runs on the UI thread and hides the main container, so only the loading panel with the
    ''' worker's current message is visible.
    ''' </summary>
    Private Sub bw_ProgressChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs)
        intProgress = e.ProgressPercentage
        pnlContainer.Visible = False
        LoadingPanel.Visible = True
        LoadingPanel.Message1 = mstrCurrentProcess
        LoadingPanel.Refresh()
        LoadingPanel.refreshControls()
    End Sub

    Private Sub bw_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        DisplaySubmissionMessagesInLoadingPanel(LoadingPanel, e, mlsBLLMessage, intProgress)
    End Sub

    ''' <summary>
    ''' Picks one of three outcomes. When called from bw_RunWorkerCompleted, rlsBLLMessage and
    ''' mlsBLLMessage are the same list, so messages added here also appear in the panel's
    ''' ErrorList.
    ''' </summary>
    Private Sub DisplaySubmissionMessagesInLoadingPanel(ByVal vpnlLoading As LoadingPanel, _
                                                        ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs, _
                                                        ByRef rlsBLLMessage As List(Of clsBLLMessage), _
                                                        Optional ByVal vintProgress As Integer = 100)
        ' Cancelled is tested first; it is True whenever bw_Work set e.Cancel, which covers every
        ' failed lookup and a False update result.
        If e.Cancelled Then
            vpnlLoading.ErrorList = mlsBLLMessage
            vpnlLoading.processMessages("Retrieve Suspended")
        ElseIf Not e.Error Is Nothing Then
            ' For example, an exception with message "Timeout" and an inner exception gives
            ' "Timeout - " followed by the inner exception's full ToString text, including its
            ' type and stack trace.
            rlsBLLMessage.Add(New clsBLLMessage(e.Error.Message.ToString & If(e.Error.InnerException Is Nothing, "", " - " & e.Error.InnerException.ToString), BRASAVEL.clsEnum.enmMessageType.Error))
            vpnlLoading.ErrorList = mlsBLLMessage
            vpnlLoading.processFailed("Retrieve Failed")
        Else
            vpnlLoading.ErrorList = mlsBLLMessage
            ' A successful run with messages still counts as a sync; with no messages, the panel
            ' reports that there was nothing to retrieve.
            If rlsBLLMessage.Count > 0 Then
                vpnlLoading.processMessages("Updates Retrieved with Messages")
            Else
                vpnlLoading.processComplete("No Updates to Retrieve", "", "")
            End If

            ' The last-synced time is updated only on this path, never after a cancelled or failed
            ' run.
            gobjGlobalData.CurrentCompany.LastSyncedWithPensionProvider = Date.Now
        End If
        ' The panel is kept in front of the hidden container whatever the outcome.
        vpnlLoading.Visible = True
        vpnlLoading.BringToFront()
    End Sub
#End Region

    ''' <summary>
    ''' Retrieval starts automatically when the form first appears, so no button press is needed to
    ''' begin.
    ''' </summary>
    Private Sub frmRetrievePensionSyncUpdates_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        Submit()
    End Sub

End Class
