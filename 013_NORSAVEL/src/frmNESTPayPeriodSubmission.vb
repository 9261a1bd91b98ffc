Option Explicit On

Imports NORMEVEX
Imports BRASAVEL
Imports GalneRen.Pensions.Enums

''' <summary>
''' Sends one NEST pay period message for the current company, then polls the company's pending
''' transactions of the same kind. SubmissionType (EnrolWorkers, Contributions or ApprovePayment)
''' must be set before ShowDialog. Retrieve Pending only polls, for a submission already sent. The
''' work runs on a BackgroundWorker so the form stays responsive.
''' </summary>
Public Class frmNESTPayPeriodSubmission
    Inherits System.Windows.Forms.Form

#Region "Declarations"

    Private bw As New System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' Written on the worker thread and shown by bw_Progress on the UI thread.
    ''' </summary>
    Private mstrCurrentProcess As String = ""
    Private mlsBLLMessage As New List(Of clsBLLMessage)
    ''' <summary>
    ''' Any failed submission or poll clears this flag, and bw_Completed then reports the run as
    ''' failed.
    ''' </summary>
    Private mblnSuccess As Boolean = True
    Private menmSubmissionType As NESTSubmissionType = NESTSubmissionType.EnrolWorkers

#End Region

    Public Property SubmissionType() As NESTSubmissionType
        Get
            SubmissionType = menmSubmissionType
        End Get
        Set(ByVal value As NESTSubmissionType)
            menmSubmissionType = value
        End Set
    End Property

    Private Sub FormLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim objDesign As New NORMEVEX.Design.clsDesign

        Try

            Select Case menmSubmissionType
                Case NESTSubmissionType.Contributions
                    lblHeaderTitle.Text = "Submit Contributions to NEST"
                    lblIntro.Text = "Select the pay frequency and tax period for which the NEST 'Update Contributions' message should be submitted."
                Case NESTSubmissionType.ApprovePayment
                    lblHeaderTitle.Text = "Approve NEST Contributions for Payment"
                    lblIntro.Text = "Select the pay frequency and tax period whose accepted contributions should be approved for payment."
                Case Else
                    lblHeaderTitle.Text = "Submit Workers to NEST"
                    lblIntro.Text = "Select the pay frequency and tax period for which the NEST 'Enrol Workers' message should be submitted."
            End Select
            Me.Text = lblHeaderTitle.Text

            objDesign.SetFormDesign(Me)
            Call DisplayFormIcon(Me)

            Call PopulatePayFrequencies()
            Call PopulatePayPeriods()
            Call BackgroundWorkerSetup()

            Me.LoadingPanel.Visible = False

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Call this only once: each call adds another set of handlers.
    ''' </summary>
    Private Function BackgroundWorkerSetup() As Boolean

        bw.WorkerReportsProgress = True
        bw.WorkerSupportsCancellation = True
        AddHandler bw.DoWork, AddressOf Me.bw_Work
        AddHandler bw.ProgressChanged, AddressOf Me.bw_Progress
        AddHandler bw.RunWorkerCompleted, AddressOf Me.bw_Completed

        Return True

    End Function

#Region "Populate Methods"

    Private Function PopulatePayFrequencies() As Boolean

        Dim objCombo As New clsComboBox

        objCombo.cboControl = Me.cboPayFrequency
        Return objCombo.PopulateLUPayFrequencys(objCombo)

    End Function

    Private Function PopulatePayPeriods() As Boolean

        Dim objPayFrequency As New GalneRen.Payroll.clsPayFrequency
        Dim objSelection As New GalneRen.Payroll.clsSelection
        Dim enmPayFrequency As GalneRen.Payroll.Enums.PayFrequency
        Dim objCombo As New clsComboBox

        Try
            objCombo.cboControl = Me.cboPayPeriod

            ' The tax periods follow the frequency the combo shows.
            objPayFrequency.GetPayFrequencyEnumFromDescription(Me.cboPayFrequency.Text, True, enmPayFrequency)
            objSelection.enmPayFrequency = enmPayFrequency
            objSelection.intFKCompany = CInt(gobjGlobalData.CurrentCompany.PKCompany)
            Call objCombo.PopulatePayPeriods(objCombo, enmPayFrequency, Nothing)
            Call objCombo.SetPopularPayPeriod(objCombo, objSelection)

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return True

    End Function

