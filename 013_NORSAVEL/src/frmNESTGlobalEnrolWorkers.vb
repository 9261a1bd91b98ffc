' Lets the user pick a section, one or more companies, a pay frequency and a pay period, then
' submits NEST worker enrolments on a background thread and afterwards polls every pending NEST
' response-retrieval transaction. Load runs Initialise, which fills the lists, hides the loading
' panel and wires the worker's handlers. The enrol click resets the shared state, then packs the
' selections into an object array for bw_Work. The worker, progress and completion handlers share
' mstrCurrentProcess, mlsBLLMessage and mblnSuccess. The completion handler reads the flag and the
' messages to choose the final panel state.
Option Explicit On

Imports NORSAVEL.LoadingPanel
Imports NORMEVEX
Imports TelreNia1718
Imports GalneRen.Generic.Enums
Imports BRASAVEL
Imports GalneRen.Pensions
Imports DORVAVO

Public Class frmNESTGlobalEnrolWorkers
    Inherits System.Windows.Forms.Form


#Region "Declarations"

    ''' <summary>
    ''' Its handlers are attached in BackgroundWorkerSetup. The IsBusy check in
    ''' btnEnrolWorkers_Click stops a second run from starting while one is active.
    ''' </summary>
    Private bw As New System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' The worker thread writes this text before each ReportProgress call, and bw_Progress shows it
    ''' on the UI thread as the panel message.
    ''' </summary>
    Dim mstrCurrentProcess As String = ""
    ''' <summary>
    ''' Collects the messages from every submission, every poll and any exception in a run. On
    ''' failure it becomes the panel's ErrorList, and on success it is scanned for pending
    ''' responses. Each click replaces it with a new list.
    ''' </summary>
    Dim mlsBLLMessage As New List(Of clsBLLMessage)
    ''' <summary>
    ''' Set True at the start of each run and set False by any failed company, failed poll or
    ''' exception. Nothing sets it back to True until the next click.
    ''' </summary>
    Dim mblnSuccess As Boolean = True
    ''' <summary>
    ''' Becomes True at the end of the first Populate. Until then, PopulateSectionAndCompanyList
    ''' fills the section combo and the section-change handler skips its reselection.
    ''' </summary>
    Private mblnLoaded As Boolean = False


#End Region

    Private Sub FormLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim objDesign As New NORMEVEX.Design.clsDesign
        ' The dirty handler is attached only after Initialise has filled the controls.
        Dim objDirty As New clsDirtyHandler(Me.pnlFooter)

        Try

            objDesign.SetFormDesign(Me)
            Call DisplayFormIcon(Me)
            Call Initialise()

            objDirty.SetDirtyHandler(Me)

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)

        End Try

    End Sub

    ''' <summary>
    ''' Returns True even when something fails, because exceptions are shown to the user rather than
    ''' returned.
    ''' </summary>
    Private Function Initialise()

        Dim blnAns As Boolean = True

        Try

            Call DisplayFormIcon(Me)

            Call Populate()
            Call EnableControls()
            Call BackgroundWorkerSetup()

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)

        End Try

        Return blnAns

    End Function

    ''' <summary>
    ''' Called once from Initialise. Calling it again would attach each handler a second time, so
    ''' every worker event would run its handler twice.
    ''' </summary>
    Private Function BackgroundWorkerSetup()

        bw.WorkerReportsProgress = True
        bw.WorkerSupportsCancellation = True

        bw.WorkerReportsProgress = True
        bw.WorkerSupportsCancellation = True
        AddHandler bw.DoWork, AddressOf Me.bw_Work
        AddHandler bw.ProgressChanged, AddressOf Me.bw_Progress
        AddHandler bw.RunWorkerCompleted, AddressOf Me.bw_Completed

        Return True

    End Function

    ''' <summary>
    ''' Pay frequencies must be filled before pay periods, because PopulatePayPeriods reads
    ''' cboPayFrequency.Text. Each called method catches its own exceptions, so mblnLoaded is set
    ''' even if one of them fails.
    ''' </summary>
    Private Function Populate() As Boolean

        Dim blnAns As Boolean = True     ' Assume success

        Try

            Call PopulateSectionAndCompanyList()
            Call PopulatePayFrequencies()
            Call PopulatePayPeriods()

            mblnLoaded = True

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)

        End Try

        Return blnAns

    End Function

