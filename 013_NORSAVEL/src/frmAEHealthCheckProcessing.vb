' Runs AE health-check fixes for a caller-supplied list of selections on a background worker while
' a loading panel shows progress. Load starts the worker. DoWork hands each selection to
' ProcessAEIssue, which maps the selection's area text to an enum and passes it to the
' business-layer fix, and failure messages are collected in lsMessage. ProgressChanged copies the
' progress text into the panel. RunWorkerCompleted converts the gathered messages and reports
' cancellation, error or success. EmployeesSelected must be assigned before the form loads.
Imports BRASAVEL
Imports GalneRen.Generic.Enums
Imports GalneRen.Payroll
Imports GalneRen.Pensions.EnumConversion
Imports GalneRen.AutoEnrolment.Enums

Public Class frmAEHealthCheckProcessing

    ''' <summary>
    ''' Filled on the worker thread and read only in RunWorkerCompleted, after the loop has
    ''' finished.
    ''' </summary>
    Private lsMessage As New List(Of GalneRen.Generic.clsMessage)
    Private strEmployerId As String = ""
    ''' <summary>
    ''' Written by the worker before each ReportProgress call and read by ProgressChanged on the UI
    ''' thread, so a fast loop may overwrite it before an earlier value is shown.
    ''' </summary>
    Private mstrProgress As String = ""
    Private mlstEmployeesSelected As List(Of clsSelectionAEHealthCheck) = New List(Of clsSelectionAEHealthCheck)
    Private mblnProcessAll As Boolean

    Public Property ProcessAll() As Boolean
        Get
            Return mblnProcessAll
        End Get
        Set(ByVal value As Boolean)
            mblnProcessAll = value
        End Set
    End Property


    Public Property EmployeesSelected() As List(Of clsSelectionAEHealthCheck)
        Get
            Return mlstEmployeesSelected
        End Get
        Set(ByVal value As List(Of clsSelectionAEHealthCheck))
            mlstEmployeesSelected = value
        End Set
    End Property


    Private Sub FormLoad(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim objDesign As New NORMEVEX.Design.clsDesign
        Try

            objDesign.SetFormDesign(Me)

            'Start processing
            RefreshLoadingPanel("Processing AE Health Check")
            ' The worker starts as soon as the form loads, so EmployeesSelected must already hold
            ' the selections by then.
            bgWorker.RunWorkerAsync()

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub RefreshLoadingPanel(ByVal strMessage1 As String)
        pnlLoading.Visible = True
        pnlLoading.BringToFront()
        pnlLoading.Message1 = strMessage1
        pnlLoading.MessagePanelVisible = True
        pnlLoading.Refresh()
        pnlLoading.refreshControls()
    End Sub

    Private Sub bgWorker_DoWork(sender As System.Object, e As System.ComponentModel.DoWorkEventArgs) Handles bgWorker.DoWork

        Dim objMessage As GalneRen.Generic.clsMessage
        Dim intRecordCount As Integer = 0
        Dim intEmployeeRecordCount As Integer = 0

        Try

            If EmployeesSelected.Count > 0 Then

                intRecordCount = EmployeesSelected.Count

                For Each objSelectionAEHealthCheck As clsSelectionAEHealthCheck In EmployeesSelected

                    intEmployeeRecordCount += 1
                    ' With three selections the panel shows "Processing AE Issues 1 of 3...", then
                    ' 2 of 3, then 3 of 3.
                    mstrProgress = "Processing AE Issues " & intEmployeeRecordCount.ToString & " of " & intRecordCount.ToString & "..."

                    'Notify user of progression in UI
                    Me.bgWorker.ReportProgress(0)

                    'Process the issue
                    objMessage = Nothing
                    ' objMessage is reset before each call so that a message from an earlier
                    ' selection is not added again. Only failures that returned a message are
                    ' kept, so a successful fix, or an area that could not be mapped, adds
                    ' nothing.
                    If ProcessAEIssue(objSelectionAEHealthCheck, objMessage) = False AndAlso objMessage IsNot Nothing Then lsMessage.Add(objMessage)

                Next

            Else

                objMessage = New GalneRen.Generic.clsMessage

                objMessage.MessageType = MessageType.Information
                objMessage.MessageTitle = "AE Health Check"
                objMessage.MessageDescription = "No AE Issues to Resolve"
                objMessage.URL = ""
                lsMessage.Add(objMessage)
                ' Setting Cancel makes RunWorkerCompleted see e.Cancelled, so an empty selection
                ' is reported as suspended with this single information message.
                e.Cancel = True

                Exit Try

            End If

        Catch ex As Exception
            ' Exceptions caught here are passed on so they reach RunWorkerCompleted
            ' through e.Error.
            Throw

        End Try

    End Sub

    Private Function ProcessAEIssue(ByVal vobjSelectionAEHealthCheck As clsSelectionAEHealthCheck, ByRef robjMessage As GalneRen.Generic.clsMessage) As Boolean

        ' Stays False when the area text has no matching enum value, and robjMessage is then left
        ' untouched.
        ProcessAEIssue = False

        Dim objBLLAEHealthCheck As New clsAEHealthCheck
        Dim objEnumConversion As New clsEnumConversion
        Dim enmArea As AEHealthCheckArea

        If objEnumConversion.GetAEHealthCheckEnumForAEArea(enmArea, vobjSelectionAEHealthCheck.strArea) = True Then

            ProcessAEIssue = objBLLAEHealthCheck.ProcessAEIssue(vobjSelectionAEHealthCheck, enmArea, robjMessage)

        End If

    End Function

    Private Sub bgWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgWorker.RunWorkerCompleted

        Dim objBLLMessage As New clsBLLMessage
        Dim lstMessage As New List(Of clsBLLMessage)

        ' If the conversion reports failure, none of the three outcomes below is shown, and the
        ' panel is only brought forward.
        If objBLLMessage.ConvertSharedMessageToBLLMessage(lsMessage, lstMessage) = True Then

            If e.Cancelled Then

                pnlLoading.ErrorList = lstMessage
                pnlLoading.processMessages("AE Issue Processing Suspended")

            ElseIf Not (e.Error Is Nothing) Then

                ' The text is the exception message, then " - ", then the full inner exception
                ' text, or an empty tail when there is no inner exception.
                lstMessage.Add(New clsBLLMessage(e.Error.Message.ToString & " - " & If(e.Error.InnerException IsNot Nothing, e.Error.InnerException.ToString, ""), clsEnum.enmMessageType.Error))

                pnlLoading.ErrorList = lstMessage
                pnlLoading.processFailed("AE Issue Fix Failed")

            Else

                pnlLoading.ErrorList = lstMessage
                pnlLoading.processMessages("All AE Issues Processed")

            End If

        End If

        pnlLoading.Visible = True
        pnlLoading.BringToFront()

    End Sub

    Private Sub btnClose_Click_1(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Me.Close()

    End Sub

    Private Sub bgWorker_ProgressChanged(sender As System.Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles bgWorker.ProgressChanged

        ' The percentage passed to ReportProgress is ignored here; only the shared progress string
        ' is displayed.
        pnlLoading.Message1 = mstrProgress
        pnlLoading.refreshControls()

    End Sub

End Class
