' Lets the user pick a section, one or more companies, a pay frequency and a pay period, then
' sends contributions to NEST for each chosen company on a BackgroundWorker and polls the pending
' contribution submissions afterwards. On load the lists are filled in a fixed order: sections
' (first fill only), then companies for the selected section and current user, then pay
' frequencies, then pay periods derived from the frequency text. The submit button packs the pay
' period text, the frequency value and the selected company rows into an array for bw_Work. The
' worker passes progress text through mstrCurrentProcess and collects errors in mlsBLLMessage and
' mblnSuccess, which bw_Completed reads on the UI thread to show failure or completion on
' LoadingPanel. BackgroundWorkerSetup must have run before the first submit so that the worker has
' its handlers.
Imports NORMEVEX.Design
Imports NORMEVEX
Public Class frmNESTGlobalContributions

#Region "Declarations"

    ''' <summary>
    ''' Prefix joined with each method name to build the PROCEDURE_NAME constants.
    ''' </summary>
    Private Const Module_Name As String = "frmNESTGlobalContributions."
    ''' <summary>
    ''' The single worker for submissions; the IsBusy check in btnSubmitContributions_Click stops a
    ''' second run from starting while one is active.
    ''' </summary>
    Private bw As New System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' Written by the worker thread before each ReportProgress and read by bw_Progress on the UI
    ''' thread, since the progress calls here carry only a percentage.
    ''' </summary>
    Private mstrCurrentProcess As String = ""
    ''' <summary>
    ''' Replaced with a new list on every submit; the worker and the NEST submit and poll calls
    ''' append to it, and bw_Completed hands it to LoadingPanel or scans it for a pending response.
    ''' </summary>
    Private mlsBLLMessage As New List(Of BRASAVEL.clsBLLMessage)
    ''' <summary>
    ''' Reset to True on every submit and cleared by any failure in the worker; it gates the polling
    ''' phase and picks the outcome shown in bw_Completed.
    ''' </summary>
    Private mblnSuccess As Boolean = True
    ''' <summary>
    ''' False until Populate has finished, so the section combo is filled only on the first pass and
    ''' cboSection_SelectedIndexChanged reselects companies only after load.
    ''' </summary>
    Private mblnLoaded As Boolean = False

#End Region

#Region "Form Handlers"

    ''' <summary>
    ''' Exceptions are shown through gobjMessage rather than raised, so a failure leaves the form
    ''' open with whatever was filled before it. The dirty handler is attached only after Initialise
    ''' has filled the controls.
    ''' </summary>
    Private Sub FormLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim objDesign As New clsDesign
        Dim objDirtyHandler As New clsDirtyHandler(pnlFooter)

        Try

            objDesign.SetFormDesign(Me)

            Call DisplayFormIcon(Me)

            Call Initialise()

            objDirtyHandler.SetDirtyHandler(Me)

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Order matters: Populate fills the lists, EnableControls hides LoadingPanel, and
    ''' BackgroundWorkerSetup wires the worker last. The result is blnSuccess, which stays at its
    ''' initial value because errors are displayed instead of returned.
    ''' </summary>
    Private Function Initialise()
        Const PROCEDURE_NAME As String = Module_Name & "Initialise"
        Dim blnSuccess As Boolean = True

        Try

            'Set icon for form
            Call DisplayFormIcon(Me)


            'populate form
            Call Populate()

            'enable and disabled controls depending on user permissions
            Call EnableControls()

            ' Must run before any submit click, or RunWorkerAsync would start a worker that has no
            ' DoWork handler.
            Call BackgroundWorkerSetup()

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnSuccess

    End Function

    ''' <summary>
    ''' bw_Work runs on a thread-pool thread, while ProgressChanged and RunWorkerCompleted are
    ''' raised through the synchronization context that was current when RunWorkerAsync was called,
    ''' here the UI thread of the button click.
    ''' </summary>
    Private Function BackgroundWorkerSetup()
        bw.WorkerReportsProgress = True
        bw.WorkerSupportsCancellation = True
        bw.WorkerReportsProgress = True
        bw.WorkerSupportsCancellation = True
        AddHandler bw.DoWork, New System.ComponentModel.DoWorkEventHandler(AddressOf bw_Work)
        AddHandler bw.ProgressChanged, New System.ComponentModel.ProgressChangedEventHandler(AddressOf bw_Progress)
        AddHandler bw.RunWorkerCompleted, New System.ComponentModel.RunWorkerCompletedEventHandler(AddressOf bw_Completed)
        Return True
    End Function

    ''' <summary>
    ''' Pay frequencies are filled before pay periods because PopulatePayPeriods reads
    ''' cboPayFrequency.Text.
    ''' </summary>
    Private Function Populate() As Boolean
        Const PROCEDURE_NAME As String = Module_Name & "Populate"
        Dim blnSuccess As Boolean = True

        Try

            Call PopulateSectionAndCompanyList()

            Call PopulatePayFrequencies()

            Call PopulatePayPeriods()

            ' Set only after all three fills, so any change events raised during population still
            ' see mblnLoaded as False.
            mblnLoaded = True


        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnSuccess

    End Function

    ''' <summary>
    ''' Called from Populate and from every section change. Sections are filled and set to the
    ''' current company's section only on the first pass. Companies are refilled on every call for
    ''' the selected section and current user, and the current company is then preselected.
    ''' </summary>
    Private Function PopulateSectionAndCompanyList() As Boolean
        Const PROCEDURE_NAME As String = Module_Name & "PopulateSectionAndCompanyList"
        Dim blnSuccess As Boolean = True


        Dim objCompanyList As New NORMEVEX.clsListBox
        Dim objSectionList As New NORMEVEX.clsComboBox


        Try
            If Not mblnLoaded Then
                ' Company sections

                objSectionList.cboControl = cboSection
                If objSectionList.PopulateSections(objSectionList) Then
                    cboSection.SelectedValue = gobjGlobalData.CurrentCompany.FKSection
                Else
                    blnSuccess = False
                End If
            End If
            'Companies
            objCompanyList.lstControl = lstCompanies
            ' When the section combo has no selection, SelectedValue is Nothing and CInt turns it
            ' into 0, which becomes the section filter.
            If objCompanyList.PopulateCompaniesByUserAndSection(objCompanyList, _
                                                                CInt(cboSection.SelectedValue), _
                                                                gobjGlobalData.CurrentUser.PKUser) Then
                ' Selection is cleared first so that, in a list that allows several selections,
                ' the current company is the only item left selected rather than being added to
                ' earlier ones.
                lstCompanies.ClearSelected()
                lstCompanies.SelectedValue = gobjGlobalData.CurrentCompany.PKCompany
            Else
                blnSuccess = False
            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Function

    ''' <summary>
    ''' Fills cboPayFrequency; the pay period list depends on the text chosen here.
    ''' </summary>
    Private Function PopulatePayFrequencies()
        Const PROCEDURE_NAME As String = Module_Name & "PopulatePayFrequencies"
        Dim blnSuccess As Boolean = True
        Dim objList As New clsComboBox

        Try

            objList.cboControl = cboPayFrequency
            objList.PopulateLUPayFrequencys(objList)


        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnSuccess

    End Function

    ''' <summary>
    ''' Maps the frequency's displayed text to the enum, fills cboPayPeriod with the periods for
    ''' that frequency, and then lets SetPopularPayPeriod pick an entry using the frequency and the
    ''' current company. Runs on load and on every frequency change.
    ''' </summary>
    Private Function PopulatePayPeriods()
        Const PROCEDURE_NAME As String = Module_Name & "PopulatePayPeriods"
        Dim blnSuccess As Boolean = True
        Dim objPayPeriodList As New clsComboBox
        Dim objPayFrequencySelection As New GalneRen.Payroll.clsSelection
        Dim objPayFrequency As New GalneRen.Payroll.clsPayFrequency
        Dim enmPayFrequency As GalneRen.Payroll.Enums.PayFrequency

        Try

            objPayPeriodList.cboControl = cboPayPeriod

            ' The lookup uses the combo's Text, not its SelectedValue, so it depends on the
            ' displayed description matching a frequency description.
            objPayFrequency.GetPayFrequencyEnumFromDescription(cboPayFrequency.Text, True, enmPayFrequency)
            objPayFrequencySelection.enmPayFrequency = enmPayFrequency
            objPayFrequencySelection.intFKCompany = gobjGlobalData.CurrentCompany.PKCompany
            ' The selection object is not used for the fill; it goes only to SetPopularPayPeriod
            ' on the next step.
            objPayPeriodList.PopulatePayPeriods(objPayPeriodList, enmPayFrequency, Nothing)

            objPayPeriodList.SetPopularPayPeriod(objPayPeriodList, objPayFrequencySelection)


        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnSuccess

    End Function

    ''' <summary>
    ''' Its only effect is to hide LoadingPanel; btnSubmitContributions_Click shows it again.
    ''' </summary>
    Private Function EnableControls() As Boolean
        Const PROCEDURE_NAME As String = Module_Name & "EnableControls"
        Dim blnSuccess As Boolean = True

        Try


            LoadingPanel.Visible = False


        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Function