#Region "Populate Methods"

    ''' <summary>
    ''' On the first call it fills the section combo and preselects the current company's section.
    ''' On every call it refills the company list for the selected section and the current user,
    ''' then selects the current company.
    ''' </summary>
    Private Function PopulateSectionAndCompanyList() As Boolean

        Dim blnAns As Boolean = True
        Dim objCombo As New clsComboBox
        Dim objList As New clsListBox

        Try

            ' Later calls come from the section-change handler and need only the company list
            ' refreshed.
            If mblnLoaded = False Then
                objCombo.cboControl = Me.cboSection

                If objCombo.PopulateSections(objCombo) = True Then
                    Me.cboSection.SelectedValue = gobjGlobalData.CurrentCompany.FKSection
                Else
                    blnAns = False
                End If

            End If

            objList.lstControl = Me.lstCompanies

            ' The list is filtered by the section combo's value and the current user's key.
            If objList.PopulateCompaniesByUserAndSection(objList, CInt(Me.cboSection.SelectedValue), CInt(gobjGlobalData.CurrentUser.PKUser)) = True Then
                lstCompanies.ClearSelected()
                Me.lstCompanies.SelectedValue = gobjGlobalData.CurrentCompany.PKCompany
            Else
                blnAns = False
            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)

        End Try

    End Function

    Private Function PopulateSection() As Boolean

        Dim blnAns As Boolean = True     ' Assume success
        Dim objCombo As New clsComboBox

        Try


        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)

        End Try

    End Function

    Private Function PopulatePayFrequencies()

        Dim blnAns As Boolean = True     ' Assume success
        Dim objCombo As New clsComboBox

        Try

            objCombo.cboControl = Me.cboPayFrequency
            Call objCombo.PopulateLUPayFrequencys(objCombo)

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)

        End Try

        Return blnAns

    End Function

    ''' <summary>
    ''' Converts the frequency text to its enum, loads the matching pay periods, then lets
    ''' SetPopularPayPeriod choose a default using that frequency and the current company's key. The
    ''' selected companies in the list play no part here. Runs on load and on every frequency
    ''' change.
    ''' </summary>
    Private Function PopulatePayPeriods()

        Dim blnAns As Boolean = True     ' Assume success
        Dim objPayFrequency As GalneRen.Payroll.clsPayFrequency
        Dim objSelection As New GalneRen.Payroll.clsSelection
        Dim enmPayFrequency As GalneRen.Payroll.Enums.PayFrequency
        Dim objCombo As New clsComboBox

        objPayFrequency = New GalneRen.Payroll.clsPayFrequency

        Try

            objCombo.cboControl = Me.cboPayPeriod

            objPayFrequency.GetPayFrequencyEnumFromDescription(Me.cboPayFrequency.Text, True, enmPayFrequency)
            objSelection.enmPayFrequency = enmPayFrequency
            objSelection.intFKCompany = CInt(gobjGlobalData.CurrentCompany.PKCompany)
            Call objCombo.PopulatePayPeriods(objCombo, enmPayFrequency, Nothing)
            Call objCombo.SetPopularPayPeriod(objCombo, objSelection)


        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)

        End Try

        Return blnAns

    End Function


#End Region

    Private Function EnableControls() As Boolean

        Dim blnAns As Boolean = True

        Try

            'Hide the loading panel
            Me.LoadingPanel.Visible = False

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)

        End Try

    End Function


    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' During the first Populate, mblnLoaded is still False, so events raised then only refresh the
    ''' list. Once loaded, the current company is reselected when its own section is chosen,
    ''' otherwise the first company is selected, if there is one.
    ''' </summary>
    Private Sub cboSection_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSection.SelectedIndexChanged

        PopulateSectionAndCompanyList()

        If mblnLoaded = True Then
            If Me.cboSection.SelectedValue = gobjGlobalData.CurrentCompany.FKSection Then
                Me.lstCompanies.SelectedValue = gobjGlobalData.CurrentCompany.PKCompany
            Else
                If Me.lstCompanies.Items.Count > 0 Then
                    Me.lstCompanies.SelectedIndex = 0    ' first in the list
                End If
            End If
        End If

    End Sub

    Private Sub cboPayFrequency_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPayFrequency.SelectedIndexChanged
        PopulatePayPeriods()
    End Sub

    Private Sub btnEnrolWorkers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnrolWorkers.Click

        Dim lstDataRowView As New List(Of DataRowView)

        Try

            ' Clicks made while a run is in progress are ignored.
            If Not bw.IsBusy Then

                Me.LoadingPanel.Visible = True
                Me.LoadingPanel.MessagePanelVisible = True

                mblnSuccess = True
                mlsBLLMessage = New List(Of clsBLLMessage)

                ' The selected rows are copied into a plain list so the worker reads the list
                ' rather than the ListBox.
                lstDataRowView = Me.lstCompanies.SelectedItems.OfType(Of DataRowView).ToList

                ' bw_Work unpacks this array by position: index 0 is the pay period text, 1 is the
                ' frequency value and 2 is the selected company rows.
                Dim arr(2) As Object
                arr(0) = Me.cboPayPeriod.Text
                arr(1) = Me.cboPayFrequency.SelectedValue
                arr(2) = lstDataRowView
                bw.RunWorkerAsync(arr)

            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Runs two phases. First, each selected company's NEST login is looked up, encoded and used to
    ''' submit enrolments. Then every pending RetrieveResponses transaction is polled with its own
    ''' company's login. Per-item failures are recorded as messages and the loop continues. An
    ''' exception ends the whole run. Percentages 0, 50 and 100 only mark the phase; the counts are
    ''' in the text.
    ''' </summary>
    Private Sub bw_Work(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)

        Dim objWorker As System.ComponentModel.BackgroundWorker = CType(sender, System.ComponentModel.BackgroundWorker)
        Dim lngCompanyPKValue As Integer
        Dim intPayPeriodPKValue As Integer
        Dim strEncodedUsernamePassword As String = ""
        Dim objEncryption As New GalneRen.Generic.clsEncryption
        Dim lstSelectedCompanies As New List(Of DataRowView)
        Dim counter As Integer = 0

        Dim nestEnrolWorkers As New NorteTor.NEST.NESTEnrolWorkers.clsNestEnrolWorkers
        Dim objAccount As New BRASAVEL.clsAccount
        Dim dstAccount As New DORVAVO.Datasets.Extended.dstxAccountLoginByAccountTypeForCompany.spxSelectAccountLoginByAccountTypeForCompanyDataTable
        Dim drAccount As DORVAVO.Datasets.Extended.dstxAccountLoginByAccountTypeForCompany.spxSelectAccountLoginByAccountTypeForCompanyRow
        Dim objNestTransaction As New BRASAVEL.clsNestTransaction
        Dim dstNestTransaction As New DORVAVO.Datasets.Standard.dstNestTransaction.tblNestTransactionDataTable
        Dim drNestTransaction As DORVAVO.Datasets.Standard.dstNestTransaction.tblNestTransactionRow
        Dim objCompany As New BRASAVEL.clsCompany
        Dim dstCompany As New DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable
        Dim drCompany As DORVAVO.Datasets.Standard.dstCompany.tblCompanyRow


        ' Do final checks for cancellation and then begin the actual work of the thread.
        ' N.B. it is assumed that the actual work is performed synchronously!
        If bw.CancellationPending = True Then

            e.Cancel = True

        Else

            Try

                ' These positions match the array built in btnEnrolWorkers_Click. A failed
                ' conversion throws and is handled by the Catch below.
                lngCompanyPKValue = Convert.ToInt32(e.Argument(0))
                intPayPeriodPKValue = Convert.ToInt32(e.Argument(1))
                lstSelectedCompanies = CType(e.Argument(2), List(Of DataRowView))

                mstrCurrentProcess = "Submitting Workers to NEST..."

                bw.ReportProgress(0)

                For Each item In lstSelectedCompanies

                    counter = counter + 1
                    ' For example, the third of five selected companies shows "Submitting 3 of 5".
                    mstrCurrentProcess = "Submitting " & counter.ToString & " of " & lstSelectedCompanies.Count.ToString

                    bw.ReportProgress(50)

                    ' item(0) is used as the company key and item(1) as the company name in the
                    ' error message.
                    If objAccount.GetRowsByAccountTypeForCompany(CInt(item(0)), GalneRen.Payroll.Enums.AccountType.NEST, dstAccount) = True Then

                        ' When a company has several NEST login rows, only the first is used.
                        drAccount = dstAccount.Rows(0)

                        ' Encode the account login details 
                        strEncodedUsernamePassword = GalneRen.Generic.clsEncryption.EncodeUsernamePassword(drAccount.strUsername, drAccount.strPassword)

                        ' A False result is recorded in mblnSuccess, and the loop goes on to the
                        ' next company.
                        If nestEnrolWorkers.SubmitEnrolWorkers(lngCompanyPKValue, CInt(item(0)), intPayPeriodPKValue, strEncodedUsernamePassword, True, mlsBLLMessage) = False Then
                            mblnSuccess = False
                        End If

                        ' Clear down the dataset
                        dstAccount = New DORVAVO.Datasets.Extended.dstxAccountLoginByAccountTypeForCompany.spxSelectAccountLoginByAccountTypeForCompanyDataTable

                    Else
                        mblnSuccess = False
                        mlsBLLMessage.Add(New clsBLLMessage("Company '" + item(1) + " does not have NEST login details configured.", BRASAVEL.clsEnum.enmMessageType.Error))
                    End If

                Next

                ' Now when the "Enrol Workers" message has been successfully submitted then
                ' we also need to check to see if there are any 'poll queue' messages
                ' 1. Execute Stored Procedure to locate and selected rows in the Poll Queue
                ' 2. Process each row found in the poll queue

                counter = 0

                ' This polls every pending retrieve transaction, including those for companies not
                ' selected in this run.
                If objNestTransaction.GetRowsBySubmissionTypeAndStatus(GalneRen.Pensions.Enums.NESTSubmissionType.RetrieveResponses, GalneRen.Pensions.Enums.NESTSubmissionStatus.Pending, dstNestTransaction) = True Then

                    For Each drNestTransaction In dstNestTransaction.Rows

                        counter = counter + 1
                        mstrCurrentProcess = "Retrieving " & counter.ToString & " of " & dstNestTransaction.Rows.Count.ToString
                        bw.ReportProgress(100)

                        ' The table is replaced before each lookup for the same reason as in the
                        ' submit loop.
                        dstAccount = New DORVAVO.Datasets.Extended.dstxAccountLoginByAccountTypeForCompany.spxSelectAccountLoginByAccountTypeForCompanyDataTable
                        If objAccount.GetRowsByAccountTypeForCompany(drNestTransaction.lngFKCompany, CType(GalneRen.Payroll.Enums.AccountType.NEST, GalneRen.Payroll.Enums.AccountType), dstAccount) = True Then

                            drAccount = dstAccount.Rows(0)

                            ' Encode the account login details 
                            strEncodedUsernamePassword = GalneRen.Generic.clsEncryption.EncodeUsernamePassword(drAccount.strUsername, drAccount.strPassword)

                            If nestEnrolWorkers.PollEnrolWorkers(drNestTransaction.lngAcknowledgementId, strEncodedUsernamePassword, False, False, mlsBLLMessage) = False Then
                                mblnSuccess = False
                            End If
                        Else
                            ' The company's name is looked up only to make the error message
                            ' readable. If that lookup fails too, the message falls back to the
                            ' company key.
                            dstCompany = New DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable
                            If objCompany.GetCompanyRow(drNestTransaction.lngFKCompany, dstCompany) = True Then
                                drCompany = CType(dstCompany.Rows(0), DORVAVO.Datasets.Standard.dstCompany.tblCompanyRow)
                                mblnSuccess = False
                                mlsBLLMessage.Add(New clsBLLMessage("Company '" & drCompany.strCompanyName & " does not have NEST login details configured.", BRASAVEL.clsEnum.enmMessageType.Error))
                            Else
                                mblnSuccess = False
                                mlsBLLMessage.Add(New clsBLLMessage("Company PK'" & drNestTransaction.lngFKCompany.ToString & " does not have NEST login details configured.", BRASAVEL.clsEnum.enmMessageType.Error))
                            End If

                        End If

                    Next

                End If

            Catch ex As Exception
                ' The error is recorded here rather than left to reach e.Error, so bw_Completed
                ' takes the mblnSuccess branch and shows the collected list.
                mblnSuccess = False
                mlsBLLMessage.Add(New clsBLLMessage(ex.Message, BRASAVEL.clsEnum.enmMessageType.Error))

            End Try

        End If

    End Sub

    ''' <summary>
    ''' Runs on the UI thread. The percentage is ignored and only the shared text is shown.
    ''' </summary>
    Private Sub bw_Progress(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs)
        Me.LoadingPanel.Message1 = mstrCurrentProcess
        Me.LoadingPanel.Refresh()
        Me.LoadingPanel.refreshControls()
    End Sub

    ''' <summary>
    ''' Branches are checked in this order: cancelled, worker error, failure flag, pending
    ''' responses, plain success. IsMessageListPendingResponse also fills strMessage, which is
    ''' passed as the third detail of the pending outcome.
    ''' </summary>
    Private Sub bw_Completed(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)

        Dim objHelper As New NorteTor.NEST.clsNestHelper.clsMethods
        Dim strMessage As String = ""

        Try

            If e.Cancelled Then

                'userform is closed, cancel request submitted
                Me.LoadingPanel.processFailed("Submission Failed")
                Me.LoadingPanel.ErrorList = mlsBLLMessage

            ElseIf Not e.Error Is Nothing Then

                'error occured on submission
                Me.LoadingPanel.processFailed("Submission Failed")
                mlsBLLMessage.Add(New BRASAVEL.clsBLLMessage(e.Error.Message.ToString & " - " & e.Error.InnerException.ToString, BRASAVEL.clsEnum.enmMessageType.Error))
                Me.LoadingPanel.ErrorList = mlsBLLMessage

            ElseIf mblnSuccess = False Then

                Me.LoadingPanel.processFailed("Submission Failed")
                Me.LoadingPanel.ErrorList = mlsBLLMessage

            ElseIf objHelper.IsMessageListPendingResponse(mlsBLLMessage, strMessage) = True Then

                'successful submission of enrol workers but response pending
                Me.LoadingPanel.processComplete("Successfully Sent and Awaiting Processing", "Go to Auto Enrolment > Retrieve Pending Submissions", strMessage)

            Else
                'completed succesful submission of enrol workers (i.e. not awaiting response)
                Me.LoadingPanel.processComplete("Members Successfully Enrolled", "", "")

            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)

        End Try

    End Sub

End Class
