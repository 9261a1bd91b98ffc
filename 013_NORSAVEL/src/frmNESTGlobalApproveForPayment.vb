' Lets the user pick a section, pay frequency, pay period and one or more companies, then sends a
' NEST approve-for-payment request for each selected company on a BackgroundWorker and afterwards
' polls pending approve-for-payment transactions for their responses. Form load fills the lookups
' in a fixed order, and changing the section or pay frequency refills the list that depends on it.
' The enrol click resets the shared success flag and message list, packs the screen values into an
' object array and starts the worker. The worker writes status text, failures and messages into
' form fields, which the progress and completion handlers read on the UI thread to update the
' loading panel.
Imports System.ComponentModel
Imports BRASAVEL
Imports BRASAVEL.clsEnum
Imports DORVAVO.Datasets.Extended
Imports DORVAVO.Datasets.Standard
Imports GalneRen.Generic
Imports GalneRen.Pensions.Enums

Public Class frmNESTGlobalApproveForPayment

    ''' <summary>
    ''' Created once per form instance; its handlers are attached in BackgroundWorkerSetup, and its
    ''' IsBusy state guards the enrol button against starting a second run.
    ''' </summary>
    Dim bw As New BackgroundWorker
    ''' <summary>
    ''' Status text written by the worker thread before each ReportProgress call and read by
    ''' bw_Progress; it is shared through this field rather than passed as UserState.
    ''' </summary>
    Dim mstrCurrentProcess As String = ""
    ''' <summary>
    ''' Collects every failure and NEST message for one run; replaced with a new list on each click,
    ''' filled by the worker, and handed to the loading panel's error list on completion.
    ''' </summary>
    Private mlsBLLMessage As New List(Of clsBLLMessage)
    ''' <summary>
    ''' Cleared by the worker on any failure; it stays True only if every submission and poll
    ''' succeeded, and bw_Completed checks it before looking for pending responses.
    ''' </summary>
    Private mblnSuccess As Boolean = True
    ''' <summary>
    ''' Set at the end of Populate so that cboSection_SelectedIndexChanged skips its default company
    ''' selection while the controls are first being filled.
    ''' </summary>
    Private mblnLoaded As Boolean = False

