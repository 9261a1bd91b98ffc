' Submits PensionSync scopes for every company that needs one, without blocking the form. Loading
' the form shows a loading panel and starts a background worker. The worker fetches all scope rows
' and the intermediary ID, then submits one intermediary scope followed by each company's own
' scope. Every outcome is added as a message to a shared list, which the completion handler hands
' to the loading panel. The progress text and that list are written on the worker thread and read
' on the UI thread.
Imports UKDAL1718 = DORVAVO
Imports UKBLL1718 = BRASAVEL
Imports WS1718 = QuataFen
Imports UKShared1718 = GalneRen

Public Class frmResubmitAllCreatePensionSyncIntermediaryScope

    ''' <summary>
    ''' Filled by the worker and by SubmitIntermediaryScopeToPensionSync, which receives it as an
    ''' argument. The UI thread reads it only after the worker has finished.
    ''' </summary>
    Private lsBLLMessage As New List(Of UKBLL1718.clsBLLMessage)
    Dim strEmployerId As String = ""

    ''' <summary>
    ''' ReportProgress is always called with 0, so this text is the only thing that carries progress
    ''' to ProgressChanged.
    ''' </summary>
    Dim mstrProgress As String = ""

    Private Sub FormLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim objDesign As New NORMEVEX.Design.clsDesign
        Try
            objDesign.SetFormDesign(Me)
            ' The panel is made visible before the worker starts, so it covers the form for the
            ' whole run.
            RefreshLoadingPanel("Requesting Access to Pension Sync Admin")

            ' Returns at once; the submission runs in DoWork and its results arrive in
            ' RunWorkerCompleted.
            bgWorker.RunWorkerAsync()

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub btnVisitWebsite_Click(sender As Object, e As EventArgs)
        Try

        Catch ex As Exception
            'do nothing
        End Try
    End Sub

    ''' <summary>
    ''' Must run on the UI thread because it touches the panel directly. It forces a repaint so the
    ''' message shows before any long work begins.
    ''' </summary>
    Private Sub RefreshLoadingPanel(ByVal strMessage1 As String)
        pnlLoading.Visible = True
        pnlLoading.BringToFront()
        pnlLoading.Message1 = strMessage1
        pnlLoading.MessagePanelVisible = True
        pnlLoading.Refresh()

        pnlLoading.refreshControls()
    End Sub

    Private Sub bgWorker_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgWorker.DoWork

        Dim objAccount As New UKBLL1718.clsAccount
        Dim drPensionSyncScopes As UKDAL1718.Datasets.Extended.dstxCompanyPensionSyncScope.vwSelectCompanyPensionSyncScopeWhereRequiredRow
        Dim dtPensionSyncScopes As New UKDAL1718.Datasets.Extended.dstxCompanyPensionSyncScope.vwSelectCompanyPensionSyncScopeWhereRequiredDataTable
        Dim objBLLMessage As UKBLL1718.clsBLLMessage
        Dim objEnumConversion As New UKShared1718.Pensions.EnumConversion.clsEnumConversion
        Dim objPension As New UKBLL1718.clsPensionFund
        Dim strIntermediaryID As String = ""
        Dim strDestinationCode As String = ""
        Dim intTotalCompanyScopes As Integer = 0
        Dim intProcessedCompanyScopes As Integer = 0

        Try
            ' Both lookups must succeed. If either fails, one error message is added and e.Cancel
            ' is set, which the completion handler shows as "Submission Suspended".
            If objPension.GetAllPensionSyncScopes(dtPensionSyncScopes) Then
                If objAccount.GetPensionSyncIntermediaryID(strIntermediaryID) Then
                    intTotalCompanyScopes = dtPensionSyncScopes.Rows.Count
                    For Each drPensionSyncScopes In dtPensionSyncScopes.Rows
                        ' The counter is incremented before the text is built, so it counts from
                        ' 1: with 3 rows the messages run from "Submitting scope 1 of 3..." to
                        ' "Submitting scope 3 of 3...".
                        intProcessedCompanyScopes += 1

                        mstrProgress = "Submitting scope " & intProcessedCompanyScopes.ToString & " of " & intTotalCompanyScopes.ToString & "..."
                        bgWorker.ReportProgress(0)

                        'If first scope submit intermediary scope too
                        If intProcessedCompanyScopes = 1 Then
                            SubmitPensionSyncScope(drPensionSyncScopes, strIntermediaryID, "PPP", strIntermediaryID)
                        End If

                        ' Maps the row's beneficiary type to the destination code, which is then
                        ' sent with the row's own scheme reference.
                        objEnumConversion.GetPensionSyncDestinationCodeConstantFromDestinationConstant(drPensionSyncScopes.strBeneficiaryType, strDestinationCode)
                        SubmitPensionSyncScope(drPensionSyncScopes, strIntermediaryID, strDestinationCode, drPensionSyncScopes.strSchemeRef)
                    Next
                Else
                    objBLLMessage = New UKBLL1718.clsBLLMessage
                    objBLLMessage.MessageType = UKBLL1718.clsEnum.enmMessageType.Error
                    objBLLMessage.MessageTitle = "Intermediary Required"
                    objBLLMessage.MessageDescription = "Please set up an Intermediary Account before proceeding."
                    objBLLMessage.MessageLocation = "IntermediaryScope"
                    objBLLMessage.URL = ""
                    Me.lsBLLMessage.Add(objBLLMessage)

                    e.Cancel = True
                End If
            Else
                objBLLMessage = New UKBLL1718.clsBLLMessage
                objBLLMessage.MessageType = UKBLL1718.clsEnum.enmMessageType.Error
                objBLLMessage.MessageTitle = "Error"
                objBLLMessage.MessageDescription = "Error retrieving companies using pensionsync."
                objBLLMessage.MessageLocation = "IntermediaryScope"
                objBLLMessage.URL = ""
                Me.lsBLLMessage.Add(objBLLMessage)

                e.Cancel = True
            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Makes one submission and then adds exactly one message of its own. A success carries the
    ''' company's PAYE reference as its location; a failure gets a fixed "IntermediaryScope"
    ''' location.
    ''' </summary>
    Private Sub SubmitPensionSyncScope(drPensionSyncScopes As UKDAL1718.Datasets.Extended.dstxCompanyPensionSyncScope.vwSelectCompanyPensionSyncScopeWhereRequiredRow, strIntermediaryID As String, strDestinationCode As String, strSchemeRef As String)
        Dim objBLLMessage As UKBLL1718.clsBLLMessage
        Dim objPensionSync As New NorteTor.PensionSync.clsPensionSync
        Dim strUrl As String = ""

        If objPensionSync.SubmitIntermediaryScopeToPensionSync(drPensionSyncScopes.lngPKCompany, strIntermediaryID, strSchemeRef, strDestinationCode, strUrl, Me.lsBLLMessage) Then
            ' A non-empty URL is passed through in the message so the user can follow the link to
            ' authorise the scope.
            If strUrl <> "" Then
                objBLLMessage = New UKBLL1718.clsBLLMessage
                objBLLMessage.MessageType = UKBLL1718.clsEnum.enmMessageType.Information
                objBLLMessage.MessageTitle = "Success"
                objBLLMessage.MessageDescription = "Scope " & strDestinationCode & " successfully submitted. Click link to authorise..."
                objBLLMessage.MessageLocation = drPensionSyncScopes.strPayeRef
                objBLLMessage.URL = strUrl
                Me.lsBLLMessage.Add(objBLLMessage)
            Else
                objBLLMessage = New UKBLL1718.clsBLLMessage
                objBLLMessage.MessageType = UKBLL1718.clsEnum.enmMessageType.Information
                objBLLMessage.MessageTitle = "Success"
                objBLLMessage.MessageDescription = "Scope " & strDestinationCode & " successfully submitted."
                objBLLMessage.MessageLocation = drPensionSyncScopes.strPayeRef
                objBLLMessage.URL = ""
                Me.lsBLLMessage.Add(objBLLMessage)
            End If
        Else
            objBLLMessage = New UKBLL1718.clsBLLMessage
            objBLLMessage.MessageType = UKBLL1718.clsEnum.enmMessageType.Error
            objBLLMessage.MessageTitle = "Authorization Error"
            objBLLMessage.MessageDescription = "Error Authorizing Intermediary"
            objBLLMessage.MessageLocation = "IntermediaryScope"
            objBLLMessage.URL = ""
            Me.lsBLLMessage.Add(objBLLMessage)
        End If

    End Sub

    ''' <summary>
    ''' Runs on the UI thread. Every branch gives the panel the same message list; the branches
    ''' differ only in the panel call and its title.
    ''' </summary>
    Private Sub bgWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgWorker.RunWorkerCompleted
        If e.Cancelled Then
            Me.pnlLoading.ErrorList = Me.lsBLLMessage
            Me.pnlLoading.processMessages("Submission Suspended")
        ElseIf e.Error IsNot Nothing Then
            ' A worker exception that escaped DoWork is added to the list, so it is shown
            ' alongside the earlier messages.
            Me.lsBLLMessage.Add(New UKBLL1718.clsBLLMessage(e.Error.Message.ToString & " - " & e.Error.InnerException.ToString, UKBLL1718.clsEnum.enmMessageType.Error))
            Me.pnlLoading.ErrorList = Me.lsBLLMessage
            Me.pnlLoading.processFailed("Submission Failed")
        Else

            Me.pnlLoading.ErrorList = Me.lsBLLMessage
            Me.pnlLoading.processMessages("Submission Complete with Messages")

        End If
        ' Keeps the panel showing its messages on top of the form whichever branch ran.
        Me.pnlLoading.Visible = True
        Me.pnlLoading.BringToFront()

    End Sub


    Private Sub btnClose_Click_1(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs on the UI thread, so it can update the panel with the text the worker set just before
    ''' calling ReportProgress.
    ''' </summary>
    Private Sub bgWorker_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles bgWorker.ProgressChanged
        Me.pnlLoading.Message1 = mstrProgress
        Me.pnlLoading.refreshControls()
    End Sub
End Class
