' Windows form that sends pension membership or contribution data for the current company to a
' pension sync destination, then polls that job until it reports 100% or a one-minute limit
' passes. On load it reads the caller-set provider and submission type, fills the fund, pay
' frequency and pay period lists, and checks for a pending transaction. If one is pending, it
' shows a retrieval panel that polls the stored job through a second background worker. Otherwise
' the Submit button starts BW, whose DoWork picks a single-scheme, period-range or multi-scheme
' submission path. Progress and the shared message list reach the loading panel through the worker
' callbacks.
Option Explicit On
Imports System.Threading
Imports DORVAVO.Datasets.Standard
Imports DORVAVO.Datasets.Extended
Imports BRASAVEL
Imports NORMEVEX
Imports NORMEVEX.Design
Imports NORMEVEX.Message
Imports NorteTor.PensionSync
Imports GalneRen.Pensions.EnumConversion
Imports GalneRen.Pensions.Enums
Imports GalneRen.Payroll
Imports GalneRen.Payroll.Enums

Public Class frmSubmitPensionSyncMembersAndConts

#Region "Declarations"

    'Pensions
    Private blnLoading As Boolean = True 'Identifies when form initialisation is being processed
    ''' <summary>
    ''' Set by IsAnotherPensionFundWithSameSchemeReferenceAndPayFrequency when another fund with the
    ''' same scheme reference and frequency has been paid only up to an earlier period. bw_Work
    ''' reads it to choose which warning to show.
    ''' </summary>
    Private blnPensionsFromPreviousTaxPeriod As Boolean = False
    ''' <summary>
    ''' Set by the same scheme-reference check when more than one fund shares the selected fund's
    ''' scheme reference and frequency. bw_Work asks the user to confirm only when this is True.
    ''' </summary>
    Private blnAdditionalPensionsRequiringSubmission As Boolean = False

    ''' <summary>
    ''' Submission worker. Its DoWork, ProgressChanged and RunWorkerCompleted handlers are attached
    ''' in Initialise, and only when no transaction is pending.
    ''' </summary>
    Private BW As New System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' Last percentage reported by either worker. The completion handlers compare it with 100 to
    ''' choose between the "still in progress" and "Successfully Submitted" messages.
    ''' </summary>
    Private intProgress As Integer = 0
    ''' <summary>
    ''' Message list shared by every submission, status and preview call. It is appended to and
    ''' never cleared in this class, and both completion handlers pass it to the loading panel for
    ''' display.
    ''' </summary>
    Private mlsBLLMessage As New List(Of clsBLLMessage)
    ''' <summary>
    ''' Set to the current step text before each fund is submitted in bw_Work.
    ''' </summary>
    Private mstrCurrentProcess As String
    ''' <summary>
    ''' Destination set through PensionProvider. It decides which funds are listed, which pay
    ''' frequencies are offered and which submit or preview method is called.
    ''' </summary>
    Private mlngPensionProvider As GalneRen.Pensions.Enums.PensionSyncDestination
    ''' <summary>
    ''' Membership or contribution mode set through PensionSyncSubmissionType. It sets the header
    ''' title and, together with the provider, selects the period-range paths.
    ''' </summary>
    Private mlngPensionSyncSubmissionType As GalneRen.Pensions.Enums.PensionSyncSubmissionType
    ''' <summary>
    ''' File submission type passed unchanged to every submit and preview call.
    ''' </summary>
    Private mlngPensionFileType As GalneRen.Pensions.Enums.PensionFileSubmissionType

    ''' <summary>
    ''' Used only by GetPensionSyncStatus to show exceptions. Other methods use the global
    ''' gobjMessage.
    ''' </summary>
    Private objMessage As Object = New clsMessage
    ''' <summary>
    ''' Carries the selected pay frequency and company to SetPopularPayPeriod, so it can choose a
    ''' default period.
    ''' </summary>
    Private objSelection As New clsSelection
    ''' <summary>
    ''' Receives rows from the pending-transaction lookups. The retrieval worker polls the
    ''' transaction ID and job ID of its first row.
    ''' </summary>
    Private dtPendingTransaction As New dstPensionSyncTransaction.tblPensionSyncTransactionDataTable
    ''' <summary>
    ''' Row of the fund selected in cboPensionFund, loaded by GetPensionFund. Its first row's scheme
    ''' reference and key drive the duplicate scheme check.
    ''' </summary>
    Private dtPensionFund As New dstPensionFund.tblPensionFundDataTable
    ''' <summary>
    ''' Every fund sharing the selected fund's scheme reference, with the last tax period paid for
    ''' each. The duplicate scheme check filters it, and it is passed whole to the multi-pension
    ''' submit and preview methods.
    ''' </summary>
    Private dtPensionFundAndLastPaidPeriod As New dstxPensionFundAndLastPaidPeriod.vwPensionFundAndLastPaidTaxPeriodDataTable

#End Region


#Region "Properties"


    ''' <summary>
    ''' Destination the form submits to. Set it before the form loads, because Populate and
    ''' PopulatePensionFund read it during Load.
    ''' </summary>
    Public Property PensionProvider() As GalneRen.Pensions.Enums.PensionSyncDestination
        Get
            Return mlngPensionProvider
        End Get
        Set(ByVal value As GalneRen.Pensions.Enums.PensionSyncDestination)
            mlngPensionProvider = value
        End Set
    End Property

    ''' <summary>
    ''' Set before Load: FormLoad uses it for the header title, and Populate and the submit paths
    ''' use it to choose period handling.
    ''' </summary>
    Public Property PensionSyncSubmissionType() As GalneRen.Pensions.Enums.PensionSyncSubmissionType
        Get
            Return mlngPensionSyncSubmissionType
        End Get
        Set(ByVal value As GalneRen.Pensions.Enums.PensionSyncSubmissionType)
            mlngPensionSyncSubmissionType = value
        End Set
    End Property

    ''' <summary>
    ''' File type passed through to the pension sync submit and preview calls.
    ''' </summary>
    Public Property PensionFileType() As GalneRen.Pensions.Enums.PensionFileSubmissionType
        Get
            Return mlngPensionFileType
        End Get
        Set(ByVal value As GalneRen.Pensions.Enums.PensionFileSubmissionType)
            mlngPensionFileType = value
        End Set
    End Property


#End Region