#End Region

    Private Sub cboPayFrequency_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPayFrequency.SelectedIndexChanged
        PopulatePayPeriods()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnSubmit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSubmit.Click
        Call StartWork(True)
    End Sub

    Private Sub btnRetrievePending_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRetrievePending.Click
        Call StartWork(False)
    End Sub

    ''' <summary>
    ''' The tax period, the pay frequency key and whether to submit are copied on the UI thread,
    ''' because the worker must not read controls. Clicks made during a run are ignored.
    ''' </summary>
    Private Sub StartWork(ByVal vblnSubmit As Boolean)

        Try
            If Not bw.IsBusy Then
                mblnSuccess = True
                mlsBLLMessage = New List(Of clsBLLMessage)

                Me.LoadingPanel.Visible = True
                Me.LoadingPanel.BringToFront()
                Me.LoadingPanel.MessagePanelVisible = True

                Dim arr(2) As Object
                arr(0) = Me.cboPayPeriod.Text
                arr(1) = Me.cboPayFrequency.SelectedValue
                arr(2) = vblnSubmit
                bw.RunWorkerAsync(arr)
            End If
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    Private Sub bw_Work(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)

        Dim intPayPeriod As Integer
        Dim intFKLUPayFrequency As Integer
        Dim blnSubmit As Boolean
        Dim lngPKCompany As Integer = CInt(gobjGlobalData.CurrentCompany.PKCompany)
        Dim strAuthentication As String = ""

        Dim objEnrolWorkers As New NorteTor.NEST.NESTEnrolWorkers.clsNestEnrolWorkers
        Dim objUpdateContributions As New NorteTor.NEST.NestUpdateContributions.clsNestUpdateContributions
        Dim objApproveForPayment As New NorteTor.NEST.NESTApproveForPayment.clsNESTApproveForPayment
        Dim objBeneficiary As New BRASAVEL.clsBeneficiary
        Dim objPaymentSource As New BRASAVEL.clsPaymentSource
        Dim dtbPaymentSources As New DORVAVO.Datasets.Standard.dstPaymentSource.tblPaymentSourceDataTable
        Dim drPaymentSource As DORVAVO.Datasets.Standard.dstPaymentSource.tblPaymentSourceRow
        Dim objNestTransaction As New BRASAVEL.clsNestTransaction
        Dim dtbNestTransaction As New DORVAVO.Datasets.Standard.dstNestTransaction.tblNestTransactionDataTable
        Dim drNestTransaction As DORVAVO.Datasets.Standard.dstNestTransaction.tblNestTransactionRow
        Dim lngNestBeneficiaryPK As Integer
        Dim intCounter As Integer = 0
        Dim blnPolled As Boolean

        If bw.CancellationPending = True Then
            e.Cancel = True
        Else
            Try
                intPayPeriod = Convert.ToInt32(e.Argument(0))
                intFKLUPayFrequency = Convert.ToInt32(e.Argument(1))
                blnSubmit = CBool(e.Argument(2))

                If GetNESTAuthentication(lngPKCompany, strAuthentication) Then

                    If blnSubmit Then
                        mstrCurrentProcess = "Submitting to NEST..."
                        bw.ReportProgress(0)

                        Select Case menmSubmissionType
                            Case NESTSubmissionType.Contributions
                                ' One submission goes out per payment source of the company's NEST
                                ' pension funds.
                                lngNestBeneficiaryPK = objBeneficiary.GetBeneficiaryPKByBeneficiaryName("NEST")
                                If lngNestBeneficiaryPK > 0 Then
                                    If objPaymentSource.GetPaymentSourcesForNESTByCompany(lngPKCompany, dtbPaymentSources) = True Then
                                        For Each drPaymentSource In dtbPaymentSources.Rows
                                            If objUpdateContributions.SubmitUpdateContributions(intPayPeriod, lngPKCompany, intFKLUPayFrequency, drPaymentSource.lngPKPaymentSource, lngNestBeneficiaryPK, strAuthentication, False, mlsBLLMessage) = False Then
                                                mblnSuccess = False
                                            End If
                                        Next
                                    Else
                                        mblnSuccess = False
                                        mlsBLLMessage.Add(New clsBLLMessage("No pension fund with a Payment Source and a NEST Beneficiary could be found for this company.", BRASAVEL.clsEnum.enmMessageType.Error))
                                    End If
                                Else
                                    mblnSuccess = False
                                    mlsBLLMessage.Add(New clsBLLMessage("Unable to locate a NEST beneficiary", BRASAVEL.clsEnum.enmMessageType.Error))
                                End If

                            Case NESTSubmissionType.ApprovePayment
                                If objApproveForPayment.SubmitApproveForPayment(intPayPeriod, lngPKCompany, intFKLUPayFrequency, 0, 0, strAuthentication, mlsBLLMessage) = False Then
                                    mblnSuccess = False
                                End If

                            Case Else
                                If objEnrolWorkers.SubmitEnrolWorkers(intPayPeriod, lngPKCompany, intFKLUPayFrequency, strAuthentication, False, mlsBLLMessage) = False Then
                                    mblnSuccess = False
                                End If
                        End Select
                    End If

                    ' The company's transactions of this kind still awaiting a NEST response are
                    ' polled by their acknowledgement id, whether or not a submission was sent.
                    If objNestTransaction.GetRowsByCompanyAndSubmissionTypeAndStatus(lngPKCompany, menmSubmissionType, NESTSubmissionStatus.Pending, dtbNestTransaction) = True Then
                        For Each drNestTransaction In dtbNestTransaction.Rows
                            intCounter += 1
                            mstrCurrentProcess = "Retrieving " & intCounter.ToString & " of " & dtbNestTransaction.Rows.Count.ToString
                            bw.ReportProgress(50)

                            Select Case menmSubmissionType
                                Case NESTSubmissionType.Contributions
                                    blnPolled = objUpdateContributions.PollUpdateContributions(drNestTransaction.lngAcknowledgementId, strAuthentication, False, False, mlsBLLMessage)
                                Case NESTSubmissionType.ApprovePayment
                                    blnPolled = objApproveForPayment.PollUpdateApproveForPaymentResponse(drNestTransaction.lngAcknowledgementId, strAuthentication, False, mlsBLLMessage)
                                Case Else
                                    blnPolled = objEnrolWorkers.PollEnrolWorkers(drNestTransaction.lngAcknowledgementId, strAuthentication, False, False, mlsBLLMessage)
                            End Select
                            If blnPolled = False Then
                                mblnSuccess = False
                            End If
                        Next
                    End If

                Else
                    mblnSuccess = False
                End If

            Catch ex As Exception
                mblnSuccess = False
                mlsBLLMessage.Add(New clsBLLMessage(ex.Message, BRASAVEL.clsEnum.enmMessageType.Error))
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Encodes the company's NEST login. Without one an error message is added and False returned.
    ''' </summary>
    Private Function GetNESTAuthentication(ByVal vlngPKCompany As Integer, ByRef rstrAuthentication As String) As Boolean

        Dim objAccount As New BRASAVEL.clsAccount
        Dim dtbAccount As New DORVAVO.Datasets.Extended.dstxAccountLoginByAccountTypeForCompany.spxSelectAccountLoginByAccountTypeForCompanyDataTable
        Dim drAccount As DORVAVO.Datasets.Extended.dstxAccountLoginByAccountTypeForCompany.spxSelectAccountLoginByAccountTypeForCompanyRow

        If objAccount.GetRowsByAccountTypeForCompany(vlngPKCompany, GalneRen.Payroll.Enums.AccountType.NEST, dtbAccount) = True Then
            drAccount = CType(dtbAccount.Rows(0), DORVAVO.Datasets.Extended.dstxAccountLoginByAccountTypeForCompany.spxSelectAccountLoginByAccountTypeForCompanyRow)
            rstrAuthentication = GalneRen.Generic.clsEncryption.EncodeUsernamePassword(drAccount.strUsername, drAccount.strPassword)
            Return True
        Else
            mlsBLLMessage.Add(New clsBLLMessage("Company '" & gobjGlobalData.CurrentCompany.CompanyName & "' does not have NEST login details configured.", BRASAVEL.clsEnum.enmMessageType.Error))
            Return False
        End If

    End Function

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
                Me.LoadingPanel.processFailed("Submission Failed")
                Me.LoadingPanel.ErrorList = mlsBLLMessage
            ElseIf objHelper.IsMessageListPendingResponse(mlsBLLMessage, strMessage) = True Then
                Me.LoadingPanel.processComplete("Successfully Sent and Awaiting Processing", "Go to Auto Enrolment > Retrieve Pending Submissions", strMessage)
            Else
                Me.LoadingPanel.processComplete("Successfully Completed", "", "")
            End If
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

End Class
