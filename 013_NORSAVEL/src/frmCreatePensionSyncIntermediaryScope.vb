' Validates EmployerId and DestinationCode, then submits a pension sync intermediary scope on a
' background worker while a loading panel covers the form. Load shows the panel and starts the
' worker at once, so both properties must be set before the form loads. DoWork looks up the
' intermediary redirect URL, submits the scope, may open an authentication URL and may flag an
' open maintenance form. DoWork also adds any failure messages to lsBLLMessage. RunWorkerCompleted
' hands that list to the panel under a heading chosen by whether the work was cancelled, errored
' or finished.
Imports BRASAVEL
Imports NORMEVEX

Public Class frmCreatePensionSyncIntermediaryScope
    ''' <summary>
    ''' Shared between DoWork on the worker thread and RunWorkerCompleted on the UI thread. It is
    ''' also passed into the scope submission call, so one list carries the messages of the whole
    ''' run.
    ''' </summary>
    Private lsBLLMessage As New List(Of clsBLLMessage)
    Dim strEmployerId As String = ""
    Dim strDestinationCode As String = ""

    ''' <summary>
    ''' Defaults to an empty string, which DoWork treats as missing and answers by cancelling the
    ''' run.
    ''' </summary>
    Public Property EmployerId() As String
        Get
            Return strEmployerId
        End Get
        Set(value As String)
            strEmployerId = value
        End Set
    End Property
    Public Property DestinationCode() As String
        Get
            Return strDestinationCode
        End Get
        Set(value As String)
            strDestinationCode = value
        End Set
    End Property

    Private Sub FormLoad(sender As Object, e As EventArgs) Handles Me.Load
        Dim objDesign As New NORMEVEX.Design.clsDesign
        Try
            objDesign.SetFormDesign(Me)
            RefreshLoadingPanel("Requesting Access to Pension Sync Admin")
            ' Runs after the panel is shown and painted, so the user sees the waiting message
            ' while the worker reads strEmployerId and strDestinationCode.
            bgWorker.RunWorkerAsync()
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub
    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs)
        Me.Close()
    End Sub

#Region "Public Events"
    Private Sub btnVisitWebsite_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try

        Catch ex As Exception
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Refresh and refreshControls repaint the panel straight away rather than waiting for the next
    ''' paint cycle, so the message appears before the worker starts.
    ''' </summary>
    Private Sub RefreshLoadingPanel(ByVal strMessage1 As String)
        pnlLoading.Visible = True
        pnlLoading.BringToFront()
        pnlLoading.Message1 = strMessage1
        pnlLoading.MessagePanelVisible = True
        pnlLoading.Refresh()
        pnlLoading.refreshControls()
    End Sub

#Region "bgWorker"
    Private Sub bgWorker_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgWorker.DoWork
        Dim objPensionSync As New NorteTor.PensionSync.clsPensionSync
        Dim objAccount As New BRASAVEL.clsAccount
        Dim blnSuccess As Boolean
        Dim objBLLMessage As clsBLLMessage
        Dim strResponseRedirectUrl As String = ""
        Dim strCreatePensionSyncSchemeAuthenticationUrl As String = ""
        Try

            ' For example, EmployerId "ABC" with DestinationCode "" takes this branch. Setting
            ' e.Cancel then makes e.Cancelled true in RunWorkerCompleted, which shows "Submission
            ' Suspended".
            If strEmployerId = "" Or strDestinationCode = "" Then
                'create message
                objBLLMessage = New clsBLLMessage
                objBLLMessage.MessageType = clsEnum.enmMessageType.Error
                objBLLMessage.MessageTitle = "Information Required"
                objBLLMessage.MessageDescription = "A Pension Scheme Reference and Pension Provider needs to be provided before proceeding."
                objBLLMessage.MessageLocation = "Pension Fund"
                'add message to list
                lsBLLMessage.Add(objBLLMessage)
                e.Cancel = True
            Else
                ' The scope is submitted only when this returns True, and strResponseRedirectUrl
                ' is passed on as the second argument of the submission.
                blnSuccess = objAccount.GetPensionSyncIntermediaryID(strResponseRedirectUrl)
                If blnSuccess Then
                    blnSuccess = objPensionSync.SubmitIntermediaryScopeToPensionSync(gobjGlobalData.CurrentCompany.PKCompany, strResponseRedirectUrl, strEmployerId, strDestinationCode, strCreatePensionSyncSchemeAuthenticationUrl, lsBLLMessage)

                    If blnSuccess Then
                        ' An empty URL skips the browser step, but the maintenance form is still
                        ' flagged.
                        If strCreatePensionSyncSchemeAuthenticationUrl <> "" Then
                            System.Diagnostics.Process.Start(strCreatePensionSyncSchemeAuthenticationUrl)
                        End If
                        ' OpenForms is searched by form name and yields Nothing when that form is
                        ' not open, so the flag is set only on an open instance.
                        Dim frmPensionMaintenance As frmPensionMaintenance = CType(System.Windows.Forms.Application.OpenForms("frmPensionMaintenance"), frmPensionMaintenance)
                        If Not frmPensionMaintenance Is Nothing Then
                            frmPensionMaintenance.PensionSyncScopeSubmitted = True
                        End If
                    Else
                        'create message
                        objBLLMessage = New clsBLLMessage
                        objBLLMessage.MessageType = clsEnum.enmMessageType.Error
                        objBLLMessage.MessageTitle = "Authorization Error"
                        objBLLMessage.MessageDescription = "Error Authorizing Intermediary"
                        objBLLMessage.MessageLocation = "IntermediaryScope"
                        objBLLMessage.URL = "http://www.payroll-software.example/..."
                        'add message to list
                        lsBLLMessage.Add(objBLLMessage)
                    End If
                Else
                    'create message
                    objBLLMessage = New clsBLLMessage
                    objBLLMessage.MessageType = clsEnum.enmMessageType.Error
                    objBLLMessage.MessageTitle = "Intermediary Required"
                    objBLLMessage.MessageDescription = "Please set up an Intermediary Account before proceeding."
                    objBLLMessage.MessageLocation = "IntermediaryScope"
                    objBLLMessage.URL = "http://www.payroll-software.example/..."
                    'add message to list
                    lsBLLMessage.Add(objBLLMessage)
                End If
            End If
        Catch ex As Exception
            ' Exceptions are caught here, so e.Error stays Nothing and RunWorkerCompleted takes
            ' its final branch. It shows "Submission Complete" with whatever messages were
            ' collected.
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub
    Private Sub bgWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgWorker.RunWorkerCompleted
        ' Cancellation comes only from the missing-input branch of DoWork.
        If e.Cancelled Then
            pnlLoading.ErrorList = Me.lsBLLMessage
            pnlLoading.processMessages("Submission Suspended")

        ElseIf e.Error IsNot Nothing Then
            ' The error text and the inner exception text are joined with " - " into a single
            ' message.
            lsBLLMessage.Add(New clsBLLMessage(e.Error.Message.ToString & " - " & e.Error.InnerException.ToString, clsEnum.enmMessageType.Error))
            pnlLoading.ErrorList = Me.lsBLLMessage
            pnlLoading.processFailed("Submission Failed")
        Else
            pnlLoading.ErrorList = Me.lsBLLMessage
            pnlLoading.processMessages("Submission Complete")
        End If
        'show the panel
        pnlLoading.Visible = True
        pnlLoading.BringToFront()
    End Sub
    Private Sub btnClose_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    Private Sub bgWorker_ProgressChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bgWorker.ProgressChanged

    End Sub
#End Region
End Class
