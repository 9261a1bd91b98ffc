Option Explicit On

Imports BRASAVEL

''' <summary>
''' Asks NEST for the current company's contribution schedules due between the two dates.
''' The request runs on a BackgroundWorker with the company's stored NEST login; a result not yet
''' due is left pending for Retrieve Pending Submissions.
''' </summary>
Public Class frmNESTRetrieveSchedules
    Inherits System.Windows.Forms.Form

#Region "Declarations"

    Private bw As New System.ComponentModel.BackgroundWorker
    Private mstrCurrentProcess As String = ""
    Private mlsBLLMessage As New List(Of clsBLLMessage)
    Private mblnSuccess As Boolean = True

#End Region

    Private Sub FormLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim objDesign As New NORMEVEX.Design.clsDesign

        Try
            objDesign.SetFormDesign(Me)
            Call DisplayFormIcon(Me)

            ' The range defaults to the current tax year up to today.
            dtpFromDate.Value = GalneRen.Payroll.clsConstTaxYear.clsDates.dtmTaxYearStart
            dtpToDate.Value = Today

            bw.WorkerReportsProgress = True
            bw.WorkerSupportsCancellation = True
            AddHandler bw.DoWork, AddressOf Me.bw_Work
            AddHandler bw.ProgressChanged, AddressOf Me.bw_Progress
            AddHandler bw.RunWorkerCompleted, AddressOf Me.bw_Completed

            Me.LoadingPanel.Visible = False

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnRetrieve_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRetrieve.Click

        Try
            If dtpFromDate.Value.Date > dtpToDate.Value.Date Then
                DisplayValidationMessage("The From date must not be after the To date.")
            ElseIf Not bw.IsBusy Then
                mblnSuccess = True
                mlsBLLMessage = New List(Of clsBLLMessage)

                Me.LoadingPanel.Visible = True
                Me.LoadingPanel.BringToFront()
                Me.LoadingPanel.MessagePanelVisible = True

                Dim arr(1) As Object
                arr(0) = dtpFromDate.Value.Date
                arr(1) = dtpToDate.Value.Date
                bw.RunWorkerAsync(arr)
            End If
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    Private Sub bw_Work(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)

        Dim lngPKCompany As Integer = CInt(gobjGlobalData.CurrentCompany.PKCompany)
        Dim objAccount As New BRASAVEL.clsAccount
        Dim dtbAccount As New DORVAVO.Datasets.Extended.dstxAccountLoginByAccountTypeForCompany.spxSelectAccountLoginByAccountTypeForCompanyDataTable
        Dim drAccount As DORVAVO.Datasets.Extended.dstxAccountLoginByAccountTypeForCompany.spxSelectAccountLoginByAccountTypeForCompanyRow
        Dim strAuthentication As String
        Dim dtmFromDate As Date
        Dim dtmToDate As Date
        Dim objRetrieveSchedules As New NorteTor.NEST.NESTRetrieveSchedules.clsNESTRetrieveSchedules

        If bw.CancellationPending = True Then
            e.Cancel = True
        Else
            Try
                dtmFromDate = CDate(e.Argument(0))
                dtmToDate = CDate(e.Argument(1))

                mstrCurrentProcess = "Retrieving Contribution Schedules from NEST..."
                bw.ReportProgress(0)

                If objAccount.GetRowsByAccountTypeForCompany(lngPKCompany, GalneRen.Payroll.Enums.AccountType.NEST, dtbAccount) = True Then
                    drAccount = CType(dtbAccount.Rows(0), DORVAVO.Datasets.Extended.dstxAccountLoginByAccountTypeForCompany.spxSelectAccountLoginByAccountTypeForCompanyRow)
                    strAuthentication = GalneRen.Generic.clsEncryption.EncodeUsernamePassword(drAccount.strUsername, drAccount.strPassword)

                    If objRetrieveSchedules.RetrieveSchedules(strAuthentication, dtmFromDate, dtmToDate, lngPKCompany, True, False, mlsBLLMessage) = False Then
                        mblnSuccess = False
                    End If
                Else
                    mblnSuccess = False
                    mlsBLLMessage.Add(New clsBLLMessage("Company '" & gobjGlobalData.CurrentCompany.CompanyName & "' does not have NEST login details configured.", BRASAVEL.clsEnum.enmMessageType.Error))
                End If

            Catch ex As Exception
                mblnSuccess = False
                mlsBLLMessage.Add(New clsBLLMessage(ex.Message, BRASAVEL.clsEnum.enmMessageType.Error))
            End Try
        End If

    End Sub

    Private Sub bw_Progress(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs)
        Me.LoadingPanel.Message1 = mstrCurrentProcess
        Me.LoadingPanel.Refresh()
        Me.LoadingPanel.refreshControls()
    End Sub

    Private Sub bw_Completed(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)

        Dim objHelper As New NorteTor.NEST.clsNestHelper.clsMethods
        Dim strMessage As String = ""

        Try
            If e.Cancelled Or Not e.Error Is Nothing Or mblnSuccess = False Then
                Me.LoadingPanel.processFailed("Retrieval Failed")
                Me.LoadingPanel.ErrorList = mlsBLLMessage
            ElseIf objHelper.IsMessageListPendingResponse(mlsBLLMessage, strMessage) = True Then
                Me.LoadingPanel.processComplete("Successfully Sent and Awaiting Processing", "Go to Auto Enrolment > Retrieve Pending Submissions", strMessage)
            Else
                Me.LoadingPanel.processComplete("Contribution Schedules Successfully Retrieved", "", "")
            End If
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

End Class
