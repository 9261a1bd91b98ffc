Option Explicit On

Imports BRASAVEL

''' <summary>
''' Opens the PensionSync scheme management tool, where pension schemes are created and managed.
''' The tool's sign-in address is requested from PensionSync with the intermediary account on a
''' BackgroundWorker, and is then opened in the default web browser.
''' </summary>
Public Class frmOpenPensionSyncAdmin
    Inherits System.Windows.Forms.Form

    Private bw As New System.ComponentModel.BackgroundWorker
    Private mlsBLLMessage As New List(Of clsBLLMessage)
    Private mstrCurrentProcess As String = ""
    ''' <summary>
    ''' Set by the worker; opened by bw_Completed on the UI thread.
    ''' </summary>
    Private mstrSchemeSetupUrl As String = ""

    Private Sub FormLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim objDesign As New NORMEVEX.Design.clsDesign

        Try
            objDesign.SetFormDesign(Me)
            Call DisplayFormIcon(Me)

            bw.WorkerReportsProgress = True
            bw.WorkerSupportsCancellation = True
            AddHandler bw.DoWork, AddressOf Me.bw_Work
            AddHandler bw.ProgressChanged, AddressOf Me.bw_Progress
            AddHandler bw.RunWorkerCompleted, AddressOf Me.bw_Completed

            LoadingPanel.Visible = False

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnOpen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOpen.Click

        Try
            If Not bw.IsBusy Then
                mlsBLLMessage = New List(Of clsBLLMessage)
                mstrSchemeSetupUrl = ""

                LoadingPanel.Visible = True
                LoadingPanel.BringToFront()
                LoadingPanel.MessagePanelVisible = True
                bw.RunWorkerAsync()
            End If
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' e.Cancel is the failure signal; the reasons go into mlsBLLMessage.
    ''' </summary>
    Private Sub bw_Work(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)

        Dim objPensionSync As New NorteTor.PensionSync.clsPensionSync
        Dim strIntermediaryId As String = ""

        If bw.CancellationPending Then
            e.Cancel = True
        Else
            mstrCurrentProcess = "Connecting to PensionSync..."
            bw.ReportProgress(0)

            If objPensionSync.GetIntermediaryId(strIntermediaryId) Then
                If objPensionSync.GetSchemeManagementToolAuthorisation(CInt(gobjGlobalData.CurrentCompany.PKCompany), strIntermediaryId, mstrSchemeSetupUrl, mlsBLLMessage) = False Then
                    e.Cancel = True
                End If
            Else
                mlsBLLMessage.Add(New clsBLLMessage("No PensionSync account has been created. Use Create PensionSync Account first.", clsEnum.enmMessageType.Error))
                e.Cancel = True
            End If
        End If

    End Sub

    Private Sub bw_Progress(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs)
        LoadingPanel.Message1 = mstrCurrentProcess
        LoadingPanel.Refresh()
        LoadingPanel.refreshControls()
    End Sub

    Private Sub bw_Completed(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)

        Try
            If e.Cancelled Then
                LoadingPanel.processFailed("Unable to open PensionSync")
                LoadingPanel.ErrorList = mlsBLLMessage
            ElseIf e.Error IsNot Nothing Then
                mlsBLLMessage.Add(New clsBLLMessage(e.Error.Message & If(e.Error.InnerException IsNot Nothing, " - " & e.Error.InnerException.ToString, ""), clsEnum.enmMessageType.Error))
                LoadingPanel.processFailed("Unable to open PensionSync")
                LoadingPanel.ErrorList = mlsBLLMessage
            ElseIf String.IsNullOrEmpty(mstrSchemeSetupUrl) Then
                mlsBLLMessage.Add(New clsBLLMessage("PensionSync did not return the address of the scheme management tool.", clsEnum.enmMessageType.Error))
                LoadingPanel.processFailed("Unable to open PensionSync")
                LoadingPanel.ErrorList = mlsBLLMessage
            Else
                ' The address opens with the system's default handler, normally the browser.
                Process.Start(mstrSchemeSetupUrl)
                LoadingPanel.processComplete("PensionSync has been opened in your web browser", "", "")
            End If
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

End Class
