' Lists pending NEST submissions in a grid and polls for the response to each one, writing a
' status text into each row. On load the form applies its design, registers the background
' worker's DoWork handler (which also calls PollResponse), fills the grid and then sets control
' visibility from the grid's row count. Polling looks up each row's company NEST login, encodes
' it, sends the row's acknowledgement id to the poll class chosen by the row's "Submission Type",
' and then sorts the result into a status. Messages from failed rows build up in mlstBLLErrors,
' which the View Errors button shows in a separate form.
Imports TelreNia1718
Imports DORVAVO.Datasets.Extended.dstxAccountLoginByAccountTypeForCompany
Imports BRASAVEL
Imports GalneRen
Imports GalneRen.Generic
Imports NorteTor.NEST
Public Class frmNESTGlobalRetrieveResponses
    ''' <summary>
    ''' Worker that is set up with cancellation and progress reporting. Its DoWork handler, bw_Work,
    ''' runs the same PollResponse routine as the poll button.
    ''' </summary>
    Dim bw As New System.ComponentModel.BackgroundWorker

    Dim mstrCurrentProcess As String = ""
    ''' <summary>
    ''' Gathers the BLL messages of every row that ends as "Failed", whether the poll call returned
    ''' False or returned True with unrecognised messages. btnViewErrors_Click passes this list to
    ''' the errors form.
    ''' </summary>
    Dim mlstBLLErrors As New List(Of clsBLLMessage)

    'On Form Load
    Private Sub FormLoad(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The form design is applied before any data is loaded, so the visibility changes made
        ' later are not overwritten by the design step.
        Dim objDesign As New NORMEVEX.Design.clsDesign
        objDesign.SetFormDesign(Me)

        'call background worker set up
        Call Initalize()

        ' Must run before EnableControls, which chooses its layout from the number of rows this
        ' step loads into dgvNestResults.
        Call Populate()

        ' Enable all necessary controls for data entry
        Call EnableControls()
    End Sub

    ''' <summary>
    ''' Sets the default layout: the authentication panel is hidden and the poll button and results
    ''' panel are shown, then the grid is filled. blnReturn is never set to False, so the function
    ''' returns True even when an exception was shown.
    ''' </summary>
    Private Function Populate()
        Dim blnReturn As Boolean = True

        Try
            btnViewErrors.Visible = False
            pnlAuthentication.Visible = False
            btnPollResponses.Visible = True
            pnlResults.Visible = True

            Call PopulateDGV()
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        Finally

        End Try
        Return blnReturn
    End Function

    ' Set up the background worker
    Private Function BackgroundWorkerSetup()
        ' Set up properties of the background worker and register the event handlers.
        bw.WorkerReportsProgress = True
        bw.WorkerSupportsCancellation = True
        bw.WorkerReportsProgress = True
        bw.WorkerSupportsCancellation = True
        AddHandler bw.DoWork, AddressOf bw_Work

        Return True
    End Function

    ''' <summary>
    ''' Points a grid helper at dgvNestResults, loads the pending NEST responses into it and fits
    ''' the grid height to the rows. Errors are shown to the user and not rethrown.
    ''' </summary>
    Private Function PopulateDGV()
        Dim blnReturn As Boolean = True

        Dim objGrid As New NORMEVEX.clsDataGridView

        Try
            objGrid.dgvControl = dgvNestResults

            objGrid.PopulateNESTPendingResponses(objGrid)
            objGrid.ResizeDatagridHeight(objGrid)
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        Finally

        End Try

        Return blnReturn
    End Function

    ''' <summary>
    ''' Returns a Boolean, boxed as Object, that callers test with If. On success the first login
    ''' row found for the company and the NEST account type is copied into the ByRef username and
    ''' password. On failure those arguments keep the values they had when passed in.
    ''' </summary>
    Private Function GetAuthenticationDetails(ByVal lngPKCompany As Integer, ByRef strUsername As String, ByRef strPassword As String) As Object
        Dim blnReturn As Boolean = True

        Dim objRowAccountLogin As spxSelectAccountLoginByAccountTypeForCompanyRow
        Dim objTableAccountLogin As spxSelectAccountLoginByAccountTypeForCompanyDataTable
        Dim objBLLAccount As New BRASAVEL.clsAccount

        'assign new datatable object
        objTableAccountLogin = New spxSelectAccountLoginByAccountTypeForCompanyDataTable

        Try

            'Attempt to retrieve rows for the NEST account type and company primary key. If successful populate datatable with data
            If objBLLAccount.GetRowsByAccountTypeForCompany(lngPKCompany, GalneRen.Payroll.Enums.AccountType.NEST, objTableAccountLogin) Then
                ' Only the first row is used. If the lookup reports success but the table is
                ' empty, this line throws, and the Catch below turns that into False after showing
                ' the error.
                objRowAccountLogin = objTableAccountLogin.Rows(0)
                strUsername = objRowAccountLogin.strUsername
                strPassword = objRowAccountLogin.strPassword
                blnReturn = True
            Else
                blnReturn = False
            End If


        Catch ex As Exception
            blnReturn = False
            gobjMessage.DisplayExceptionError(ex)
        Finally

        End Try

        Return blnReturn
    End Function

    ''' <summary>
    ''' Works through every grid row in order. For each row it marks the row "Processing", fetches
    ''' and encodes the company credentials, calls the poll method for the row's submission type
    ''' with the shared objList, and then replaces the status with the outcome. Rows whose
    ''' credentials cannot be found are marked as an authentication failure and are not polled.
    ''' </summary>
    Private Function PollResponse()
        'Initalize Values
        Dim blnResult As Boolean = True

        Dim objNestEnrolWorkersPoll As New NESTEnrolWorkers.clsNestEnrolWorkers
        Dim objNestUpdateContributionsOBJ As New NestUpdateContributions.clsNestUpdateContributions
        Dim objMethodsPollResponse As NorteTor.NEST.clsNestHelper.clsMethods
        Dim strAuthenticationMessage As String = ""
        Dim strUsername As String = ""
        Dim strPassword As String = ""
        Dim strEncodedPassword As String
        Dim lngPKCompany As Integer
        Dim objNestSetupNewEmployer As New NESTSetupNewEmployer.clsNESTSetupNewEmployer
        Dim objNestSetupTU As New NestRetrieveCurrentSetupDetails.clsNestRetrieveCurrentSetupDetails
        Dim objNestRetrieveOptOuts As New NestRetrieveOptOuts.clsRetrieveOptOuts
        Dim objRetrieveStoppedContributions As New NestRetrieveMemberNotifiedStoppedContributions.NESTRetrieveMemberNotifiedStoppedContributions
        Dim objNestRetrieveSchedules As New NESTRetrieveSchedules.clsNESTRetrieveSchedules
        Dim objNESTApprovePayment As New NESTApproveForPayment.clsNESTApproveForPayment
        Dim objLUPayFrequency As New clsLUPayFrequency
        Dim objList As New List(Of clsBLLMessage)
        Dim objEncryption As New clsEncryption

        'assume this is successful
        Dim blnHasUnsuccessfulSubmissions As Boolean = False
        ' Read once before the loop, so every row is polled with the same expected-date setting.
        Dim blnUseExpectedReponseDate As Boolean = True

        objMethodsPollResponse = New NorteTor.NEST.clsNestHelper.clsMethods

        Try
            'perform any neccessary pre checks 
            blnUseExpectedReponseDate = chkUseExpectedDate.Checked

            For Each objGridRow In dgvNestResults.Rows
                ' Cleared for each row so that only this row's messages are classified. Because
                ' AddRange copies the elements into mlstBLLErrors, clearing here does not remove
                ' errors already collected.
                objList.Clear()
                'set the message base in the grid
                objGridRow.Cells("Submission Status").Value = "Processing"

                'Get Company details
                lngPKCompany = objGridRow.Cells("lngFKCompany").Value

                ' Get the authentication details
                ' And check if we have them all
                If GetAuthenticationDetails(lngPKCompany, strUsername, strPassword) Then

                    'Encode the password
                    strEncodedPassword = clsEncryption.EncodeUsernamePassword(strUsername, strPassword)

                    'Branch based on what process we are polling for
                    If objGridRow.Cells("Submission Type").Value = "Contributions" Then
                        'Update Contributions
                        blnResult = objNestUpdateContributionsOBJ.PollUpdateContributions(objGridRow.Cells("lngAcknowledgementId").value, strEncodedPassword, blnUseExpectedReponseDate, True, objList)

                        ' Check to see if we are automatically approving contributions for payment
                        If blnResult And chkAutomaticallyApproveForPayments.Checked Then
                            ' Runs only when the contributions poll succeeded and the auto-approve
                            ' box is ticked. It overwrites blnResult, so a failed approval marks
                            ' the row as Failed and its messages are appended to objList for the
                            ' same row.
                            blnResult = objNESTApprovePayment.SubmitApproveForPaymentUsingAknowledgementID(objGridRow.Cells("lngAcknowledgementId").value, strEncodedPassword, objList)
                        End If

                    ElseIf objGridRow.Cells("Submission Type").Value = "Enrol Workers" Then
                        'Update Enrol workers
                        blnResult = objNestEnrolWorkersPoll.PollEnrolWorkers(objGridRow.Cells("lngAcknowledgementId").value, strEncodedPassword, blnUseExpectedReponseDate, True, objList)


                    ElseIf objGridRow.Cells("Submission Type").Value = "Set Up New Employer" Then
                        'Setup new employer
                        blnResult = objNestSetupNewEmployer.PollSetupNewEmployer(objGridRow.Cells("lngAcknowledgementId").value, strEncodedPassword, blnUseExpectedReponseDate, objList)


                    ElseIf objGridRow.Cells("Submission Type").Value = "Current Setup Details" Then
                        'Retrieve Current Setup Details
                        blnResult = objNestSetupTU.PollRetrieveCurrentSetupDetails(objGridRow.Cells("lngAcknowledgementId").value, strEncodedPassword, blnUseExpectedReponseDate, lngPKCompany, objList)

                    ElseIf objGridRow.Cells("Submission Type").Value = "Retrieve Opt-Outs" Then
                        'Retrieve Retrieve Opt-Outs
                        blnResult = objNestRetrieveOptOuts.PollRetrieveOptOuts(objGridRow.Cells("lngAcknowledgementId").value, strEncodedPassword, blnUseExpectedReponseDate, lngPKCompany, objList)

                    ElseIf objGridRow.Cells("Submission Type").Value = "Retrieve Stopped Contributions" Then
                        'Retrieve Retreive Stopped Contributions/Ceased contributions
                        blnResult = objRetrieveStoppedContributions.PollRetrieveStoppedContributions(objGridRow.Cells("lngAcknowledgementId").value, strEncodedPassword, blnUseExpectedReponseDate, lngPKCompany, objList)

                    ElseIf objGridRow.Cells("Submission Type").Value = "Retrieve Schedules" Then
                        'Retrieve Retreive Schedules
                        blnResult = objNestRetrieveSchedules.PollRetrieveSchedules(objGridRow.Cells("lngAcknowledgementId").value, strEncodedPassword, blnUseExpectedReponseDate, lngPKCompany, objList)

                    End If

                    ' Classification order matters, because the first matching check wins. True
                    ' with no messages gives "Successful". True with messages is tested for
                    ' pending, then empty opt-outs, then empty ceased contributions, then waiting
                    ' for the expected time. Anything else, like a False result, becomes "Failed".
                    ' For example, a list that counts as both pending and waiting is shown as
                    ' "Pending".
                    If blnResult Then
                        If objList.Count > 0 Then
                            ' First check if the response is there yet (Waiting for completion time)
                            If objMethodsPollResponse.IsMessageListPendingResponse(objList, strAuthenticationMessage) Then
                                ' A pending row is not counted as unsuccessful, so it does not
                                ' cause the View Errors button to appear.
                                objGridRow.Cells("Submission Status").Value = "Pending"
                            ElseIf objMethodsPollResponse.IsOptOutEmpty(objList, strAuthenticationMessage) Then
                                objGridRow.Cells("Submission Status").Value = "No opt-out notices available"
                            ElseIf objMethodsPollResponse.IsCeasedContributionsEmpty(objList, strAuthenticationMessage) Then
                                objGridRow.Cells("Submission Status").Value = "No ceased contribution notices available"
                            ElseIf objMethodsPollResponse.IsMessageListWaitingForCompletionTime(objList, strAuthenticationMessage) Then
                                'check message for expected response time
                                objGridRow.Cells("Submission Status").Value = "Waiting for Expected Response Time"
                            Else
                                'if response not pending, then mark as error
                                objGridRow.Cells("Submission Status").Value = "Failed"
                                'flag that there are unsuccessful submissions
                                blnHasUnsuccessfulSubmissions = True
                                'Get all the BLL errors
                                mlstBLLErrors.AddRange(objList)
                            End If

                        Else
                            ' A successful call that returned no messages is the only path to
                            ' "Successful".
                            objGridRow.Cells("Submission Status").Value = "Successful"
                        End If
                    Else
                        'if BLL function returns false, then mark as error
                        objGridRow.Cells("Submission Status").Value = "Failed"
                        'flag that there are unsuccessful submissions
                        blnHasUnsuccessfulSubmissions = True
                        'Get all the BLL errors
                        mlstBLLErrors.AddRange(objList)
                    End If
                Else

                    'if the authentication details are not available, then mark as error
                    objGridRow.Cells("Submission Status").Value = "Authentation Failure"
                    'flag that there are unsuccessful submissions
                    blnHasUnsuccessfulSubmissions = True
                End If

            Next

            ' Runs only after every row has been processed. If any row failed, View Errors
            ' replaces the poll button, so the user sees the errors before polling again.
            imgPolling.Visible = False

            If blnHasUnsuccessfulSubmissions Then
                btnViewErrors.Visible = True
                btnPollResponses.Visible = False
            Else
                btnViewErrors.Visible = False
                btnPollResponses.Visible = True
            End If

        Catch ex As Exception
            ' An exception part-way through the loop leaves the remaining rows unpolled and skips
            ' the button and indicator updates above. Rows already handled keep their statuses.
            gobjMessage.DisplayExceptionError(ex)
        Finally

        End Try

        ' Holds only the result of the last row that called a poll method, not the combined result
        ' of all rows.
        Return blnResult
    End Function

    ''' <summary>
    ''' Shows the form icon and registers the worker's handler. Any exception here is swallowed
    ''' without a message, and the function returns True.
    ''' </summary>
    Private Function Initalize() As Object
        Dim blnReturn As Boolean = True
        'Call Initalize Controls

        Try
            DisplayFormIcon(Me)

            'call background worker set up
            Call BackgroundWorkerSetup()

        Catch ex As Exception
        End Try

        Return blnReturn
    End Function

    ''' <summary>
    ''' With no rows the grid, status label, poll button and both checkboxes are hidden, and the "no
    ''' submissions" label is shown instead. With rows, the grid and controls are shown, but the
    ''' auto-approve checkbox keeps whatever visibility it already had.
    ''' </summary>
    Private Function EnableControls() As Object
        Dim blnReturn As Boolean = True

        Try
            If dgvNestResults.Rows.Count = 0 Then
                dgvNestResults.Visible = False
                lblNoSubmissions.Visible = True
                lblResultStatus.Visible = False
                btnPollResponses.Visible = False
                chkUseExpectedDate.Visible = False
                chkAutomaticallyApproveForPayments.Visible = False
            Else
                dgvNestResults.Visible = True
                lblNoSubmissions.Visible = False
                lblResultStatus.Visible = True
                btnPollResponses.Visible = True
                chkUseExpectedDate.Visible = True
            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnReturn
    End Function

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Calls PollResponse directly, so polling runs on the UI thread and the form is busy until
    ''' every row is done.
    ''' </summary>
    Private Sub btnMainAction_Click(sender As Object, e As EventArgs) Handles btnPollResponses.Click
        'Start Polling
        PollResponse()
    End Sub

    ''' <summary>
    ''' Calls the same routine as the poll button. Here it runs on the worker's thread and reads and
    ''' writes the grid cells from that thread.
    ''' </summary>
    Private Sub bw_Work(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
        Call PollResponse()
    End Sub

    ''' <summary>
    ''' The panel's inputs must pass ValidateControl. Only then does the form switch to the results
    ''' layout, the same one Populate sets up.
    ''' </summary>
    Private Sub btnUseCredentials_Click(sender As Object, e As EventArgs) Handles btnUseCredentials.Click
        Dim objDesign As New NORMEVEX.Design.clsDesign

        If objDesign.ValidateControl(pnlAuthentication) Then
            pnlAuthentication.Visible = False
            btnPollResponses.Visible = True
            pnlResults.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Opens a modal errors window that can print and export, showing every message gathered in
    ''' mlstBLLErrors so far.
    ''' </summary>
    Private Sub btnViewErrors_Click(sender As Object, e As EventArgs) Handles btnViewErrors.Click
        Try
            Dim frmErrors As New NORMEVEX.frmDisplayErrors
            With frmErrors
                .blnAllowPrinting = True
                .blnAllowExporting = True
                .BLLMessages = mlstBLLErrors
                .strFormTitle = "Retrieve Response Errors"
                .ShowDialog()
            End With
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

End Class