#End Region

#Region "Button Events"

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Const PROCEDURE_NAME As String = Module_Name & "btnClose_Click"

        Me.Close()

    End Sub

#End Region

#Region "Control Events"


    ''' <summary>
    ''' The company list is refilled for the new section, and sections are not refilled because
    ''' mblnLoaded is already True. After load, returning to the current company's section reselects
    ''' that company. Any other section selects its first company, e.g. a section with three
    ''' companies ends with the item at index 0 selected.
    ''' </summary>
    Private Sub cboSection_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSection.SelectedIndexChanged
        Const PROCEDURE_NAME As String = Module_Name & "cboSection_SelectedIndexChanged"

        Call PopulateSectionAndCompanyList()

        If mblnLoaded Then
            If cboSection.SelectedValue = gobjGlobalData.CurrentCompany.FKSection Then
                lstCompanies.SelectedValue = gobjGlobalData.CurrentCompany.PKCompany
            Else
                ' Guards against an empty company list, where setting SelectedIndex to 0 would
                ' throw.
                If lstCompanies.Items.Count > 0 Then
                    lstCompanies.SelectedIndex = 0
                End If
            End If
        End If


    End Sub

    ''' <summary>
    ''' Keeps the pay period list in step with the chosen frequency.
    ''' </summary>
    Private Sub cboPayFrequency_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPayFrequency.SelectedIndexChanged
        Const PROCEDURE_NAME As String = Module_Name & "cboPayFrequency_SelectedIndexChanged"

        Call PopulatePayPeriods()

    End Sub


#End Region


    ''' <summary>
    ''' Clicks are ignored while the worker is busy. Controls are read here on the UI thread and
    ''' handed to the worker as an argument so bw_Work never touches them. The order of the argument
    ''' array is what bw_Work expects: index 0 is the pay period text, index 1 the frequency value
    ''' and index 2 the company rows.
    ''' </summary>
    Private Sub btnSubmitContributions_Click(sender As Object, e As EventArgs) Handles btnSubmitContributions.Click
        Const PROCEDURE_NAME As String = Module_Name & "btnSubmitContributions_Click"
        Dim lstCompanyRows As New List(Of System.Data.DataRowView)
        Dim arrFetchedData As Object()

        Try
            If bw.IsBusy <> True Then
                LoadingPanel.Visible = True
                LoadingPanel.MessagePanelVisible = True
                mblnSuccess = True
                mlsBLLMessage = New List(Of BRASAVEL.clsBLLMessage)

                ' OfType keeps only DataRowView items, and ToList copies them, so the worker
                ' iterates a snapshot rather than the list box's live selection.
                lstCompanyRows = lstCompanies.SelectedItems().OfType(Of System.Data.DataRowView).ToList()
                arrFetchedData = {cboPayPeriod.Text, cboPayFrequency.SelectedValue, lstCompanyRows}
                bw.RunWorkerAsync(arrFetchedData)
            End If
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try


    End Sub


    ''' <summary>
    ''' Works in two phases. First, for each selected company, it finds the NEST login, encodes the
    ''' credentials, looks up the NEST beneficiary and submits once per NEST payment source; a
    ''' failure adds a message and clears mblnSuccess, but the loop moves on to the next company.
    ''' Second, only if every submission succeeded, it polls each pending NEST contribution
    ''' transaction with that company's credentials.
    ''' </summary>
    Private Sub bw_Work(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
        Dim worker As System.ComponentModel.BackgroundWorker = CType(sender, System.ComponentModel.BackgroundWorker)
        Dim objAccount As BRASAVEL.clsAccount
        Dim drAccount As DORVAVO.Datasets.Extended.dstxAccountLoginByAccountTypeForCompany.spxSelectAccountLoginByAccountTypeForCompanyRow
        Dim dtbAccount As DORVAVO.Datasets.Extended.dstxAccountLoginByAccountTypeForCompany.spxSelectAccountLoginByAccountTypeForCompanyDataTable
        Dim objCompany As BRASAVEL.clsCompany
        Dim drCompany As DORVAVO.Datasets.Standard.dstCompany.tblCompanyRow
        Dim dtbCompany As DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable
        Dim objEncrypt As GalneRen.Generic.clsEncryption
        Dim strAuthentication As String
        Dim objNestBLL As BRASAVEL.clsNestTransaction
        Dim dtbNestTransaction As DORVAVO.Datasets.Standard.dstNestTransaction.tblNestTransactionDataTable
        Dim objPaymentSourceBLL As BRASAVEL.clsPaymentSource
        Dim dtbPaymentSources As DORVAVO.Datasets.Standard.dstPaymentSource.tblPaymentSourceDataTable
        Dim drPaymentSource As DORVAVO.Datasets.Standard.dstPaymentSource.tblPaymentSourceRow
        Dim objNestUpdateContributions As NorteTor.NEST.NestUpdateContributions.clsNestUpdateContributions
        Dim drNESTTransaction As DORVAVO.Datasets.Standard.dstNestTransaction.tblNestTransactionRow
        Dim lngContributionYear As Integer
        Dim intresponseId As Integer
        Dim intProgress As Integer
        Dim drCompanyRow As System.Data.DataRowView
        Dim lstCompanyRows As List(Of System.Data.DataRowView)
        Dim objBeneficiaryDAL As BRASAVEL.clsBeneficiary
        Dim lngNestBeneficiaryPK As Integer

        strAuthentication = ""
        objEncrypt = New GalneRen.Generic.clsEncryption
        lstCompanyRows = New List(Of DataRowView)
        intProgress = 0
        objNestUpdateContributions = New NorteTor.NEST.NestUpdateContributions.clsNestUpdateContributions
        objAccount = New BRASAVEL.clsAccount
        dtbAccount = New DORVAVO.Datasets.Extended.dstxAccountLoginByAccountTypeForCompany.spxSelectAccountLoginByAccountTypeForCompanyDataTable
        objNestBLL = New BRASAVEL.clsNestTransaction
        dtbNestTransaction = New DORVAVO.Datasets.Standard.dstNestTransaction.tblNestTransactionDataTable
        objCompany = New BRASAVEL.clsCompany
        dtbCompany = New DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable
        objPaymentSourceBLL = New BRASAVEL.clsPaymentSource
        dtbPaymentSources = New DORVAVO.Datasets.Standard.dstPaymentSource.tblPaymentSourceDataTable
        objBeneficiaryDAL = New BRASAVEL.clsBeneficiary

        ' Cancellation is checked only here, before any work; once the loops start they run to the
        ' end.
        If bw.CancellationPending = True Then
            e.Cancel = True
        Else
            Try
                ' Do a time-consuming operation on our thread.
                lngContributionYear = Convert.ToInt32(e.Argument(0))
                ' The pay frequency value from index 1 goes in as the third argument of
                ' SubmitUpdateContributions.
                intresponseId = Convert.ToInt32(e.Argument(1))
                lstCompanyRows = e.Argument(2)

                ' Send Message
                mstrCurrentProcess = "Submitting Contributions to NEST..."
                bw.ReportProgress(0)


                For Each drCompanyRow In lstCompanyRows
                    ' Get the account information
                    intProgress += 1
                    ' For example, the third of five selected companies shows "Submitting 3 of 5".
                    mstrCurrentProcess = "Submitting " & intProgress.ToString() & " of " & lstCompanyRows.Count.ToString
                    bw.ReportProgress(50)
                    ' Column 0 of each company row is used as the company key and column 1 as its
                    ' name in messages. Only the first account row returned is used for the
                    ' credentials.
                    If objAccount.GetRowsByAccountTypeForCompany(CInt(drCompanyRow(0)), GalneRen.Payroll.Enums.AccountType.Nest, dtbAccount) = True Then
                        drAccount = DirectCast(dtbAccount.Rows(0), DORVAVO.Datasets.Extended.dstxAccountLoginByAccountTypeForCompany.spxSelectAccountLoginByAccountTypeForCompanyRow)
                        strAuthentication = GalneRen.Generic.clsEncryption.EncodeUsernamePassword(drAccount.strUsername, drAccount.strPassword)
                        ' The beneficiary is looked up by name and must return a key above 0
                        ' before any payment source is submitted.
                        lngNestBeneficiaryPK = objBeneficiaryDAL.GetBeneficiaryPKByBeneficiaryName("NEST")

                        If lngNestBeneficiaryPK > 0 Then

                            ' A fresh table for each company keeps one company's payment sources
                            ' out of the next company's submission loop.
                            dtbPaymentSources = New DORVAVO.Datasets.Standard.dstPaymentSource.tblPaymentSourceDataTable

                            If objPaymentSourceBLL.GetPaymentSourcesForNESTByCompany(drCompanyRow(0), dtbPaymentSources) = True Then

                                For Each drPaymentSource In dtbPaymentSources.Rows
                                    ' Each payment source is submitted separately, and a False
                                    ' result does not stop the remaining sources. Messages from
                                    ' the call go into mlsBLLMessage.
                                    If objNestUpdateContributions.SubmitUpdateContributions(lngContributionYear, _
                                                                                            CInt(drCompanyRow(0)), _
                                                                                            intresponseId, _
                                                                                            drPaymentSource.lngPKPaymentSource, _
                                                                                            lngNestBeneficiaryPK, _
                                                                                            strAuthentication, _
                                                                                            True, _
                                                                                            mlsBLLMessage) = False Then
                                        ' success flag false
                                        mblnSuccess = False
                                    End If
                                Next
                            Else
                                mblnSuccess = False
                                mlsBLLMessage.Add(New BRASAVEL.clsBLLMessage("No pension fund with a Payment Source and a NEST Beneficiary could be found for company '" + _
                                                                                drCompanyRow(1) + _
                                                                                ".", BRASAVEL.clsEnum.enmMessageType.Error))
                            End If
                        Else
                            mblnSuccess = False
                            mlsBLLMessage.Add(New BRASAVEL.clsBLLMessage("Unable to locate a NEST beneficiary", BRASAVEL.clsEnum.enmMessageType.Error))
                        End If
                        ' The account table is reset after each company that had a login, so the
                        ' next lookup's Rows(0) cannot pick up the previous company's credentials.
                        dtbAccount = New DORVAVO.Datasets.Extended.dstxAccountLoginByAccountTypeForCompany.spxSelectAccountLoginByAccountTypeForCompanyDataTable
                    Else
                        mblnSuccess = False
                        mlsBLLMessage.Add(New BRASAVEL.clsBLLMessage("Company '" + _
                                                                        drCompanyRow(1) + _
                                                                        " does not have NEST login details configured.", BRASAVEL.clsEnum.enmMessageType.Error))
                    End If
                Next

                ' Poll retrieval of Updated Contributions
                If mblnSuccess Then
                    ' Reached only if phase one left mblnSuccess True; the counter restarts so the
                    ' text reads "Retrieving 1 of N".
                    intProgress = 0
                    ' The filter is submission type and status only, so every pending contribution
                    ' transaction is polled, including those of companies not selected in this
                    ' run.
                    If objNestBLL.GetRowsBySubmissionTypeAndStatus(GalneRen.Pensions.Enums.NESTSubmissionType.Contributions, GalneRen.Pensions.Enums.NESTSubmissionStatus.Pending, dtbNestTransaction) Then

                        For Each drNESTTransaction In dtbNestTransaction.Rows
                            intProgress += 1
                            mstrCurrentProcess = "Retrieving " & intProgress.ToString() & " of " & dtbNestTransaction.Rows.Count.ToString
                            bw.ReportProgress(100)
                            ' A fresh table for each transaction, for the same reason as in the
                            ' submit loop.
                            dtbAccount = New DORVAVO.Datasets.Extended.dstxAccountLoginByAccountTypeForCompany.spxSelectAccountLoginByAccountTypeForCompanyDataTable
                            If objAccount.GetRowsByAccountTypeForCompany(drNESTTransaction.lngFKCompany, GalneRen.Payroll.Enums.AccountType.Nest, dtbAccount) Then
                                drAccount = DirectCast(dtbAccount.Rows(0), DORVAVO.Datasets.Extended.dstxAccountLoginByAccountTypeForCompany.spxSelectAccountLoginByAccountTypeForCompanyRow)
                                strAuthentication = GalneRen.Generic.clsEncryption.EncodeUsernamePassword(drAccount.strUsername, drAccount.strPassword)

                                ' Polls by the acknowledgement id stored on the transaction. The
                                ' messages it adds are what bw_Completed later scans for a pending
                                ' response.
                                If Not (objNestUpdateContributions.PollUpdateContributions(drNESTTransaction.lngAcknowledgementId, strAuthentication, False, False, mlsBLLMessage)) Then
                                    'Error somewhere
                                    mblnSuccess = False
                                End If
                            Else

                                ' get company
                                dtbCompany = New DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable
                                ' With no login found, the company name is fetched for the
                                ' message; if that lookup fails too, the message shows the company
                                ' key instead.
                                If objCompany.GetCompanyRow(drNESTTransaction.lngFKCompany, dtbCompany) Then
                                    drCompany = DirectCast(dtbCompany.Rows(0), DORVAVO.Datasets.Standard.dstCompany.tblCompanyRow)

                                    mblnSuccess = False
                                    mlsBLLMessage.Add(New BRASAVEL.clsBLLMessage("Company '" & _
                                                                                    drCompany.strCompanyName & _
                                                                                    " does not have NEST login details configured.", BRASAVEL.clsEnum.enmMessageType.Error))
                                Else
                                    mblnSuccess = False
                                    mlsBLLMessage.Add(New BRASAVEL.clsBLLMessage("Company PK'" & _
                                                                                    drNESTTransaction.lngFKCompany.ToString & _
                                                                                    " does not have NEST login details configured.", BRASAVEL.clsEnum.enmMessageType.Error))
                                End If
                            End If


                        Next
                    End If
                End If

            Catch ex As Exception
                ' Exceptions are caught here, so they never reach bw_Completed as e.Error; they are
                ' recorded in the message list and the success flag is cleared instead.
                mblnSuccess = False
                mlsBLLMessage.Add(New BRASAVEL.clsBLLMessage(ex.Message, BRASAVEL.clsEnum.enmMessageType.Error))
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Runs on the UI thread. The percentage is ignored and only the text from mstrCurrentProcess
    ''' is shown; Refresh and refreshControls make the panel repaint while the work continues.
    ''' </summary>
    Private Sub bw_Progress(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs)
        ' Update UI here
        LoadingPanel.Message1 = mstrCurrentProcess
        LoadingPanel.Refresh()
        LoadingPanel.refreshControls()
    End Sub


    ''' <summary>
    ''' Checks cancellation, then a worker exception, then mblnSuccess, and only then splits success
    ''' into pending or complete. The e.Error branch is reached only by exceptions raised outside
    ''' bw_Work's Try, such as while its objects are being constructed.
    ''' </summary>
    Private Sub bw_Completed(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs)
        ' Change UI here for completion
        Dim objNESTHelper As New NorteTor.NEST.clsNestHelper.clsMethods
        Dim strRelatedNestSubmissionRequest As String = ""

        Try
            If e.Cancelled = True Then
                LoadingPanel.processFailed("Submission Failed")
                LoadingPanel.ErrorList = mlsBLLMessage
            ElseIf Not (e.Error Is Nothing) Then
                LoadingPanel.processFailed("Submission Failed")
                mlsBLLMessage.Add(New BRASAVEL.clsBLLMessage(e.Error.Message.ToString & " - " & e.Error.InnerException.ToString, BRASAVEL.clsEnum.enmMessageType.Error))
                LoadingPanel.ErrorList = mlsBLLMessage
            Else
                If Not mblnSuccess Then
                    LoadingPanel.processFailed("Submission Failed")
                    LoadingPanel.ErrorList = mlsBLLMessage
                Else
                    ' The helper scans the messages and returns the related submission request
                    ' through its ByRef argument; True means NEST accepted the data but has not
                    ' finished processing it, so the panel points the user to the
                    ' pending-submissions screen.
                    If objNESTHelper.IsMessageListPendingResponse(mlsBLLMessage, strRelatedNestSubmissionRequest) Then
                        LoadingPanel.processComplete("Successfully Sent and Awaiting Processing", "Go to Auto Enrolment > Retrieve Pending Submissions", strRelatedNestSubmissionRequest)
                        ' The submit button is hidden on both success paths, so the same
                        ' contributions cannot be sent again from this form; after a failure it
                        ' stays visible for a retry.
                        btnSubmitContributions.Visible = False
                    Else
                        LoadingPanel.processComplete("Contributions Successfully Submitted", "", "")
                        btnSubmitContributions.Visible = False
                    End If
                End If
            End If
        Catch ex As Exception
            ' display unexpected error message
            gobjMessage.DisplayExceptionError(ex)

        End Try

    End Sub

End Class