#Region "Form Events"


    ''' <summary>
    ''' Order matters. Initialise runs Populate, which fills cboPensionFund, and only after that can
    ''' GetPensionFund read the selected fund's key. An exception anywhere here is shown and the
    ''' form stays open.
    ''' </summary>
    Private Sub FormLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        'Declarations
        Dim objDesign As New clsDesign
        Dim objDirtyHandler As New clsDirtyHandler(Me.pnlFooter)
        Try

            ' Any other submission type leaves the designer's title in place.
            If mlngPensionSyncSubmissionType = GalneRen.Pensions.Enums.PensionSyncSubmissionType.Membership Then
                Me.lblHeaderTitle.Text = "Submit New Members"
            ElseIf mlngPensionSyncSubmissionType = GalneRen.Pensions.Enums.PensionSyncSubmissionType.Contribution Then
                Me.lblHeaderTitle.Text = "Submit Contributions"
            End If

            'Set control colours for theme
            objDesign.SetFormDesign(Me)

            'Display the form icon image
            DisplayFormIcon(Me)

            Initialise()
            GetPensionFund()

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Clears the loading flag only once the form is shown, so the SelectedIndexChanged events
    ''' raised while the combos are filled during Load do not repopulate periods or reload the fund.
    ''' </summary>
    Private Sub frmSubmitPensionSyncMembersAndConts_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        blnLoading = False
    End Sub

#End Region

#Region "Functions"


    ''' <summary>
    ''' Fills the combos, then switches the form into one of two modes. With a pending transaction,
    ''' submit and preview are hidden and only retrieval is offered. With none, the loading panel is
    ''' hidden and the submission worker is wired up. It always returns True, because the catch
    ''' block does not change blnReturn.
    ''' </summary>
    Private Function Initialise()
        'Declarations
        Dim blnReturn As Boolean = True
        Dim enmPensionSyncSubmissionType As GalneRen.Pensions.Enums.PensionSyncSubmissionType
        Try

            DisplayFormIcon(Me)

            Populate()

            ' Display Pending Submission if any and check any pending transaction exists

            If IsPensionSyncTransactionPending() Then

                ' The pending panel covers the normal controls, and hiding Submit and Preview
                ' stops a new submission from being started over the outstanding one.
                Me.pnlPendingSubmission.Visible = True
                Me.pnlPendingSubmission.BringToFront()
                Me.btnSubmit.Visible = False
                Me.btnPreviewSubmission.Visible = False
                Me.btnRetrievePendingSubmissions.Enabled = True

                If mlngPensionSyncSubmissionType <> enmPensionSyncSubmissionType Then

                    ChangePendingDisplayPanel(enmPensionSyncSubmissionType)

                End If

            Else


                ' Hides the loading panel and sets the test checkbox defaults.
                Me.EnableControls()

                'setup the background worker
                BW.WorkerReportsProgress = True
                BW.WorkerSupportsCancellation = True
                ' The handlers are attached once, here. If they were also attached again later,
                ' each event would fire its handler more than once.
                AddHandler BW.DoWork, AddressOf Me.bw_Work
                AddHandler BW.ProgressChanged, AddressOf Me.bw_ProgressChanged
                AddHandler BW.RunWorkerCompleted, AddressOf Me.bw_RunWorkerCompleted

            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
        Return blnReturn
    End Function

    ''' <summary>
    ''' Loads the row for the fund selected in cboPensionFund into the form-level dtPensionFund,
    ''' which the scheme-reference check reads. A Nothing SelectedValue converts to 0. The result is
    ''' what the business layer reports, or True if an exception was caught.
    ''' </summary>
    Private Function GetPensionFund() As Boolean

        'Declarations
        Dim blnReturn As Boolean = True
        Dim objBLLPensionFund As New clsPensionFund
        Dim lngPKPensionFund As Integer

        Try


            lngPKPensionFund = Convert.ToInt32(cboPensionFund.SelectedValue)
            blnReturn = objBLLPensionFund.GetPensionFundRow(lngPKPensionFund, dtPensionFund)

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnReturn

    End Function
    ''' <summary>
    ''' Fills the fund list first, then the pay frequencies, then the periods for the chosen
    ''' frequency. Periods must come last because PopulatePayPeriods reads cboPayFrequency.Text.
    ''' </summary>
    Private Function Populate()

        'Declarations
        Dim blnReturn As Boolean = True

        Dim objComboBox As New clsComboBox

        Try
            'Populate Pension Funds

            PopulatePensionFund()

            'Populate Pay Frequencies

            objComboBox.cboControl = Me.cboPayFrequency

            ' For this destination in contribution mode, only the 4-weekly and monthly frequencies
            ' are listed, and the From/To range stays visible so several periods can be sent
            ' together.
            If Me.mlngPensionProvider = PensionSyncDestination.LegalAndGeneral And Me.mlngPensionSyncSubmissionType = PensionSyncSubmissionType.Contribution Then
                objComboBox.PopulateLUPayFrequencys4WeeklyAndMonthly(objComboBox)
            Else

                objComboBox.PopulateLUPayFrequencys(objComboBox)

                ' Default Pay Frequency For NOW4Pensions
                If Me.mlngPensionProvider = PensionSyncDestination.NOW Then
                    Me.cboPayFrequency.Text = "Monthly"
                    Me.cboPayFrequency.Enabled = False
                End If

                ' Hide Tax Period Range selection controls


                HideTaxPeriodRangeSelection()
            End If

            PopulatePayPeriods()

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnReturn
    End Function


    ''' <summary>
    ''' Hides and disables the From combo and moves the To combo into its place. Because From is
    ''' disabled, SetCorrespondingTaxPeriodFromCBO then keeps From equal to To.
    ''' </summary>
    Private Sub HideTaxPeriodRangeSelection()
        cboPayPeriodFrom.Enabled = False
        cboPayPeriodFrom.Visible = False
        lblTo.Visible = False
        cboPayPeriodTo.Left = cboPayPeriodFrom.Left

    End Sub

    ''' <summary>
    ''' Returns True unless an exception is caught, which leaves blnReturn unchanged anyway.
    ''' </summary>
    Private Function EnableControls()

        Dim blnReturn As Boolean = True

        Try
            Me.LoadingPanel.Visible = False


            DisplayTestControls()

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnReturn

    End Function

    ''' <summary>
    ''' In developer mode both test checkboxes are shown and ticked. Otherwise they are hidden and
    ''' unticked, so normal submissions always pass False for test mode and for do-not-deliver.
    ''' </summary>
    Private Sub DisplayTestControls()
        'Declarations
        Dim objPensionSync As New clsPensionSync
        Try

            ' Determines whether test controls are visible
            ' Also Sets default as selected if controls ARE visible
            If objPensionSync.IsDeveloperMode() Then
                Me.chkDoNotDeliver.Visible = True
                Me.chkTestMode.Visible = True

                Me.chkDoNotDeliver.Checked = True
                Me.chkTestMode.Checked = True

            Else
                Me.chkDoNotDeliver.Visible = False
                Me.chkTestMode.Visible = False

                Me.chkDoNotDeliver.Checked = False
                Me.chkTestMode.Checked = False
            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Converts the provider enum to its destination string and lists the current company's funds
    ''' for that destination in cboPensionFund.
    ''' </summary>
    Private Function PopulatePensionFund()

        'Declarations
        Dim blnReturn As Boolean = True
        Dim objComboBox As New clsComboBox
        Dim objEnumConversion As New clsEnumConversion

        Dim strPensionProvider As String = ""
        Try


            objComboBox.cboControl = Me.cboPensionFund

            objEnumConversion.GetPensionSyncDestinationFromEnum(Me.PensionProvider, strPensionProvider)

            blnReturn = objComboBox.PopulatePensionFundsByBeneficiaryForCompany(objComboBox, strPensionProvider, gobjGlobalData.CurrentCompany.PKCompany)
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try


        Return blnReturn

    End Function
    ''' <summary>
    ''' Maps the frequency text to its enum, fills both period combos in steps of that frequency,
    ''' and picks the default period for the company and frequency. It then copies From into To, so
    ''' both start on the same period.
    ''' </summary>
    Private Function PopulatePayPeriods()

        'Declarations
        Dim blnReturn As Boolean = True
        Dim enmPayFrequency As PayFrequency
        Dim objPayPeriodComboBox As New clsComboBox
        Dim objTaxPeriodComboBox As New clsComboBox
        Dim objPayFrequency As New clsPayFrequency
        Dim strPayFrequency As String = ""

        Try


            objPayPeriodComboBox.cboControl = Me.cboPayPeriodFrom
            objTaxPeriodComboBox.cboControl = Me.cboPayPeriodTo

            'Get the selected pay frequency

            strPayFrequency = Me.cboPayFrequency.Text
            objPayFrequency.GetPayFrequencyEnumFromDescription(strPayFrequency, True, enmPayFrequency)

            'Set the selected period (first from first return row)
            objSelection.enmPayFrequency = enmPayFrequency
            objSelection.intFKCompany = gobjGlobalData.CurrentCompany.PKCompany

            'Populate the Pay Periods comboboxes

            objPayPeriodComboBox.PopulatePayPeriodsInPayFrequencyIncrements(objPayPeriodComboBox, enmPayFrequency, objTaxPeriodComboBox)

            'Set the combobox to the most popular pay period

            objTaxPeriodComboBox.SetPopularPayPeriod(objPayPeriodComboBox, objSelection)
            ' Copying the text keeps the range at a single period until the user changes it.
            cboPayPeriodTo.Text = cboPayPeriodFrom.Text

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
        Return blnReturn
    End Function

    ''' <summary>
    ''' Runs after To changes. If From is hidden it follows To. If the user picks a To earlier than
    ''' From, From is pulled back to match, for example From 5 and To 3 gives From 3. Text that is
    ''' not numeric makes Convert.ToInt32 throw, and the error is displayed.
    ''' </summary>
    Private Function SetCorrespondingTaxPeriodFromCBO()
        ' set tax period from to the same as to if cboPayPeriodFrom is disabled
        Dim intTaxPeriodTo As Integer
        Dim intTaxWMPeriodFrom As Integer

        Try
            intTaxPeriodTo = Convert.ToInt32(cboPayPeriodTo.Text)
            intTaxWMPeriodFrom = Convert.ToInt32(cboPayPeriodFrom.Text)

            If Not cboPayPeriodFrom.Enabled Then
                cboPayPeriodFrom.Text = cboPayPeriodTo.Text
            ElseIf intTaxPeriodTo < intTaxWMPeriodFrom Then
                cboPayPeriodFrom.Text = cboPayPeriodTo.Text
            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Function
    ''' <summary>
    ''' Runs after From changes. If From moves past To, To is pushed forward to match, for example
    ''' From 7 and To 4 gives To 7.
    ''' </summary>
    Private Function SetCorrespondingTaxPeriodToCBO()
        Dim intTaxPeriodTo As Integer
        Dim intTaxWMPeriodFrom As Integer
        Try
            intTaxPeriodTo = Convert.ToInt32(cboPayPeriodTo.Text)
            intTaxWMPeriodFrom = Convert.ToInt32(cboPayPeriodFrom.Text)

            If intTaxWMPeriodFrom > intTaxPeriodTo Then
                cboPayPeriodTo.Text = cboPayPeriodFrom.Text
            End If
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Function

    ''' <summary>
    ''' Asks the business layer for the company's pending transactions for this provider and fills
    ''' dtPendingTransaction. It returns True only when that lookup succeeds, and returns False if
    ''' an exception is caught.
    ''' </summary>
    Private Function IsPensionSyncTransactionPending()
        'Declarations
        Dim blnReturn As Boolean = True
        Dim blnSubmissionPending As Boolean = False
        Dim objBLLPensionSyncTransaction As New clsPensionSyncTransaction
        Dim objPayFrequency As New clsPayFrequency
        Dim enmPayFrequency As PayFrequency
        Dim strPayFrequency As String = ""

        Try

            If objBLLPensionSyncTransaction.GetPendingPensionSyncTransactionByCompanyStatusAndDestination(gobjGlobalData.CurrentCompany.PKCompany, GalneRen.Payroll.Enums.SubmissionStatus.Pending, Me.PensionProvider, dtPendingTransaction) Then

                blnSubmissionPending = True

            End If
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnSubmissionPending

    End Function

    ''' <summary>
    ''' Checks for a pending transaction in the selected To period. Through the ByRef argument it
    ''' also reports whether the first pending row is a membership or a contribution file.
    ''' </summary>
    Private Function IsPensionSyncTransactionPendingForPayPeriod(ByRef renmPensionSyncSubmissionType As GalneRen.Pensions.Enums.PensionSyncSubmissionType) As Boolean
        'Declarations
        Dim blnReturn As Boolean = True
        Dim blnSubmissionPending As Boolean = False
        Dim objBLLPensionSyncTransaction As New clsPensionSyncTransaction
        Dim objPayFrequency As New clsPayFrequency
        Dim enmPayFrequency As PayFrequency
        Dim strPayFrequency As String = ""

        Try

            strPayFrequency = Me.cboPayFrequency.Text
            objPayFrequency.GetPayFrequencyEnumFromDescription(strPayFrequency, True, enmPayFrequency)

            'If weekly or 4-weekly is selected, determine if any weeks are still unpaid
            'If not then all can be submitted

            If Me.PensionProvider = PensionSyncDestination.LegalAndGeneral And (enmPayFrequency = PayFrequency.PayFrequency4Weekly Or enmPayFrequency = PayFrequency.PayFrequencyMonthly Or enmPayFrequency = PayFrequency.PayFrequency2Weekly) Then

                ' enmPayFrequency is reused. From here on it holds the frequency being checked, no
                ' longer the one the user selected.
                objPayFrequency.GetPayFrequencyEnumFromDescription("Weekly", True, enmPayFrequency)
                If objBLLPensionSyncTransaction.GetPendingPensionSyncTransactionByCompanyPayPeriod(gobjGlobalData.CurrentCompany.PKCompany, CInt(Me.cboPayPeriodTo.Text), enmPayFrequency, dtPendingTransaction) Then

                    blnReturn = True

                End If

                objPayFrequency.GetPayFrequencyEnumFromDescription("2-weekly", True, enmPayFrequency)
                If objBLLPensionSyncTransaction.GetPendingPensionSyncTransactionByCompanyPayPeriod(gobjGlobalData.CurrentCompany.PKCompany, CInt(Me.cboPayPeriodTo.Text), enmPayFrequency, dtPendingTransaction) Then

                    blnReturn = True

                End If

                objPayFrequency.GetPayFrequencyEnumFromDescription("4-weekly", True, enmPayFrequency)
                If objBLLPensionSyncTransaction.GetPendingPensionSyncTransactionByCompanyPayPeriod(gobjGlobalData.CurrentCompany.PKCompany, CInt(Me.cboPayPeriodTo.Text), enmPayFrequency, dtPendingTransaction) Then

                    blnReturn = True

                End If

            Else

                ' For any other case only the selected frequency is checked, and the lookup's
                ' result decides whether the rows are inspected.
                blnReturn = objBLLPensionSyncTransaction.GetPendingPensionSyncTransactionByCompanyPayPeriod(gobjGlobalData.CurrentCompany.PKCompany, CInt(Me.cboPayPeriodTo.Text), enmPayFrequency, dtPendingTransaction)


            End If

            If blnReturn Then
                ' Only the first row's file type is used. More than one pending row still gives a
                ' single type.
                If dtPendingTransaction.Rows.Count > 0 Then
                    blnSubmissionPending = True

                    ' Membership files map to Membership and contribution files to Contribution.
                    ' Any other file type gives None.
                    If dtPendingTransaction(0).lngenmFilesubmissionType = GalneRen.Pensions.Enums.PensionFileSubmissionType.PayPeriodMemberShip Then
                        renmPensionSyncSubmissionType = GalneRen.Pensions.Enums.PensionSyncSubmissionType.Membership
                    ElseIf dtPendingTransaction(0).lngenmFilesubmissionType = GalneRen.Pensions.Enums.PensionFileSubmissionType.PayPeriodContributions Then
                        renmPensionSyncSubmissionType = GalneRen.Pensions.Enums.PensionSyncSubmissionType.Contribution
                    Else : renmPensionSyncSubmissionType = GalneRen.Pensions.Enums.PensionSyncSubmissionType.None
                    End If

                Else
                    'no pending transaction for a pay frequency
                    blnSubmissionPending = False
                End If
            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnSubmissionPending

    End Function

    ''' <summary>
    ''' Returns True when other funds share the selected fund's scheme reference and the selected
    ''' fund is paid up to vintTaxPeriod at vstrPayFrequency. It also sets the two warning flags and
    ''' fills dtPensionFundAndLastPaidPeriod for the multi-pension paths. Needs a row in
    ''' dtPensionFund. If the table is empty, indexing row 0 throws, and the error is displayed.
    ''' </summary>
    Private Function IsAnotherPensionFundWithSameSchemeReferenceAndPayFrequency(ByVal vstrPayFrequency As String, ByVal vintTaxPeriod As Integer) As Boolean
        Dim blnReturn As Boolean = True
        Dim objBLL As New clsPensionFund
        Dim strFilter As String
        Dim dvPensionFundlastPaidPeriod As DataView

        Try

            If objBLL.GetPensionFundAndLastPaidPeriodBySchemeRef(dtPensionFund(0).strSchemeRef, dtPensionFundAndLastPaidPeriod) Then
                ' A single row means the scheme reference is unique, so there is nothing to merge.
                If dtPensionFundAndLastPaidPeriod.Rows.Count > 1 Then

                    ' remove all pension due for the same pay frequency and period number

                    dvPensionFundlastPaidPeriod = New DataView(dtPensionFundAndLastPaidPeriod)
                    ' The filter is built by joining strings. With fund 12, "Monthly" and period 6
                    ' it reads lngPKPensionFund = 12 AND strPayFrequency = 'Monthly' AND
                    ' lngMaxTaxWM = 6. It matches only if the selected fund was last paid exactly
                    ' in that period.
                    strFilter = "lngPKPensionFund = " & dtPensionFund(0).lngPKPensionFund.ToString & " AND strPayFrequency = '" & vstrPayFrequency & "' AND lngMaxTaxWM = " & vintTaxPeriod.ToString
                    dvPensionFundlastPaidPeriod.RowFilter = strFilter

                    If dvPensionFundlastPaidPeriod.Count > 0 Then
                        ' check if any schemes with same reference that are not schemes due for the same pay frequency and period number
                        ' e.g check for any weekly payrolls when pay frequency selected is monthly
                        Dim dvPriorPeriods As DataView
                        dvPriorPeriods = New DataView(dtPensionFundAndLastPaidPeriod)
                        dvPriorPeriods.RowFilter = " strPayFrequency = '" & vstrPayFrequency & "'"
                        ' Example: funds A and B are both monthly, A is paid to 6 and B to 5, and
                        ' the user selects A with period 6. This view holds 2 rows. Adding
                        ' lngMaxTaxWM < 6 keeps B, so both flags become True.
                        If dvPriorPeriods.Count > 1 Then
                            dvPriorPeriods.RowFilter = dvPriorPeriods.RowFilter & " AND lngMaxTaxWM < " & vintTaxPeriod.ToString
                            If dvPriorPeriods.Count > 0 Then
                                ' if more than one pension fund with different pay frequency paid up to different pay periods
                                blnPensionsFromPreviousTaxPeriod = True
                                ' warn user that two pensions for same company with same scheme reference are payable at au similar time 
                                blnAdditionalPensionsRequiringSubmission = True
                                blnReturn = True
                            Else
                                ' == 0; more than one pension fund with different pay frequency paid up to same pay period
                                blnPensionsFromPreviousTaxPeriod = False
                                ' warn user that two pensions for same company with same scheme reference are payable at au similar time 
                                blnAdditionalPensionsRequiringSubmission = True
                                blnReturn = True
                            End If
                        Else
                            ' only one pension fund 
                            blnPensionsFromPreviousTaxPeriod = False
                            blnAdditionalPensionsRequiringSubmission = False
                            blnReturn = False
                        End If
                    Else
                        blnReturn = False
                    End If
                Else
                    blnReturn = False
                End If
            End If
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)

        End Try

        ' When the lookup by scheme reference itself returns False, none of the branches run, and
        ' the initial True is returned with both flags unchanged.
        Return blnReturn
    End Function