#Region "Form Load Actions"

    Private Sub FormLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim objDesign As NORMEVEX.Design.clsDesign = New NORMEVEX.Design.clsDesign
        Dim objDirtyHandler As New NORMEVEX.clsDirtyHandler(Me.pnlFooter)
        Try
            'Setup design for this screen
            objDesign.SetFormDesign(Me)

            'Display Icon in top left of main form
            DisplayFormIcon(Me)
            Initialise()
            ' Attached only after Initialise has filled the controls.
            objDirtyHandler.SetDirtyHandler(Me)

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    Private Function Initialise()
        Dim blnSuccess As Boolean = True
        Try
            'Display Icon in top left of main form
            DisplayFormIcon(Me)

            'Populate all lookup and constants
            Populate()

            'Enable/Disable controls on screen
            EnableControls()

            'Setup background worker
            BackgroundWorkerSetup()

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
        Return blnSuccess
    End Function

    Private Function BackgroundWorkerSetup()

        bw.WorkerReportsProgress = True
        bw.WorkerSupportsCancellation = True

        'Initialise Worker
        bw.WorkerReportsProgress = True
        bw.WorkerSupportsCancellation = True

        'Add all Event Handlers
        AddHandler bw.DoWork, AddressOf bw_Work
        ' Handlers are attached here rather than with Handles, so this must run only once per
        ' form; a second call would attach each handler again and every event would be handled
        ' twice.
        AddHandler bw.ProgressChanged, AddressOf bw_Progress
        AddHandler bw.RunWorkerCompleted, AddressOf bw_Completed

        Return True
    End Function

    ''' <summary>
    ''' Fills the section first, then companies and pay frequencies, and pay periods last because
    ''' PopulatePayPeriods reads the frequency text set by PopulatePayFrequencies. Each helper
    ''' catches its own exceptions, so mblnLoaded is set even when one of them fails.
    ''' </summary>
    Private Function Populate() As Boolean
        Dim blnSuccess As Boolean = True
        Try
            PopulateSection()
            PopulateCompanyList()
            PopulatePayFrequencies()
            PopulatePayPeriods()
            mblnLoaded = True
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
        Return blnSuccess
    End Function

    Private Function PopulateCompanyList() As Boolean
        'Parameter/Variable declaration
        Dim blnSuccess As Boolean = True

        ' Object/Classes declaration
        Dim objListBox As New NORMEVEX.clsListBox

        ' Local variable declaration(s)
        Dim blnReturn As Boolean
        Try
            objListBox.lstControl = Me.lstCompanies
            ' After filling, the selection is cleared and the current company is then selected by
            ' its key, so it is preselected when the screen opens.
            If objListBox.PopulateCompanies(objListBox, DORVAVO.clsEnum.enmCompanyKeyFieldsOrder.CompanyName) = True Then
                Me.lstCompanies.ClearSelected()
                Me.lstCompanies.SelectedValue = gobjGlobalData.CurrentCompany.PKCompany
            Else
                blnSuccess = False
            End If
        Catch exThrown As Exception
            gobjMessage.DisplayExceptionError(exThrown)
        End Try
        Return blnReturn
    End Function

    Private Function PopulateSection() As Boolean
        'Parameter/Variable declaration
        Dim blnSuccess As Boolean = True

        ' Object/Classes declaration
        Dim objComboBox As New NORMEVEX.clsComboBox

        ' Local variable declaration(s)
        Dim blnReturn As Boolean

        Try
            objComboBox.cboControl = Me.cboSection

            If objComboBox.PopulateSections(objComboBox) = True Then
                ' Defaults the section to the current company's section; changing the selected
                ' value can raise cboSection_SelectedIndexChanged, which is why that handler
                ' checks mblnLoaded.
                Me.cboSection.SelectedValue = gobjGlobalData.CurrentCompany.FKSection
            Else
                blnSuccess = False
            End If
        Catch exThrown As Exception
            gobjMessage.DisplayExceptionError(exThrown)
        End Try
        Return blnReturn
    End Function

    Private Function PopulatePayFrequencies()
        'Variable/Parameter declaration
        Dim blnSuccess As Boolean = True
        'Object/Class creation
        Dim objComboBox As New NORMEVEX.clsComboBox
        Try
            objComboBox.cboControl = Me.cboPayFrequency
            objComboBox.PopulateLUPayFrequencys(objComboBox)

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
        Return blnSuccess
    End Function

    Private Function PopulatePayPeriods()
        Dim blnSuccess As Boolean = True

        'Object declaration
        Dim objComboBox As New NORMEVEX.clsComboBox
        Dim objSelection As New GalneRen.Payroll.clsSelection
        Dim objPayFrequency As New GalneRen.Payroll.clsPayFrequency

        Dim enmPayFrequency As GalneRen.Payroll.Enums.PayFrequency
        Try

            'Populate the pay period combo box
            objComboBox.cboControl = Me.cboPayPeriod

            ' Converts the frequency shown in cboPayFrequency from its description text into the
            ' enum, so the pay periods always follow the displayed frequency; this is also why
            ' cboPayFrequency_SelectedIndexChanged calls this method.
            objPayFrequency.GetPayFrequencyEnumFromDescription(Me.cboPayFrequency.Text, True, enmPayFrequency)
            objSelection.enmPayFrequency = enmPayFrequency
            objSelection.intFKCompany = gobjGlobalData.CurrentCompany.PKCompany

            objComboBox.PopulatePayPeriods(objComboBox, enmPayFrequency, Nothing)
            ' The selection carries both the frequency and the current company, so
            ' SetPopularPayPeriod can choose a default period for this company once the list is
            ' filled.
            objComboBox.SetPopularPayPeriod(objComboBox, objSelection)

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
        Return blnSuccess
    End Function
#End Region

#Region "Enable/Disable Controls"
    Private Function EnableControls() As Boolean
        Dim blnSuccess As Boolean = True
        Dim blnReturn As Boolean
        Try
            ' The loading panel stays hidden until a run starts in btnEnrolWorkers_Click.
            Me.LoadingPanel.Visible = False

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
        Return blnReturn
    End Function
#End Region
#Region "Main Screen Control Events"

    'close the screen
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub cboSection_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSection.SelectedIndexChanged

        PopulateCompanyList()

        'Set default selection to current company if possible, otherwise first in the list
        If mblnLoaded = True Then
            ' Example: if the current company's section is 3 and section 3 is picked, the current
            ' company is reselected; picking any other section selects the first company instead,
            ' and an empty list is left with nothing selected.
            If Me.cboSection.SelectedValue = gobjGlobalData.CurrentCompany.FKSection Then
                Me.lstCompanies.SelectedValue = gobjGlobalData.CurrentCompany.PKCompany
            ElseIf Me.lstCompanies.Items.Count > 0 Then
                Me.lstCompanies.SelectedIndex = 0
            End If
        End If

    End Sub

    Private Sub cboPayFrequency_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPayFrequency.SelectedIndexChanged
        ' Keeps the pay period list in step with the chosen frequency.
        PopulatePayPeriods()
    End Sub

    Private Sub btnEnrolWorkers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnrolWorkers.Click
        Dim lstDataRowList As New List(Of DataRowView)
        Dim varArguments As Object()
        Try
            ' RunWorkerAsync throws if the worker is still running, so a click during a run is
            ' ignored.
            If bw.IsBusy <> True Then
                ' Start the asynchronous operation.
                Me.LoadingPanel.Visible = True
                Me.LoadingPanel.MessagePanelVisible = True
                ' Both are reset here because the worker only ever clears the flag and appends to
                ' the list; without this, a failure from an earlier run would carry over into this
                ' one.
                mblnSuccess = True
                mlsBLLMessage = New List(Of clsBLLMessage)

                'Convert List to List of Data Row Views so it can be passed back 
                lstDataRowList = Me.lstCompanies.SelectedItems.OfType(Of DataRowView)().ToList()

                'Put variables in an object array
                varArguments = {Me.cboPayPeriod.Text, Me.cboPayFrequency.SelectedValue, lstDataRowList}

                ' The worker reads the three array elements by position, so their order here must
                ' match the indexes used in bw_Work. The selected rows were copied into a list on
                ' the UI thread, so the worker never touches the ListBox.
                bw.RunWorkerAsync(varArguments)
            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Runs on a thread-pool thread, so it must not touch controls; it reports only through the
    ''' shared fields and ReportProgress.
    ''' </summary>
    Private Sub bw_Work(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        ' Do some time-consuming work on this thread.
        Dim objWorker As BackgroundWorker = CType(sender, BackgroundWorker)
        Dim objdrvCompany As DataRowView
        Dim objdrAccessLoginByAccountTypeForCompany As dstxAccountLoginByAccountTypeForCompany.spxSelectAccountLoginByAccountTypeForCompanyRow
        Dim objdtAccessLoginByAccountTypeForCompany As New dstxAccountLoginByAccountTypeForCompany.spxSelectAccountLoginByAccountTypeForCompanyDataTable

        Dim objdrCompany As dstCompany.tblCompanyRow
        Dim href As String = ""
        Dim encrypt As New clsEncryption
        Dim lstSelectedCompanies As New List(Of DataRowView)
        Dim lngFKSection As Integer
        Dim lngPayPeriod As Integer
        Dim lngCounter As Integer = 0

        ' Objects
        Dim objNEST As New NorteTor.NEST.NESTApproveForPayment.clsNESTApproveForPayment
        Dim objAccount As New clsAccount
        Dim objNestTransaction As New clsNestTransaction
        Dim dtNESTTransactions As New dstNestTransaction.tblNestTransactionDataTable
        Dim objCompany As New clsCompany
        Dim dtCompany As New dstCompany.tblCompanyDataTable
        Dim drNestTransaction As dstNestTransaction.tblNestTransactionRow

        Dim blnReturn As Boolean

        ' Cancellation is checked only once, before any work starts; once the loops begin they run
        ' to the end.
        If bw.CancellationPending = True Then
            e.Cancel = True
        Else
            Try

                ' Convert.ToInt32 throws on text that is not a number, and the Catch below turns
                ' that into an error message and a failed run.
                lngFKSection = Convert.ToInt32(e.Argument(0))
                lngPayPeriod = Convert.ToInt32(e.Argument(1))
                lstSelectedCompanies = CType(e.Argument(2), List(Of DataRowView))

                mstrCurrentProcess = "Submitting Workers to NEST..."
                ' The values 0, 50 and 100 mark the stage rather than a percentage; bw_Progress
                ' ignores them and shows mstrCurrentProcess, for example "Submitting 2 of 5".
                ' Because progress is posted to the UI thread, the text read there may already
                ' belong to a later step.
                bw.ReportProgress(0)

                'Loop through selected companies
                For Each objdrvCompany In lstSelectedCompanies
                    lngCounter += 1
                    mstrCurrentProcess = "Submitting " & lngCounter.ToString & " of " & lstSelectedCompanies.Count.ToString
                    bw.ReportProgress(50)

                    'populate login details for NEST
                    'Checks for the login details of the company and if no login is returned then error message should be returned
                    blnReturn = objAccount.GetRowsByAccountTypeForCompany(objdrvCompany.Item(0), GalneRen.Payroll.Enums.AccountType.NEST, objdtAccessLoginByAccountTypeForCompany)
                    ' A True result from the login lookup is taken to mean at least one row, so
                    ' Rows(0) is used as this company's NEST login. Item(0) of each selected row
                    ' serves as the company key and Item(1) as its name in the error message.
                    If blnReturn = True Then
                        objdrAccessLoginByAccountTypeForCompany = CType(objdtAccessLoginByAccountTypeForCompany.Rows(0), dstxAccountLoginByAccountTypeForCompany.spxSelectAccountLoginByAccountTypeForCompanyRow)
                        ' The stored username and password are combined by EncodeUsernamePassword
                        ' into the credential value passed to each NEST call.
                        href = clsEncryption.EncodeUsernamePassword(objdrAccessLoginByAccountTypeForCompany.strUsername, objdrAccessLoginByAccountTypeForCompany.strPassword)
                        ' The result is negated, so blnReturn True here means the submission
                        ' failed.
                        blnReturn = Not (objNEST.SubmitApproveForPayment(lngFKSection, objdrvCompany.Item(0), lngPayPeriod, 0, 0, href, mlsBLLMessage))
                        If blnReturn = True Then
                            mblnSuccess = False
                        End If
                        ' A fresh table per company keeps Rows(0) from holding an earlier
                        ' company's login on the next pass.
                        objdtAccessLoginByAccountTypeForCompany = New dstxAccountLoginByAccountTypeForCompany.spxSelectAccountLoginByAccountTypeForCompanyDataTable
                    Else
                        mblnSuccess = False
                        mlsBLLMessage.Add(New clsBLLMessage(CStr("Company '" + objdrvCompany.Item(1) + " does not have NEST login details configured."), enmMessageType.Error))
                    End If
                Next
                ' Restarts the count so the retrieval messages read "Retrieving 1 of n".
                lngCounter = 0
                'Retrieve the Nest Transactions to check its Acknowledgement ID, Current Company's login and retrieve its response  
                blnReturn = objNestTransaction.GetRowsBySubmissionTypeAndStatus(NESTSubmissionType.ApprovePayment, NESTSubmissionStatus.Pending, dtNESTTransactions)
                ' This covers every approve-for-payment transaction still pending, for any
                ' company, not only those selected on screen.
                If blnReturn = True Then
                    For Each drNestTransaction In dtNESTTransactions.Rows
                        lngCounter += 1
                        mstrCurrentProcess = "Retrieving " & lngCounter.ToString & " of " & dtNESTTransactions.Rows.Count.ToString
                        bw.ReportProgress(100)
                        ' A new table before each lookup, for the same reason as in the submission
                        ' loop.
                        objdtAccessLoginByAccountTypeForCompany = New dstxAccountLoginByAccountTypeForCompany.spxSelectAccountLoginByAccountTypeForCompanyDataTable
                        blnReturn = objAccount.GetRowsByAccountTypeForCompany(drNestTransaction.lngFKCompany, GalneRen.Payroll.Enums.AccountType.NEST, objdtAccessLoginByAccountTypeForCompany)
                        If blnReturn = True Then
                            objdrAccessLoginByAccountTypeForCompany = CType(objdtAccessLoginByAccountTypeForCompany.Rows(0), dstxAccountLoginByAccountTypeForCompany.spxSelectAccountLoginByAccountTypeForCompanyRow)
                            href = clsEncryption.EncodeUsernamePassword(objdrAccessLoginByAccountTypeForCompany.strUsername, objdrAccessLoginByAccountTypeForCompany.strPassword)
                            ' Polls by the acknowledgement ID stored on the transaction, using
                            ' that transaction's own company login; negated as above, so True
                            ' means the poll failed.
                            blnReturn = Not (objNEST.PollUpdateApproveForPaymentResponse(drNestTransaction.lngAcknowledgementId, href, False, mlsBLLMessage))
                            If blnReturn = True Then
                                mblnSuccess = False
                            End If
                        Else
                            dtCompany = New dstCompany.tblCompanyDataTable
                            ' Without a login, the company row is fetched only to name the company
                            ' in the error; if that also fails, the message falls back to the key,
                            ' for example "Company PK'42 does not have NEST login details
                            ' configured.".
                            blnReturn = objCompany.GetCompanyRow(drNestTransaction.lngFKCompany, dtCompany)
                            If blnReturn = True Then
                                objdrCompany = CType(dtCompany.Rows(0), dstCompany.tblCompanyRow)
                                mblnSuccess = False
                                mlsBLLMessage.Add(New clsBLLMessage("Company '" & objdrCompany.strCompanyName & " does not have NEST login details configured.", enmMessageType.Error))
                            Else
                                mblnSuccess = False
                                mlsBLLMessage.Add(New clsBLLMessage("Company PK'" & drNestTransaction.lngFKCompany.ToString & " does not have NEST login details configured.", enmMessageType.Error))
                            End If
                        End If
                    Next
                End If
            Catch ex As Exception
                ' Exceptions are handled here, so they never reach RunWorkerCompleted as e.Error;
                ' they are recorded in the message list and the success flag is cleared instead.
                mblnSuccess = False
                mlsBLLMessage.Add(New clsBLLMessage(ex.Message, enmMessageType.Error))
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Runs on the UI thread; it shows the shared status text and forces the panel to repaint.
    ''' </summary>
    Private Sub bw_Progress(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs)
        'Update textbox on screen
        Me.LoadingPanel.Message1 = mstrCurrentProcess
        Me.LoadingPanel.Refresh()
        Me.LoadingPanel.refreshControls()
    End Sub

    ''' <summary>
    ''' Runs on the UI thread after bw_Work ends. The checks run in order and the first match
    ''' decides the outcome: cancelled, an unhandled worker error, a failure recorded by the worker,
    ''' then responses still pending; only when none of these applies is the run treated as a full
    ''' success.
    ''' </summary>
    Private Sub bw_Completed(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        ' Show/Hide Controls here e.g. DISABLE EnrolWorkers Button here and so on.
        Dim clsResponseHelper As New NorteTor.NEST.clsNestHelper.clsMethods
        Dim strResponseArgument As String = ""
        Try
            If e.Cancelled = True Then
                Me.LoadingPanel.processFailed("Submission Failed")
                Me.LoadingPanel.ErrorList = mlsBLLMessage
            ElseIf Not e.Error Is Nothing Then
                Me.LoadingPanel.processFailed("Submission Failed")
                mlsBLLMessage.Add(New clsBLLMessage(e.Error.Message.ToString & " - " & e.Error.InnerException.ToString, enmMessageType.Error))
                Me.LoadingPanel.ErrorList = mlsBLLMessage
            ElseIf Me.mblnSuccess = False Then
                Me.LoadingPanel.processFailed("Submission Failed")
                Me.LoadingPanel.ErrorList = mlsBLLMessage
            ElseIf clsResponseHelper.IsMessageListPendingResponse(mlsBLLMessage, strResponseArgument) = True Then
                Me.LoadingPanel.processComplete("Successfully Sent and Awaiting Processing",
                                                "Go to Auto Enrolment > Retrieve Pending Submissions",
                                                strResponseArgument)
            Else
                Me.LoadingPanel.processComplete("Approve for Payment Successful", "", "")
                ' The button is hidden only on full success, so after every other outcome it stays
                ' available for another attempt.
                Me.btnEnrolWorkers.Visible = False
            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

#End Region

End Class
