Option Explicit On

Imports BRASAVEL
Imports GalneRen.Pensions.Enums

''' <summary>
''' Lists the current company's NEST submissions still awaiting a response and polls each one with
''' the company's stored NEST login. The outcome is written into the row's Submission Status cell.
''' </summary>
Public Class frmNESTRetrieveResponses
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Collects the messages of every failed row across all polls while the form is open.
    ''' </summary>
    Private mlstBLLErrors As New List(Of clsBLLMessage)

    Private Sub FormLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim objDesign As New NORMEVEX.Design.clsDesign
        Dim objGrid As New NORMEVEX.clsDataGridView

        Try
            objDesign.SetFormDesign(Me)
            Call DisplayFormIcon(Me)

            ' The same clsDataGridView instance must hold the grid, because the single-company
            ' overload hides the company name column on its own grid.
            objGrid.dgvControl = dgvNestResults
            objGrid.PopulateNESTPendingResponses(objGrid, CInt(gobjGlobalData.CurrentCompany.PKCompany))

            Call EnableControls()

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' With no pending submissions only the notice and Close are shown.
    ''' </summary>
    Private Sub EnableControls()

        Dim blnRows As Boolean = (dgvNestResults.Rows.Count > 0)

        dgvNestResults.Visible = blnRows
        lblNoSubmissions.Visible = Not blnRows
        chkUseExpectedDate.Visible = blnRows
        btnPollResponses.Visible = blnRows
        btnViewErrors.Visible = (mlstBLLErrors.Count > 0)

    End Sub

    ''' <summary>
    ''' Polls every listed row with the NorteTor call that matches its submission type. A True
    ''' result with no messages is Successful; a pending or empty-notice answer is shown as such;
    ''' anything else is Failed and its messages are kept for View Errors.
    ''' </summary>
    Private Function PollResponses() As Boolean

        Dim blnHasFailures As Boolean = False
        Dim blnResult As Boolean
        Dim blnUseExpectedDate As Boolean = chkUseExpectedDate.Checked
        Dim lngPKCompany As Integer = CInt(gobjGlobalData.CurrentCompany.PKCompany)
        Dim intAcknowledgementId As Integer
        Dim strAuthentication As String = ""
        Dim strMessage As String = ""
        Dim lstMessages As List(Of clsBLLMessage)
        Dim objGridRow As DataGridViewRow

        Dim objAccount As New BRASAVEL.clsAccount
        Dim dtbAccount As New DORVAVO.Datasets.Extended.dstxAccountLoginByAccountTypeForCompany.spxSelectAccountLoginByAccountTypeForCompanyDataTable
        Dim drAccount As DORVAVO.Datasets.Extended.dstxAccountLoginByAccountTypeForCompany.spxSelectAccountLoginByAccountTypeForCompanyRow
        Dim objMethods As New NorteTor.NEST.clsNestHelper.clsMethods
        Dim objEnrolWorkers As New NorteTor.NEST.NESTEnrolWorkers.clsNestEnrolWorkers
        Dim objUpdateContributions As New NorteTor.NEST.NestUpdateContributions.clsNestUpdateContributions
        Dim objApproveForPayment As New NorteTor.NEST.NESTApproveForPayment.clsNESTApproveForPayment
        Dim objSetupNewEmployer As New NorteTor.NEST.NESTSetupNewEmployer.clsNESTSetupNewEmployer
        Dim objCurrentSetupDetails As New NorteTor.NEST.NestRetrieveCurrentSetupDetails.clsNestRetrieveCurrentSetupDetails
        Dim objRetrieveOptOuts As New NorteTor.NEST.NESTRetrieveOptOuts.clsRetrieveOptOuts
        Dim objStoppedContributions As New NorteTor.NEST.NESTRetrieveMemberNotifiedStoppedContributions.NESTRetrieveMemberNotifiedStoppedContributions
        Dim objRetrieveSchedules As New NorteTor.NEST.NESTRetrieveSchedules.clsNESTRetrieveSchedules

        Try
            Cursor.Current = Cursors.WaitCursor

            If objAccount.GetRowsByAccountTypeForCompany(lngPKCompany, GalneRen.Payroll.Enums.AccountType.NEST, dtbAccount) = False Then
                mlstBLLErrors.Add(New clsBLLMessage("Company '" & gobjGlobalData.CurrentCompany.CompanyName & "' does not have NEST login details configured.", BRASAVEL.clsEnum.enmMessageType.Error))
                For Each objGridRow In dgvNestResults.Rows
                    objGridRow.Cells("Submission Status").Value = "Authentication Failure"
                Next
                Return False
            End If
            drAccount = CType(dtbAccount.Rows(0), DORVAVO.Datasets.Extended.dstxAccountLoginByAccountTypeForCompany.spxSelectAccountLoginByAccountTypeForCompanyRow)
            strAuthentication = GalneRen.Generic.clsEncryption.EncodeUsernamePassword(drAccount.strUsername, drAccount.strPassword)

            For Each objGridRow In dgvNestResults.Rows
                objGridRow.Cells("Submission Status").Value = "Processing"
                dgvNestResults.Refresh()

                lstMessages = New List(Of clsBLLMessage)
                intAcknowledgementId = CInt(objGridRow.Cells("lngAcknowledgementId").Value)

                Select Case CType(objGridRow.Cells("lngenmWebApiMethod").Value, NESTSubmissionType)
                    Case NESTSubmissionType.Contributions
                        blnResult = objUpdateContributions.PollUpdateContributions(intAcknowledgementId, strAuthentication, blnUseExpectedDate, True, lstMessages)
                    Case NESTSubmissionType.EnrolWorkers
                        blnResult = objEnrolWorkers.PollEnrolWorkers(intAcknowledgementId, strAuthentication, blnUseExpectedDate, True, lstMessages)
                    Case NESTSubmissionType.ApprovePayment
                        blnResult = objApproveForPayment.PollUpdateApproveForPaymentResponse(intAcknowledgementId, strAuthentication, blnUseExpectedDate, lstMessages)
                    Case NESTSubmissionType.SetUpEmployer
                        blnResult = objSetupNewEmployer.PollSetupNewEmployer(intAcknowledgementId, strAuthentication, blnUseExpectedDate, lstMessages)
                    Case NESTSubmissionType.RetrieveSetupdetails
                        blnResult = objCurrentSetupDetails.PollRetrieveCurrentSetupDetails(intAcknowledgementId, strAuthentication, blnUseExpectedDate, lngPKCompany, lstMessages)
                    Case NESTSubmissionType.RetrieveOptOut
                        blnResult = objRetrieveOptOuts.PollRetrieveOptOuts(intAcknowledgementId, strAuthentication, blnUseExpectedDate, lngPKCompany, lstMessages)
                    Case NESTSubmissionType.RetrieveStoppedContributions
                        blnResult = objStoppedContributions.PollRetrieveStoppedContributions(intAcknowledgementId, strAuthentication, blnUseExpectedDate, lngPKCompany, lstMessages)
                    Case NESTSubmissionType.RetrieveSchedules
                        blnResult = objRetrieveSchedules.PollRetrieveSchedules(intAcknowledgementId, strAuthentication, blnUseExpectedDate, lngPKCompany, lstMessages)
                    Case Else
                        blnResult = False
                        lstMessages.Add(New clsBLLMessage("This submission type cannot be retrieved here.", BRASAVEL.clsEnum.enmMessageType.Error))
                End Select

                If blnResult And lstMessages.Count = 0 Then
                    objGridRow.Cells("Submission Status").Value = "Successful"
                ElseIf blnResult And objMethods.IsMessageListPendingResponse(lstMessages, strMessage) Then
                    objGridRow.Cells("Submission Status").Value = "Pending"
                ElseIf blnResult And objMethods.IsOptOutEmpty(lstMessages, strMessage) Then
                    objGridRow.Cells("Submission Status").Value = "No opt-out notices available"
                ElseIf blnResult And objMethods.IsCeasedContributionsEmpty(lstMessages, strMessage) Then
                    objGridRow.Cells("Submission Status").Value = "No ceased contribution notices available"
                ElseIf blnResult And objMethods.IsMessageListWaitingForCompletionTime(lstMessages, strMessage) Then
                    objGridRow.Cells("Submission Status").Value = "Waiting for Expected Response Time"
                Else
                    objGridRow.Cells("Submission Status").Value = "Failed"
                    blnHasFailures = True
                    mlstBLLErrors.AddRange(lstMessages)
                End If
            Next

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        Finally
            Cursor.Current = Cursors.Default
            Call EnableControls()
        End Try

        Return Not blnHasFailures

    End Function

    Private Sub btnPollResponses_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPollResponses.Click
        Call PollResponses()
    End Sub

    Private Sub btnViewErrors_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnViewErrors.Click
        Try
            Dim frmErrors As New NORMEVEX.frmDisplayErrors("Retrieve Response Errors", True, True, , mlstBLLErrors)
            frmErrors.ShowDialog()
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

End Class