#End Region

#Region "Control Events"
    ''' <summary>
    ''' Changing the frequency rebuilds both period combos, because the period steps depend on it.
    ''' The check on blnLoading stops this while Load fills the combos.
    ''' </summary>
    Private Sub cboPayFrequency_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboPayFrequency.SelectedIndexChanged

        If Not Me.blnLoading Then
            PopulatePayPeriods()
        End If

        Dim enmPensionSyncSubmissionType As GalneRen.Pensions.Enums.PensionSyncSubmissionType

    End Sub
    ''' <summary>
    ''' Sets the text of the pending-submission label for a membership or contribution type. For any
    ''' other value the label keeps its current text.
    ''' </summary>
    Private Sub ChangePendingDisplayPanel(ByVal venmPensionSyncSubmissionType As GalneRen.Pensions.Enums.PensionSyncSubmissionType)

        If venmPensionSyncSubmissionType = GalneRen.Pensions.Enums.PensionSyncSubmissionType.Membership Then
            lblPendingSubmission.Text = "There is an outstanding Membership submission due. This must be processed before submitting contributions for this pay period."
        ElseIf venmPensionSyncSubmissionType = GalneRen.Pensions.Enums.PensionSyncSubmissionType.Contribution Then
            lblPendingSubmission.Text = "There is an outstanding Contribution submission due."

        End If

    End Sub


    ''' <summary>
    ''' The button is disabled before the worker starts, so a double click cannot queue a second
    ''' run. No code in this class enables it again.
    ''' </summary>
    Private Sub btnSubmit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSubmit.Click

        btnSubmit.Enabled = False

        Submit()

    End Sub


    ''' <summary>
    ''' The form is disposed straight after closing, so it cannot be shown again.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
        Me.Dispose()
    End Sub


    ''' <summary>
    ''' Shows the loading panel, then starts BW with the selected periods, frequency and fund,
    ''' unless the worker is already running. The return value is never assigned, so it is always
    ''' False.
    ''' </summary>
    Private Function Submit()

        'Declarations
        Dim blnReturn As Boolean
        Dim obj2PassThrough As Object
        Dim intTaxPeriodStart As Integer
        Dim intTaxPeriodEnd As Integer

        Try


            Me.LoadingPanel.Visible = True
            Me.LoadingPanel.BringToFront()
            Me.LoadingPanel.Message1 = "Submitting to Pension Sync..."
            Me.LoadingPanel.MessagePanelVisible = True
            Me.LoadingPanel.Refresh()
            Me.LoadingPanel.refreshControls()

            ' get from and to tax periods
            If Not Me.BW.IsBusy = True Then
                ' For 4-weekly, the start is moved back three periods from the From value, so a
                ' full four-week block is covered.
                GetPayPeriodSelection(intTaxPeriodStart, intTaxPeriodEnd)
                'Run the report in background
                obj2PassThrough = New Object() {intTaxPeriodStart, intTaxPeriodEnd, cboPayFrequency.SelectedValue, cboPensionFund.SelectedValue, cboPayFrequency.Text}
                BW.RunWorkerAsync(obj2PassThrough)
            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnReturn

    End Function

    ''' <summary>
    ''' Runs on the worker thread. It resolves the destination and fund rows, chooses the
    ''' multi-scheme, period-range or single-period submit call, and then polls the job's status
    ''' every five seconds for up to a minute. Setting e.Cancel makes the completion handler show
    ''' the gathered messages as "Submission Suspended".
    ''' </summary>
    Private Sub bw_Work(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)

        'Declarations
        Dim blnReturn As Boolean = True
        Dim et_Result As DialogResult
        Dim rspxSelectAccountLoginByAccountTypeForCompany As dstxAccountLoginByAccountTypeForCompany.spxSelectAccountLoginByAccountTypeForCompanyRow
        Dim dtxAccountLoginByAccountTypeForCompany As New dstxAccountLoginByAccountTypeForCompany.spxSelectAccountLoginByAccountTypeForCompanyDataTable
        Dim dtPensionFund As New dstPensionFund.tblPensionFundDataTable
        Dim dtTimeout As Date
        Dim intStart As Integer
        Dim intEnd As Integer
        Dim intBeneficiary As Integer = 0
        Dim intPensionFund As Integer = 0
        Dim objBLLAccount As New clsAccount
        Dim objBLLBLLMessage As New clsBLLMessage
        Dim objEnumConversion As New clsEnumConversion
        Dim objBLLPensionFund As New clsPensionFund
        Dim objPensionSync As New clsPensionSync

        Dim strPensionFundDescription As String = ""
        Dim strSelectedPayFrequency As String = ""
        Dim strPensionSyncDestination As String = ""
        Dim strJobID As String = ""
        Dim intPercentageComplete As Integer = 0
        Dim intPensionSyncTransactionID As Integer
        Dim objWorker As System.ComponentModel.BackgroundWorker = CType(sender, System.ComponentModel.BackgroundWorker)



        Try
            'check if another icw is trying to cancel the request
            If BW.CancellationPending Then
                e.Cancel = True
                Return

            End If

            ' The index positions follow the array built in Submit. intPensionFund receives the
            ' pay frequency value and intBeneficiary the pension fund value, and both are passed
            ' on to the submit calls under those names.
            intStart = Convert.ToInt32(e.Argument(0))
            intEnd = Convert.ToInt32(e.Argument(1))
            intPensionFund = Convert.ToInt32(e.Argument(2))
            intBeneficiary = Convert.ToInt32(e.Argument(3))
            strSelectedPayFrequency = e.Argument(4).ToString

            If objEnumConversion.GetPensionSyncDestinationFromEnum(mlngPensionProvider, strPensionSyncDestination) Then

                ' Fills a local fund table, which hides the form field of the same name here. The
                ' scheme-reference check below still reads the form-level table loaded by
                ' GetPensionFund.
                If objBLLPensionFund.GetPensionFundRow(intBeneficiary, dtPensionFund) Then

                    'Submit

                    If IsAnotherPensionFundWithSameSchemeReferenceAndPayFrequency(strSelectedPayFrequency, intEnd) And (mlngPensionProvider = PensionSyncDestination.PeoplesPension Or mlngPensionProvider = PensionSyncDestination.Nest Or mlngPensionProvider = PensionSyncDestination.NewportCCPensions) Then

                        If blnAdditionalPensionsRequiringSubmission Then
                            ' Feature sets 1, 2 and 4 get a confirmation dialog. Any other feature
                            ' set gets a refusal message, and et_Result is forced to No.
                            If gobjGlobalData.CurrentConfiguration.EnumFeatureSet = 1 Or gobjGlobalData.CurrentConfiguration.EnumFeatureSet = 2 Or gobjGlobalData.CurrentConfiguration.EnumFeatureSet = 4 Then ' NORSAVEL or TALMEVIK Plus or Pensions 1718
                                If blnPensionsFromPreviousTaxPeriod Then
                                    et_Result = MessageBox.Show("There is more than one pension scheme with the same scheme reference on this payroll; some which have not been paid up to the selected pay period." & System.Environment.NewLine & System.Environment.NewLine & "Only one submission can be made per scheme reference, per pay period, for this pension provider. Schemes not paid up to the current period will be excluded." & System.Environment.NewLine & System.Environment.NewLine & " Are you sure that you want to continue?", "Additional Pension Scheme Found", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
                                Else
                                    et_Result = MessageBox.Show("There is more than one pension scheme with the same scheme reference on this payroll." & System.Environment.NewLine & System.Environment.NewLine & "All pension schemes with the same reference will be included in this submission." & System.Environment.NewLine & System.Environment.NewLine & " Are you sure that you want to continue?", "Additional Pension Scheme Found", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
                                End If
                            Else
                                MessageBox.Show("Submission of pension scheme where additional schemes with the same reference exists is currently not supported.")
                                et_Result = DialogResult.No
                            End If
                        End If

                        ' If the check returned True without setting the additional-pensions flag,
                        ' no dialog is shown. et_Result then stays at its default and is not Yes,
                        ' so the run is logged as cancelled by the user.
                        If et_Result = DialogResult.Yes Then
                            blnReturn = objPensionSync.SubmitMembershipAndContributionsToPensionSyncMultiplePensions(Me.dtPensionFundAndLastPaidPeriod, gobjGlobalData.CurrentCompany.PKCompany, intEnd, intPensionFund, dtPensionFund(0).lngFKBeneficiary, Me.mlngPensionProvider, Me.mlngPensionFileType, intBeneficiary, Me.chkTestMode.Checked, Me.chkDoNotDeliver.Checked, intPensionSyncTransactionID, strJobID, mlsBLLMessage)
                        Else
                            blnReturn = False
                            mlsBLLMessage.Add(New clsBLLMessage("Process cancelled by user.", clsEnum.enmMessageType.Warning))
                        End If

                    Else


                        ' Submits each row of the local fund table. The transaction ID and job ID
                        ' left by the last call are the ones polled below.
                        For Each drPensionFund As dstPensionFund.tblPensionFundRow In dtPensionFund.Rows
                            mstrCurrentProcess = "Submitting to Pension Sync..."
                            BW.ReportProgress(0)

                            ' Both period-range cases pass intStart and intEnd, so every period in
                            ' the selected range is sent. The other path sends only intEnd.
                            If (mlngPensionProvider = PensionSyncDestination.LegalAndGeneral And mlngPensionSyncSubmissionType = PensionSyncSubmissionType.Contribution) Then
                                blnReturn = objPensionSync.SubmitMembershipAndContributionsByPeriodRangeToPensionSync(gobjGlobalData.CurrentCompany.PKCompany, intStart, intEnd, intPensionFund, drPensionFund.lngFKBeneficiary, Me.mlngPensionProvider, Me.mlngPensionFileType, intBeneficiary, Me.chkTestMode.Checked, Me.chkDoNotDeliver.Checked, intPensionSyncTransactionID, strJobID, mlsBLLMessage)
                            ElseIf (mlngPensionProvider = PensionSyncDestination.NOW And mlngPensionSyncSubmissionType = PensionSyncSubmissionType.Contribution) Then
                                blnReturn = objPensionSync.SubmitMembershipAndContributionsByPeriodRangeToPensionSync(gobjGlobalData.CurrentCompany.PKCompany, intStart, intEnd, intPensionFund, drPensionFund.lngFKBeneficiary, Me.mlngPensionProvider, Me.mlngPensionFileType, intBeneficiary, Me.chkTestMode.Checked, Me.chkDoNotDeliver.Checked, intPensionSyncTransactionID, strJobID, mlsBLLMessage)
                            Else


                                blnReturn = objPensionSync.SubmitMembershipAndContributionsToPensionSync(gobjGlobalData.CurrentCompany.PKCompany, intEnd, intPensionFund, drPensionFund.lngFKBeneficiary, Me.mlngPensionProvider, Me.mlngPensionFileType, intBeneficiary, Me.chkTestMode.Checked, Me.chkDoNotDeliver.Checked, intPensionSyncTransactionID, strJobID, mlsBLLMessage)

                            End If

                        Next

                    End If

                    ' Polls until the job reports 100% or a status call fails. A call fails about
                    ' every 5 seconds, so the one-minute limit allows about 12 status checks.
                    ' Leaving the loop on timeout does not set e.Cancel, so the completion handler
                    ' reports "still in progress".
                    If blnReturn Then

                        dtTimeout = DateTime.Now
                        Do Until intPercentageComplete >= 100 Or blnReturn = False

                            If DateTime.Now > dtTimeout.AddMinutes(1) Then
                                ' The timeout message is added only if no other message has been
                                ' gathered, so earlier errors are not buried under it.
                                If mlsBLLMessage.Count = 0 Then
                                    objBLLBLLMessage.MessageTitle = "Timeout"
                                    objBLLBLLMessage.MessageDescription = "The submission has timed out. Please try again in a while."
                                    objBLLBLLMessage.MessageLocation = "PensionSyncSubmission"
                                    objBLLBLLMessage.MessageType = clsEnum.enmMessageType.Warning
                                    mlsBLLMessage.Add(objBLLBLLMessage)
                                End If

                                Exit Do
                            Else
                                ' Each poll reports its percentage, which the ProgressChanged
                                ' handler shows and stores in intProgress.
                                blnReturn = GetPensionSyncStatus(intPensionSyncTransactionID, strJobID, intPercentageComplete, mlsBLLMessage)
                                BW.ReportProgress(intPercentageComplete)
                                If blnReturn Then

                                    Thread.Sleep(5000)
                                Else
                                    e.Cancel = True
                                    Exit Do
                                End If

                            End If
                        Loop

                    Else

                        ' A failed submit call cancels the run, so the messages it returned are
                        ' shown as suspended.
                        e.Cancel = True

                    End If

                Else

                    mlsBLLMessage.Add(New clsBLLMessage("Could not locate beneficiary.", clsEnum.enmMessageType.Error))
                    e.Cancel = True


                End If

            Else
                'Pension Provider unknown
                mlsBLLMessage.Add(New clsBLLMessage("Could not find Pension Sync destination code.", clsEnum.enmMessageType.Error))
                e.Cancel = True
            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Converts the From/To combo text into the tax period range for submission. For 4-weekly, From
    ''' 8 and To 8 give start 5 and end 8, covering four weeks. Other frequencies use From as it is.
    ''' </summary>
    Private Sub GetPayPeriodSelection(ByRef intTaxWMStart As Integer, ByRef intTaxWMEnd As Integer)
        If Me.cboPayFrequency.Text = "4-weekly" Then
            intTaxWMStart = Convert.ToInt32(Me.cboPayPeriodFrom.Text) - 3
        Else
            intTaxWMStart = Convert.ToInt32(Me.cboPayPeriodFrom.Text)
        End If
        intTaxWMEnd = Convert.ToInt32(Me.cboPayPeriodTo.Text)
    End Sub

    ''' <summary>
    ''' Asks the business layer for the job's percentage and messages. It returns False on failure,
    ''' which stops both polling loops, and returns True if an exception is caught and displayed.
    ''' </summary>
    Private Function GetPensionSyncStatus(ByVal intPKPensionSyncTransaction As Integer, ByVal strJobId As String, ByRef rintPercentageComplete As Integer, ByRef rlsBLLMessages As List(Of clsBLLMessage)) As Boolean

        'Declarations
        Dim objPensionSync As New clsPensionSync
        Dim blnReturn As Boolean = True

        Try


            blnReturn = objPensionSync.GetPensionSyncJobStatus(intPKPensionSyncTransaction, strJobId, rintPercentageComplete, rlsBLLMessages)

        Catch ex As Exception
            objMessage.DisplayExceptionError(ex)
        End Try

        Return blnReturn

    End Function
    ''' <summary>
    ''' Runs on the UI thread. It keeps the last percentage for the completion handler and shows it
    ''' on the loading panel.
    ''' </summary>
    Private Sub bw_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs)
        intProgress = e.ProgressPercentage

        Me.LoadingPanel.Message1 = e.ProgressPercentage.ToString & "% Complete"
        Me.LoadingPanel.Refresh()
        Me.LoadingPanel.refreshControls()

    End Sub

    ''' <summary>
    ''' Cancelled runs show the gathered messages as suspended, and unhandled errors are added to
    ''' the list and shown as failed. A normal end chooses its message from intProgress, so a run
    ''' that timed out below 100% reads "still in progress".
    ''' </summary>
    Private Sub bw_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        If e.Cancelled = True Then
            Me.LoadingPanel.ErrorList = mlsBLLMessage
            Me.LoadingPanel.processMessages("Submission Suspended")
            btnSubmit.Enabled = False
        ElseIf e.Error IsNot Nothing Then
            mlsBLLMessage.Add(New clsBLLMessage(e.Error.Message.ToString & " - " & If(e.Error.InnerException IsNot Nothing, e.Error.InnerException.ToString, ""), clsEnum.enmMessageType.Error))
            Me.LoadingPanel.ErrorList = mlsBLLMessage
            Me.LoadingPanel.processFailed("Submission Failed")
            btnSubmit.Enabled = False
        Else
            Me.LoadingPanel.ErrorList = mlsBLLMessage
            If intProgress < 100 Then
                Me.LoadingPanel.processMessages("Submission still in progress...")
            Else

                Me.LoadingPanel.processMessages("Successfully Submitted")
            End If


        End If
        Me.LoadingPanel.Visible = True
        Me.LoadingPanel.BringToFront()

    End Sub

    ''' <summary>
    ''' Polls the first pending transaction found during Initialise every second for up to one
    ''' minute. dtPendingTransaction must hold at least one row. A status failure cancels the run. A
    ''' timeout returns without cancelling, so completion reports "still in progress".
    ''' </summary>
    Private Sub bwRetrievePendingSubmissions_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bwRetrievePendingSubmissions.DoWork

        'Declarations
        Dim blnReturn As Boolean = True
        Dim intPercentageComplete As Integer = 0
        Dim Arguments As Object = e.Argument
        Dim dteTimeout As DateTime = DateTime.Now

        Do Until intPercentageComplete >= 100 Or blnReturn = False


            If DateTime.Now > dteTimeout.AddMinutes(1) Then
                Exit Sub
            Else
                blnReturn = GetPensionSyncStatus(dtPendingTransaction(0).lngPKPensionSyncTransaction, dtPendingTransaction(0).strJobId, intPercentageComplete, mlsBLLMessage)
                bwRetrievePendingSubmissions.ReportProgress(intPercentageComplete)
                If blnReturn Then

                    Thread.Sleep(1000)
                Else
                    e.Cancel = True
                    Exit Sub
                End If

            End If
        Loop

    End Sub

    ''' <summary>
    ''' Same display as the submission worker's progress handler. Both workers write intProgress.
    ''' </summary>
    Private Sub bwRetrievePendingSubmissions_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bwRetrievePendingSubmissions.ProgressChanged


        intProgress = e.ProgressPercentage

        Me.LoadingPanel.Message1 = e.ProgressPercentage.ToString & "% Complete"
        Me.LoadingPanel.Refresh()
        Me.LoadingPanel.refreshControls()
    End Sub

    ''' <summary>
    ''' Mirrors bw_RunWorkerCompleted, but on normal completion the panel's processComplete is used
    ''' instead of processMessages.
    ''' </summary>
    Private Sub bwRetrievePendingSubmissions_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bwRetrievePendingSubmissions.RunWorkerCompleted
        If e.Cancelled = True Then
            Me.LoadingPanel.ErrorList = mlsBLLMessage
            Me.LoadingPanel.processMessages("Submission Suspended")
            btnSubmit.Enabled = False
        ElseIf e.Error IsNot Nothing Then
            mlsBLLMessage.Add(New clsBLLMessage(e.Error.Message.ToString & " - " & If(e.Error.InnerException IsNot Nothing, e.Error.InnerException.ToString, ""), clsEnum.enmMessageType.Error))
            Me.LoadingPanel.ErrorList = mlsBLLMessage
            Me.LoadingPanel.processFailed("Submission Failed")
            btnSubmit.Enabled = False
        Else
            Me.LoadingPanel.ErrorList = mlsBLLMessage
            If intProgress < 100 Then
                Me.LoadingPanel.processComplete("Submission still in progress...", "", "")
            Else
                Me.LoadingPanel.processComplete("Successfully Submitted", "", "")
            End If


        End If
        Me.LoadingPanel.Visible = True
        Me.LoadingPanel.BringToFront()


    End Sub

    ''' <summary>
    ''' Shows the loading panel and starts the retrieval worker unless it is already running. The
    ''' return value is never assigned.
    ''' </summary>
    Private Function RetrieveSubmission()
        'Declarations
        Dim blnReturn As Boolean
        Try
            Me.LoadingPanel.Visible = True
            Me.LoadingPanel.BringToFront()
            Me.LoadingPanel.Message1 = "Retrieving Pension Sync Submission"
            Me.LoadingPanel.MessagePanelVisible = True
            Me.LoadingPanel.Refresh()
            Me.LoadingPanel.refreshControls()
            If Not Me.bwRetrievePendingSubmissions.IsBusy = True Then

                Me.bwRetrievePendingSubmissions.RunWorkerAsync()
            End If


        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnReturn
    End Function

    Private Sub btnRetrievePendingSubmissions_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRetrievePendingSubmissions.Click

        Me.RetrieveSubmission()
    End Sub
    ''' <summary>
    ''' Handles changes to the To combo. It pulls From into line once loading has finished.
    ''' </summary>
    Private Sub cboPayPeriod_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboPayPeriodTo.SelectedIndexChanged

        If Not Me.blnLoading Then
            SetCorrespondingTaxPeriodFromCBO()
        End If
        Dim enmPensionSyncSubmissionType As GalneRen.Pensions.Enums.PensionSyncSubmissionType

    End Sub

    ''' <summary>
    ''' Builds a preview file for the selected fund and periods on the UI thread, using the same
    ''' branch choice as bw_Work but with no confirmation dialog. If the preview fails, the first
    ''' gathered message is shown in an error box.
    ''' </summary>
    Private Sub btnPreviewSubmission_Click(sender As Object, e As EventArgs) Handles btnPreviewSubmission.Click
        'Declarations
        Dim blnReturn As Boolean = True
        Dim intTaxWMPeriod As Integer
        Dim objPensionSync As New clsPensionSync

        Dim objDTMessage As New clsBLLMessage
        Dim dtPensionFund As New dstPensionFund.tblPensionFundDataTable

        Dim objBLLPensionFund As New clsPensionFund
        Dim objEnumConversion As New clsEnumConversion
        Dim strPensionSyncDestination As String = ""
        Dim strHistoryPath As String = ""
        Dim strSelectedPayFrequency As String = ""
        Dim strPayFrequency As String = ""
        Dim dtTransactionDateTime As Date
        Dim intPensionSyncTransaction As Integer = 0
        Dim intPayPeriodEnd As Integer
        Dim intPayPeriodStart As Integer
        Dim intPensionFund As Integer = 0
        Dim intPayFrequency As Integer = 0
        Try

            ' Here the frequency value is passed as intPayFrequency and the fund value as
            ' intPensionFund, unlike the swapped names used in bw_Work.
            intPayPeriodEnd = Convert.ToInt32(cboPayPeriodTo.Text)
            intPayPeriodStart = Convert.ToInt32(cboPayPeriodFrom.Text)
            intPayFrequency = Convert.ToInt32(cboPayFrequency.SelectedValue)
            intPensionFund = Convert.ToInt32(cboPensionFund.SelectedValue)
            strSelectedPayFrequency = cboPayFrequency.Text

            If objEnumConversion.GetPensionSyncDestinationFromEnum(Me.mlngPensionProvider, strPensionSyncDestination) Then

                If objBLLPensionFund.GetPensionFundRow(intPensionFund, dtPensionFund) Then

                    If IsAnotherPensionFundWithSameSchemeReferenceAndPayFrequency(strSelectedPayFrequency, intPayPeriodEnd) And (mlngPensionProvider = PensionSyncDestination.PeoplesPension Or mlngPensionProvider = PensionSyncDestination.Nest Or mlngPensionProvider = PensionSyncDestination.NewportCCPensions) Then
                        ' Feature sets 1, 2 and 4 preview every fund sharing the scheme reference.
                        ' Other feature sets preview only the selected fund.
                        If gobjGlobalData.CurrentConfiguration.EnumFeatureSet = 1 Or gobjGlobalData.CurrentConfiguration.EnumFeatureSet = 2 Or gobjGlobalData.CurrentConfiguration.EnumFeatureSet = 4 Then ' NORSAVEL or TALMEVIK Plus or Pensions 1718
                            blnReturn = objPensionSync.PreviewMembershipAndContributionsFileMultiPension(Me.dtPensionFundAndLastPaidPeriod, gobjGlobalData.CurrentCompany.PKCompany, intPayPeriodEnd, intPayFrequency, dtPensionFund(0).lngFKBeneficiary, Me.mlngPensionProvider, Me.mlngPensionFileType, intPensionFund, mlsBLLMessage)
                        Else
                            blnReturn = objPensionSync.PreviewMembershipAndContributionsFile(gobjGlobalData.CurrentCompany.PKCompany, intPayPeriodEnd, intPayFrequency, dtPensionFund(0).lngFKBeneficiary, Me.mlngPensionProvider, Me.mlngPensionFileType, intPensionFund, mlsBLLMessage)
                        End If
                    Else

                        If mlngPensionProvider = PensionSyncDestination.LegalAndGeneral And mlngPensionSyncSubmissionType = PensionSyncSubmissionType.Contribution Then
                            ' Applies the same three-period shift that GetPayPeriodSelection
                            ' applies for 4-weekly, so the previewed range matches what would be
                            ' submitted.
                            If strSelectedPayFrequency = "4-weekly" Then
                                intPayPeriodStart = intPayPeriodStart - 3
                            End If
                            blnReturn = objPensionSync.PreviewMembershipAndContributionsFileByPeriodRange(gobjGlobalData.CurrentCompany.PKCompany, intPayPeriodStart, intPayPeriodEnd, intPayFrequency, dtPensionFund(0).lngFKBeneficiary, Me.mlngPensionProvider, Me.mlngPensionFileType, intPensionFund, mlsBLLMessage)
                        ElseIf mlngPensionProvider = PensionSyncDestination.NOW And mlngPensionSyncSubmissionType = PensionSyncSubmissionType.Contribution Then
                            blnReturn = objPensionSync.PreviewMembershipAndContributionsFileByPeriodRange(gobjGlobalData.CurrentCompany.PKCompany, intPayPeriodStart, intPayPeriodEnd, intPayFrequency, dtPensionFund(0).lngFKBeneficiary, Me.mlngPensionProvider, Me.mlngPensionFileType, intPensionFund, mlsBLLMessage)
                        Else
                            blnReturn = objPensionSync.PreviewMembershipAndContributionsFile(gobjGlobalData.CurrentCompany.PKCompany, intPayPeriodEnd, intPayFrequency, dtPensionFund(0).lngFKBeneficiary, Me.mlngPensionProvider, Me.mlngPensionFileType, intPensionFund, mlsBLLMessage)
                        End If

                    End If
                End If

            End If

            If Not blnReturn Then
                MessageBox.Show(mlsBLLMessage(0).MessageDescription, mlsBLLMessage(0).MessageTitle, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Reloads the selected fund's row into dtPensionFund after loading, so the scheme check always
    ''' uses the current selection.
    ''' </summary>
    Private Sub cboPensionFund_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboPensionFund.SelectedIndexChanged
        If Not Me.blnLoading Then
            GetPensionFund()
        End If
    End Sub

    ''' <summary>
    ''' Handles changes to the From combo. It pushes To forward when From passes it.
    ''' </summary>
    Private Sub cboPayPeriodFrom_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboPayPeriodFrom.SelectedIndexChanged
        If Not Me.blnLoading Then
            SetCorrespondingTaxPeriodToCBO()
        End If
    End Sub




#End Region

End Class
