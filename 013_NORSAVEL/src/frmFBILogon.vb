' Collects the sender ID and password for an online filing run, lets the user pick which return or
' RTI message to send, and then opens the form or submission routine that handles that choice. On
' load, Initialise resets shared submission state, fills the credentials through PopulateForm and
' sets which options are enabled, visible or checked in EnableControls, based on company settings,
' employee counts and earlier log rows. The OK, test and query buttons set the target website and
' test flag in gobjGlobalData and then call FBILogon. FBILogon turns the checked option into
' gobjGlobalData.FBIType, checks the credentials, closes this form and branches on that type. The
' QuerySubmissionStatus and EPS properties must be set before the form loads, because Initialise
' and EnableControls read them then.
Option Strict Off
Option Explicit On

Imports ADODB
Imports VELRERIX
Imports GovGateway
Imports SolviDex
''' <summary>
''' Dialog shown before an online submission; most of its work reads and writes the shared
''' gobjGlobalData object rather than fields of its own.
''' </summary>
Friend Class frmFBILogon
	Inherits System.Windows.Forms.Form
	
	Private Enum qgFormStateEnum
		qgFormStateDefault = 0
		qgFormStateModification = 1
	End Enum
	
	Private Const mstr_MODULE_NAME As String = "frmFBI"
	
	Private mblnDirty As Boolean
	
	''' <summary>
	''' Set False at the start of Initialise and True only after every load step has finished, so it
	''' stays False if loading raised an error.
	''' </summary>
	Private mblnPopulated As Boolean
    ''' <summary>
    ''' When True the form is in query mode: the caption changes, extra options are shown, and
    ''' FBILogon opens frmFBIMain to poll status instead of starting a new submission.
    ''' </summary>
    Private mblnQuerySubmissionStatus As Boolean
    ''' <summary>
    ''' When True, EnableControls ends by checking and enabling the EPS option, overriding earlier
    ''' disabling such as the 250-employee rule.
    ''' </summary>
    Private mblnEPS As Boolean

    Public Property EPS() As Boolean
        Get
            Return mblnEPS
        End Get
        Set(ByVal value As Boolean)
            mblnEPS = value
        End Set
    End Property
	
    Public Property QuerySubmissionStatus() As Boolean
        Get
            Return mblnQuerySubmissionStatus
        End Get
        Set(ByVal Value As Boolean)
            mblnQuerySubmissionStatus = Value
        End Set
    End Property
	
	Public Property Populated() As Boolean
		Get
			Populated = mblnPopulated
		End Get
		Set(ByVal Value As Boolean)
			mblnPopulated = Value
		End Set
	End Property
	
	
    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Live submission path: sets the shared test website to the configured live URL and clears the
    ''' test flag before FBILogon hands over to the submission forms.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        On Error GoTo ErrorHandler

        gobjGlobalData.TestWebsite = gobjGlobalData.RTILiveURL
        gobjGlobalData.FBITest = False

        FBILogon()

        Exit Sub

ErrorHandler:
        ' NORSAVEL is the default error source; replacing it with this handler's name makes the
        ' displayed error name the failing routine. A source already set by a deeper handler is
        ' left as it is.
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmFBI.cmdOK_Click"
        End If
        DisplayErrorMessage(Err)

    End Sub

    ''' <summary>
    ''' Test submission path, reached through cmdVSIPS, which EnableControls shows only when the
    ''' developer directory exists and the company is RTI-enabled; it targets a fixed test
    ''' transaction engine address and sets FBITest.
    ''' </summary>
    Private Sub cmdVSIPS_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdVSIPS.Click
        On Error GoTo ErrorHandler
        ' Trace messages appear only when a directory with this name exists relative to the
        ' current working directory.
        If System.IO.Directory.Exists("TALMEVIK DEV MSG") Then
            DisplayInformationMessage("cmdVSIPS_Click")
        End If

        gobjGlobalData.TestWebsite = "https://test-transaction-engine.tax.service.gov.uk/submission"
        gobjGlobalData.FBITest = True

        If System.IO.Directory.Exists("TALMEVIK DEV MSG") Then
            DisplayInformationMessage("Before call to FBILogon()")
        End If
        ' Stamps today's date into the shared timestamp before the logon runs.
        gobjGlobalData.TimeStamp = Today()
        FBILogon()

        Exit Sub

ErrorHandler:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmFBI.cmdVSIPS_Click"
        End If
        DisplayErrorMessage(Err)

    End Sub
    Private Sub frmFBILogon_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then ShowHelp(Me)
    End Sub
	
	''' <summary>
	''' Errors re-raised by Initialise, including those from PopulateForm and EnableControls, end up
	''' here and are displayed, so the form still opens.
	''' </summary>
	Private Sub frmFBILogon_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrorHandler

        If Initialise() Then
            'All good
        End If

        Exit Sub

ErrorHandler:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmFBI.Form_Load"
        End If
        DisplayErrorMessage(Err)

    End Sub
	
	Private Sub txtPassword_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPassword.Enter
		Call SelectText(txtPassword, 0)
	End Sub
	
	''' <summary>
	''' Keeps focus in an empty password box; when the box has text, the event's existing Cancel
	''' value is written back unchanged.
	''' </summary>
	Private Sub txtPassword_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtPassword.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		If Len(txtPassword.Text) = 0 Then
			Call DisplayWarningMessage("You must enter a value for Password")
			Cancel = True
		End If
        eventArgs.Cancel = Cancel
	End Sub
	
	Private Sub txtRetypePassword_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtRetypePassword.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		' Character code 22 is the control character that Ctrl+V produces, so pasting into the
		' retype box clears it and the keystroke is swallowed.
		If KeyAscii = 22 Then
			txtRetypePassword.Text = ""
			Call DisplayValidationMessage("You can not copy your password into this field.")
			KeyAscii = 0
		End If
		' A zero code is written back and also marked handled, so the control ignores the
		' keystroke; other keys pass through unchanged.
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	Private Sub txtSenderID_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSenderID.Enter
		Call SelectText(txtSenderID, 0)
	End Sub
	
	''' <summary>
	''' Same rule as the password box: an empty sender ID keeps focus here and shows a warning.
	''' </summary>
	Private Sub txtSenderID_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtSenderID.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        If Len(txtSenderID.Text) = 0 Then
            Call DisplayWarningMessage("You must enter a value for Sender ID")
            Cancel = True
        End If
        eventArgs.Cancel = Cancel
    End Sub
	
	''' <summary>
	''' Called only from Load. Success is recorded in Populated, and failures are re-raised so that
	''' Load displays them.
	''' </summary>
	Private Function Initialise() As Boolean
		On Error GoTo ErrorHandler
		
		Dim sTaxYearStart As String
		Dim rsEYUs As Recordset
		Dim lngResult As Integer
		Dim objCursor As System.Windows.Forms.Cursor
		
        Populated = False
		' Reset on each load so that a value left by an earlier run is not reused.
		gobjGlobalData.EPSFuturePeriodOfInactivity = False
		
		objCursor = System.Windows.Forms.Cursor.Current
		System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
		
        Call DisplayFormIcon(Me)
		
		' The EAS part counters are cleared before SetNumberOfParts is called with the company's
		' tax district and reference; a result of 0 is treated as 1 when sTaxYearStart is built.
		gobjGlobalData.EASNumberOfParts = 0
		gobjGlobalData.EASUniquePartID = ""
		lngResult = SetNumberOfParts(gobjGlobalData.CurrentCompany.FKTaxDistrict, gobjGlobalData.CurrentCompany.TaxRef, rsEYUs)
		
		If lngResult = 0 Then
			sTaxYearStart = "1"
		Else
			sTaxYearStart = lngResult.ToString
		End If
		
		' Credentials are filled before the options are configured; an error in either routine
		' jumps to the handler below and leaves Populated False.
		Call PopulateForm()
		
		Call EnableControls()
		
		' The caller must set QuerySubmissionStatus before showing the form, because the caption
		' is chosen here during Load.
		If QuerySubmissionStatus Then
			Me.Text = "FBI Query Status"
		Else
			Me.Text = "FBI Submission"
		End If
		
		' FBIMode is set to True here, and this form never sets it back.
		gobjGlobalData.FBIMode = True
		
		System.Windows.Forms.Cursor.Current = objCursor

        Populated = True
        Exit Function

ErrorHandler:
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "frmFBI.Initialise"
		End If
		Err.Raise(Err.Number, Err.Source, Err.Description)
	End Function
	
	''' <summary>
	''' Decides which options the user may pick. RTI companies see fraRTIType and other companies
	''' see fraFBIType; the OptFBIType settings below are applied even when their frame is hidden.
	''' </summary>
	Private Sub EnableControls()
		
        On Error GoTo ErrorHandler

        Dim bolAnyRTISubmitted As Boolean
        Dim bolValidCIS As Boolean = True
        Dim lobjCompanyExtension As clsCompanyExtensions
        Dim lrstSubmissions As Recordset
        Dim strSQL As String = ""
        Dim strTaxYear As String

        cmdQueryEASSubmissionStatus.Visible = False
        ' The configuration and the company must both have RTI enabled; otherwise the older option
        ' frame is shown and the EAS query button stays hidden.
        If gobjGlobalData.CurrentConfiguration.RTIEnabled And gobjGlobalData.CurrentCompany.RTIEnabled Then
            fraRTIType.Visible = True
            fraFBIType.Visible = False
            If QuerySubmissionStatus = True Then
                optRTIEYU.Visible = True
            End If
            ' Onboarded companies get FPS, EPS and EYU enabled with FPS preselected. EYU is then
            ' disabled if the log already holds a year-end EYU, that is, one with end period 12
            ' and status P or S.
            If gobjGlobalData.CurrentCompany.RTIOnboarded = True Then
                optRTIFPS.Enabled = True
                optRTIFPS.Checked = True
                optRTIEPS.Enabled = True
                optRTIEYU.Enabled = True
                lrstSubmissions = New ADODB.Recordset
                strSQL = "Select * from tblRTILog where lngFKCompany = " & gobjGlobalData.CurrentCompany.PKCompany & _
                     " AND strRTIMessageType = 'EYU' AND (strStatus = 'P' or strStatus = 'S') and lngEndPeriod = 12"
                ' A True result with a recordset that is not both BOF and EOF means at least one
                ' matching log row exists.
                If gobjVELRERIX.TorteTecSelectRecordset(strSQL, lrstSubmissions, 1) Then
                    If Not (lrstSubmissions.BOF And lrstSubmissions.EOF) Then
                        optRTIEYU.Enabled = False
                    End If
                End If
                lrstSubmissions = Nothing
            Else
                optRTIFPS.Enabled = True
                optRTIFPS.Checked = True
                optRTIEPS.Enabled = True
                optRTIEYU.Enabled = True
                Dim EmployeeRst As Recordset
                EmployeeRst = New Recordset
                If gobjVELRERIX.TALMEVIKSelectEmployeesForCompanyRst(gobjGlobalData.CurrentCompany.PKCompany, True, EmployeeRst, clsQTACBL.qgEmployeesForCompanySelectOptions.qgEmployeeSelectWithEOYOption) Then
                    ' For a company not yet onboarded, 250 or more employees returned by this
                    ' query disables FPS and EPS; EYU stays available.
                    If EmployeeRst.RecordCount >= 250 Then
                        optRTIFPS.Enabled = False
                        optRTIEPS.Enabled = False
                    End If
                End If
                ' TaxYear is read as 'YYYY-YYYY', and Substring(5) takes the second year:
                ' '2016-2017' gives '2017', so the cutoff is '20/04/2017'. Under Option Strict Off
                ' that string is converted to a date for the comparison, and after that day FPS is
                ' unchecked and disabled.
                strTaxYear = gobjGlobalData.TaxYear.Substring(5)
                If gobjGlobalData.CurrentConfiguration.RTIEnabled Then
                    If Today() > "20/04/" & strTaxYear Then 'is the last day a FPS is allowed code below should allow monthly as regular and July for pay after 6th of each month
                        optRTIFPS.Enabled = False
                        optRTIFPS.Checked = False
                    End If
                End If

                ' A pending EAS (status P) makes the query button visible, so its status can be
                ' polled from this form.
                lrstSubmissions = New ADODB.Recordset
                strSQL = "Select * from tblRTILog where lngFKCompany = " & gobjGlobalData.CurrentCompany.PKCompany & _
                     " AND strRTIMessageType = 'EAS' AND strStatus = 'P'"
                If gobjVELRERIX.TorteTecSelectRecordset(strSQL, lrstSubmissions, 1) Then
                    If Not (lrstSubmissions.BOF And lrstSubmissions.EOF) Then
                        bolAnyRTISubmitted = True
                    End If
                End If
                lrstSubmissions = Nothing
                If bolAnyRTISubmitted = True Then
                    cmdQueryEASSubmissionStatus.Visible = True
                End If
                ' Same year-end EYU check as in the onboarded branch: a pending or submitted
                ' period-12 EYU disables the EYU option.
                lrstSubmissions = New ADODB.Recordset
                strSQL = "Select * from tblRTILog where lngFKCompany = " & gobjGlobalData.CurrentCompany.PKCompany & _
                     " AND strRTIMessageType = 'EYU' AND lngEndPeriod = 12 and (strStatus = 'P' or strStatus = 'S') "
                If gobjVELRERIX.TorteTecSelectRecordset(strSQL, lrstSubmissions, 1) Then
                    If Not (lrstSubmissions.BOF And lrstSubmissions.EOF) Then
                        optRTIEYU.Enabled = False
                    End If
                End If
                lrstSubmissions = Nothing
            End If
            ' The same 20 April cutoff is applied again here, so it covers onboarded companies as
            ' well.
            strTaxYear = gobjGlobalData.TaxYear.Substring(5)
            If gobjGlobalData.CurrentConfiguration.RTIEnabled Then
                If Today() > "20/04/" & strTaxYear Then 'is the last day a FPS is allowed code below should allow monthly as regular and July for pay after 6th of each month
                    optRTIFPS.Enabled = False
                    optRTIFPS.Checked = False
                End If
            End If

        Else
            fraRTIType.Visible = False
            fraFBIType.Visible = True
            cmdQueryEASSubmissionStatus.Visible = False
        End If
        ' Indices 6 and 7 are offered only to bureau or specialist users.
        If gobjGlobalData.Bureau = True Or gobjGlobalData.Specialist = True Then
            OptFBIType.Item(6).Enabled = True
            OptFBIType.Item(7).Enabled = True
        Else
            OptFBIType.Item(6).Enabled = False
            OptFBIType.Item(7).Enabled = False
        End If

        ' cmdVSIPS appears only when this directory exists on drive C and the company is
        ' RTI-enabled.
        If System.IO.Directory.Exists("C:\TALMEVIK Developer") Then
            If gobjGlobalData.CurrentCompany.RTIEnabled Then
                cmdVSIPS.Visible = True
            Else
                cmdVSIPS.Visible = False
            End If
        Else
            cmdVSIPS.Visible = False
        End If

        ' When IsTaxOfficePAYEUnique is True, index 4 is enabled and preselected. Otherwise index
        ' 4 is disabled and the default falls to index 5 for ordinary users, or to index 6
        ' (enabled above) for bureau and specialist users.
        If IsTaxOfficePAYEUnique(gobjGlobalData.CurrentCompany.FKTaxDistrict, gobjGlobalData.CurrentCompany.TaxRef) Then
            OptFBIType.Item(4).Enabled = True
            OptFBIType.Item(4).Checked = True
        Else
            OptFBIType.Item(4).Enabled = False
            If gobjGlobalData.Bureau = False And gobjGlobalData.Specialist = False Then
                OptFBIType.Item(5).Checked = True
            Else
                OptFBIType.Item(6).Checked = True
            End If
        End If

        If QuerySubmissionStatus Then
            OptFBIType.Item(1).Visible = True
        End If

        ' CIS options need a non-zero contractor UTR on the first company extension record and a
        ' non-empty COTAXUTR. Either missing clears bolValidCIS and shows the explanatory labels;
        ' if the extension lookup returns False, only the COTAXUTR check applies.
        lobjCompanyExtension = New clsCompanyExtensions
        If gobjVELRERIX.TorteTecSelectEntityByFK("CompanyExtension", "Company", gobjGlobalData.CurrentCompany.PKCompany, lobjCompanyExtension, "") Then
            If lobjCompanyExtension.Item(1).ContractorUTR = 0 Then
                bolValidCIS = False
            End If
        End If
        If gobjGlobalData.CurrentCompany.COTAXUTR.Length = 0 Then
            bolValidCIS = False
        End If
        If bolValidCIS Then
            OptFBIType.Item(9).Enabled = True
            OptFBIType.Item(8).Enabled = True
            optRTICISMonthlyReturn.Enabled = True
            optRTICISVerification.Enabled = True
            optRTIResubmitCISMonthlyReturn.Enabled = True
        Else
            OptFBIType.Item(9).Enabled = False
            OptFBIType.Item(8).Enabled = False
            lblCISDoc.Visible = True
            optRTICISMonthlyReturn.Enabled = False
            optRTICISVerification.Enabled = False
            optRTIResubmitCISMonthlyReturn.Enabled = False
            lblRTICISDoc.Visible = True
        End If

        If QuerySubmissionStatus Then
            OptFBIType.Item(11).Visible = True
        Else
            OptFBIType.Item(11).Visible = False
        End If

        ' An accounts office reference of any length other than 13 characters disables index 9 and
        ' the CIS monthly options even when the UTR checks passed; index 8 and CIS verification
        ' keep their earlier state.
        If gobjGlobalData.CurrentCompany.AccountOfficeRef.Length <> 13 Then
            OptFBIType.Item(9).Enabled = False
            lblCISDoc.Visible = True
            optRTICISMonthlyReturn.Enabled = False
            optRTIResubmitCISMonthlyReturn.Enabled = False
            lblRTICISDoc.Visible = True
        End If

        ' Applied last, so a caller that sets EPS forces the EPS option on regardless of the rules
        ' above.
        If EPS Then
            optRTIEPS.Checked = True
            optRTIEPS.Enabled = True
        End If

        Exit Sub

ErrorHandler:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmFBI.EnableControls"
        End If
        ' Re-raised so that Initialise, and then Load, receive the error with this routine's name
        ' as its source.
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Sub
	
	''' <summary>
	''' Fills the credentials from the current company when it has a sender ID, otherwise from the
	''' first FBIRegistration record. The password goes into both boxes, so the match check in
	''' FBILogon passes unless the user edits one of them.
	''' </summary>
	Private Sub PopulateForm()
		On Error GoTo ErrorHandler
		
        Dim objFBIRegistrations As clsFBIRegistrations
		
		If Len(gobjGlobalData.CurrentCompany.SenderId) > 0 Then
            With gobjGlobalData.CurrentCompany
                txtSenderID.Text = .SenderId
                txtPassword.Text = .AuthenicationValue
                txtRetypePassword.Text = .AuthenicationValue
            End With
		Else
            objFBIRegistrations = New clsFBIRegistrations
            ' Only Item(1) is read, so with several registrations the first one returned is used;
            ' if the select returns False, the boxes keep their existing text.
            If gobjVELRERIX.TorteTecSelectEntities("FBIRegistration", clsQTACBL.TorteTecFieldSelectionEnum.qgFieldSelection, objFBIRegistrations, Nothing, clsQTACBL.TorteTecSortOrderEnum.qgSortOrderNone) Then
                With objFBIRegistrations
                    txtSenderID.Text = .Item(1).SenderId
                    txtPassword.Text = .Item(1).AuthenicationValue
                    txtRetypePassword.Text = .Item(1).AuthenicationValue
                End With
            End If
		End If
		
		' On a developer machine, loading also stamps today's date into the shared timestamp.
		If System.IO.Directory.Exists("C:\TALMEVIK Developer") Then
			gobjGlobalData.TimeStamp = Today()
		End If
		
		Exit Sub
		
ErrorHandler: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "frmFBI.PopulateForm"
		End If
		Err.Raise(Err.Number, Err.Source, Err.Description)
	End Sub
	
    ''' <summary>
    ''' Reads the checked option into gobjGlobalData.FBIType, checks that the two password boxes
    ''' match and that a sender ID is present, and stores the trimmed credentials. It then closes
    ''' this form and branches on the query flag and FBIType. Errors are displayed here rather than
    ''' re-raised.
    ''' </summary>
    Public Sub FBILogon()
		
        Dim blnValidationPassed As Boolean
        Dim lobjEmployees As clsEmployees
        Dim llngMessageID As Long
        Dim strMessage As String = ""

        On Error GoTo ErrorHandler

        If System.IO.Directory.Exists("TALMEVIK DEV MSG") Then
            DisplayInformationMessage("Start of FBILogon")
        End If

        lobjEmployees = New clsEmployees

        ' The loop keeps the highest checked index; if no button is checked, or the frame is
        ' hidden, FBIType keeps whatever value the global already held.
        If fraFBIType.Visible = True Then
            For MyCounter As Integer = 0 To 11
                If OptFBIType.Item(MyCounter).Checked Then
                    gobjGlobalData.FBIType = MyCounter
                End If
            Next
        End If

        ' RTI options are tested in order, so a later checked option wins. Both the new and the
        ' resubmitted CIS monthly option map to qgFBICISMonthly.
        If fraRTIType.Visible = True Then
            If optRTIFPS.Checked Then
                gobjGlobalData.FBIType = qgFBIType.qgFBI_RTI_FPS
            End If
            If optRTIEPS.Checked Then
                gobjGlobalData.FBIType = qgFBIType.qgFBI_RTI_EPS
            End If
            If optRTIEYU.Checked Then
                gobjGlobalData.FBIType = qgFBIType.qgFBI_RTI_EYU
            End If
            If optRTICISMonthlyReturn.Checked Then
                gobjGlobalData.FBIType = qgFBIType.qgFBICISMonthly
            End If
            If optRTIResubmitCISMonthlyReturn.Checked Then
                gobjGlobalData.FBIType = qgFBIType.qgFBICISMonthly
            End If
            If optRTICISVerification.Checked Then
                gobjGlobalData.FBIType = qgFBIType.qgFBICISVerification
            End If
        End If
        ' A mismatch is reported before an empty sender ID is; either failure leaves the form open
        ' and the stored credentials unchanged.
        If Not (txtRetypePassword.Text = txtPassword.Text) Then
            Call DisplayValidationMessage("Password does not match.")

        Else
            If Len(txtSenderID.Text) = 0 Then
                Call DisplayInformationMessage("You must enter User ID and Password.")
            Else
                gobjGlobalData.SenderID = Trim(txtSenderID.Text)
                gobjGlobalData.Password = Trim(txtPassword.Text)

                ' A new clsReportValues replaces any report state left in the global by an earlier
                ' run.
                gObjReportValues = New clsReportValues

                ' The dialog is closed before any follow-on form opens, so the forms below run
                ' after this one has gone.
                Call Me.Close()

                ' Query mode is tested first, so it takes precedence over any FBIType. frmFBIMain
                ' opens with its status timer running and submission disabled, and afterwards the
                ' company tree in the open frmMain form is rebuilt.
                If QuerySubmissionStatus Then
                    Dim objEASSubmission As New frmFBIMain
                    With objEASSubmission
                        .QuerySubmissionStatus = QuerySubmissionStatus
                        .tmrQueryStatus.Enabled = True
                        .cmdSubmit.Enabled = False
                        .ShowDialog()
                    End With
                    objEASSubmission = Nothing

                    Dim tabCollection As FormCollection
                    tabCollection = Application.OpenForms
                    Dim frm As frmMain
                    frm = DirectCast(tabCollection.Item("frmMain"), frmMain)
                    frm.PopulateTreeView(gobjGlobalData.CurrentCompany.CompanyName)
                ElseIf gobjGlobalData.FBIType = qgFBIType.qgFBI_RTI_FPS Then
                    Me.Close()
                    ' For FPS, EPS and EYU, the Enabled state set by EnableControls decides the
                    ' outcome: a disabled option is reported as already submitted instead of
                    ' opening its form.
                    If optRTIFPS.Enabled Then
                        Dim objFPSSelection As New frmFPSSelection
                        objFPSSelection.ShowDialog(My.Forms.frmMDI)
                        objFPSSelection = Nothing
                    Else
                        DisplayInformationMessage("The FPS has already been submitted for " & gobjGlobalData.CurrentCompany.CompanyName)
                    End If

                ElseIf gobjGlobalData.FBIType = qgFBIType.qgFBI_RTI_EPS Then
                    Me.Close()
                    If optRTIEPS.Enabled Then
                        Dim objEPSSelection As New frmEPSSelection
                        objEPSSelection.ShowDialog(My.Forms.frmMDI)
                        objEPSSelection = Nothing
                    Else
                        DisplayInformationMessage("The EPS has already been submitted for " & gobjGlobalData.CurrentCompany.CompanyName)
                    End If

                ElseIf gobjGlobalData.FBIType = qgFBIType.qgFBI_RTI_EYU Then
                    Me.Close()
                    If optRTIEYU.Enabled Then
                        ' BulkEYU is set before either EYU path runs.
                        gobjGlobalData.BulkEYU = True

                        ' Companies not yet onboarded send one EYU per employee for periods 12 to
                        ' 12 and, on success, follow it with an EPS with year-end declarations.
                        ' Onboarded companies send the EYU with the thirteenth argument False, and
                        ' no EPS follows.
                        If Not gobjGlobalData.CurrentCompany.RTIOnboarded Then
                            strMessage = "An EYU will be created for each employee containing their YTD figures - OK?"
                            ' 4 + 32 asks MsgBox for Yes and No buttons with a question icon; only
                            ' Yes continues.
                            If MsgBox(strMessage, 4 + 32) = MsgBoxResult.Yes Then
                                ' Built from the current tax year, e.g. "2016-" plus Val("2016") + 1 gives "2016-2017".
                                gobjGlobalData.EYUTaxYear = gobjGlobalData.TaxYear.Substring(0, 5) & (Val(gobjGlobalData.TaxYear.Substring(0, 4)) + 1).ToString
                                If SubmitRTIDocument(4, gobjGlobalData.CurrentCompany, gobjGlobalData.CurrentCompany.FKLUPayFrequency, 12, 12, False, False, lobjEmployees, llngMessageID, True, False, False, True, -1) Then
                                    strMessage = "An EPS will now be created for each employee with EOY declarations."
                                    DisplayInformationMessage(strMessage)
                                    gobjGlobalData.GlobalEPSYearEndDeclarations = True
                                    SubmitEPSAfterEYU(12, 12)
                                End If
                            End If
                        Else
                            strMessage = "An EYU will be created for every employee with the change values set to the last week/month figures - OK?"
                            If MsgBox(strMessage, 4 + 32) = MsgBoxResult.Yes Then
                                SubmitRTIDocument(4,
                                    gobjGlobalData.CurrentCompany,
                                    gobjGlobalData.CurrentCompany.FKLUPayFrequency,
                                    12, 12,
                                    False, False, lobjEmployees,
                                    llngMessageID,
                                    True, False, False,
                                False, -1)
                            End If
                        End If
                    Else
                        DisplayInformationMessage("The EYU has already been submitted for " & gobjGlobalData.CurrentCompany.CompanyName)
                    End If

                ElseIf gobjGlobalData.FBIType = qgFBIType.qgFBIP38A And Not gobjGlobalData.CurrentCompany.RTIEnabled Then
                    ' This and the other older return types below are matched only when the
                    ' company is not RTI-enabled; for an RTI company they fall through to the
                    ' final Else, which reports that no option was selected.
                    Dim objP38AFBI As New frmFBIP38A
                    objP38AFBI.ShowDialog(My.Forms.frmMDI)
                    objP38AFBI = Nothing

                ElseIf gobjGlobalData.FBIType = qgFBIType.qgFBIP14Part And Not gobjGlobalData.CurrentCompany.RTIEnabled Then
                    ' For the qgFBIP14Part and qgFBIP453 branches, a False result from
                    ' EOYValidationReport ends the run without opening a form.
                    blnValidationPassed = EOYValidationReport(gobjGlobalData.CurrentCompany.PKCompany, True, 0, 0, 0, 0, 0, 0, 0, 0, False)
                    If blnValidationPassed Then
                        Dim objFBIForm As New frmFBIP35
                        objFBIForm.ValidationPassed = True
                        objFBIForm.ShowDialog(My.Forms.frmMDI)
                        objFBIForm = Nothing
                    End If

                ElseIf gobjGlobalData.FBIType = qgFBIType.qgFBIP35Part And Not gobjGlobalData.CurrentCompany.RTIEnabled Then
                    ' The P35 part form opens only when ValidatePayeRef accepts the company.
                    If ValidatePayeRef(gobjGlobalData.CurrentCompany.PKCompany) Then
                        Dim objFBIForm As New frmFBIP35
                        objFBIForm.ValidationPassed = True
                        objFBIForm.ShowDialog(My.Forms.frmMDI)
                        objFBIForm = Nothing
                    End If

                ElseIf gobjGlobalData.FBIType = qgFBIType.qgFBIP451 And Not gobjGlobalData.CurrentCompany.RTIEnabled Then
                    Dim objP451 As New frmFBIP451
                    ' One form serves both P45 types, and P45Type tells it which one was chosen.
                    objP451.P45Type = qgFBIType.qgFBIP451
                    objP451.ShowDialog(My.Forms.frmMDI)
                    objP451 = Nothing

                ElseIf gobjGlobalData.FBIType = qgFBIType.qgFBIP453 And Not gobjGlobalData.CurrentCompany.RTIEnabled Then
                    blnValidationPassed = EOYValidationReport(gobjGlobalData.CurrentCompany.PKCompany, True, 0, 0, 0, 0, 0, 0, 0, 0, False)
                    If blnValidationPassed Then
                        Dim objP451 As New frmFBIP451
                        objP451.P45Type = qgFBIType.qgFBIP453
                        objP451.ShowDialog(My.Forms.frmMDI)
                        objP451 = Nothing
                    End If

                ElseIf gobjGlobalData.FBIType = qgFBIType.qgFBIP46 And Not gobjGlobalData.CurrentCompany.RTIEnabled Then
                    Dim objFBI46 As New frmFBIP46Company
                    objFBI46.ShowDialog(My.Forms.frmMDI)
                    objFBI46 = Nothing
                ElseIf gobjGlobalData.FBIType = qgFBIType.qgFBIP46Pension And Not gobjGlobalData.CurrentCompany.RTIEnabled Then
                    Dim objFBI46 As New frmP46Pension
                    objFBI46.ShowDialog(My.Forms.frmMDI)
                    objFBI46 = Nothing

                ElseIf gobjGlobalData.FBIType = qgFBIType.qgFBIWNU And Not gobjGlobalData.CurrentCompany.RTIEnabled Then
                    ' WNU, CIS monthly and CIS verification each first require PrepareXML for the
                    ' company with 1; a False result closes the dialog and nothing else runs.
                    If Not PrepareXML(gobjGlobalData.CurrentCompany.PKCompany, 1) Then
                        Me.Close()
                    Else
                        BuildWNUXML(gobjGlobalData.CurrentCompany.PKCompany, gobjGlobalData.CurrentEmployee.PKEmployee)
                    End If
                ElseIf gobjGlobalData.FBIType = qgFBIType.qgFBICISMonthly Then
                    ' The CIS branches have no RTIEnabled condition, so they serve RTI and older
                    ' companies alike.
                    If Not PrepareXML(gobjGlobalData.CurrentCompany.PKCompany, 1) Then
                        Me.Close()
                    Else
                        Dim objCISMonthlyReturnForm As New frmCISMonthlyReturn

                        objCISMonthlyReturnForm.ShowDialog(My.Forms.frmMDI)
                        objCISMonthlyReturnForm = Nothing
                    End If
                ElseIf gobjGlobalData.FBIType = qgFBIType.qgFBICISVerification Then
                    If Not PrepareXML(gobjGlobalData.CurrentCompany.PKCompany, 1) Then
                        Me.Close()
                    Else
                        Dim objCISVerify As New frmCISVerify
                        objCISVerify.ShowDialog(My.Forms.frmMDI)
                        objCISVerify = Nothing
                    End If
                Else
                    ' Any other type for a non-RTI company runs the year-end validation and, if it
                    ' passes, opens frmFBIP35 without an owner window.
                    If Not gobjGlobalData.CurrentCompany.RTIEnabled Then
                        blnValidationPassed = EOYValidationReport(gobjGlobalData.CurrentCompany.PKCompany, True, 0, 0, 0, 0, 0, 0, 0, 0, False)
                        If blnValidationPassed Then
                            Dim objFBIForm As New frmFBIP35
                            objFBIForm.ValidationPassed = True
                            objFBIForm.ShowDialog()
                            objFBIForm = Nothing
                        End If
                    Else
                        DisplayInformationMessage("No option has been selected.")
                        Exit Sub
                    End If
                End If
            End If

        End If

        Exit Sub

ErrorHandler:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmFBI.FBILogon"
        End If
        Call DisplayErrorMessage(Err)

    End Sub

    Private Sub _OptFBIType_8_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _OptFBIType_8.CheckedChanged

    End Sub

    Private Sub _OptFBIType_2_CheckedChanged(sender As Object, e As EventArgs) Handles _OptFBIType_2.CheckedChanged

    End Sub

    Private Sub _OptFBIType_10_CheckedChanged(sender As Object, e As EventArgs) Handles _OptFBIType_10.CheckedChanged

    End Sub

    Private Sub fraRTIType_Enter(sender As Object, e As EventArgs) Handles fraRTIType.Enter

    End Sub

	''' <summary>
	''' Sets query mode and reruns FBILogon, whose first branch then opens frmFBIMain to poll
	''' status; the EPS option is unchecked beforehand.
	''' </summary>
	Private Sub cmdQueryEASSubmissionStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdQueryEASSubmissionStatus.Click
        On Error GoTo ErrorHandler

        optRTIEPS.Checked = False

        optRTIEPS.Checked = False
		QuerySubmissionStatus = True
		FBILogon()
		
		Exit Sub
		
ErrorHandler: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "frmFBI.cmdQueryEASSubmissionStatus_Click"
		End If
		Call DisplayErrorMessage(Err)
	End Sub
	
	Private Sub txtNumberOfParts_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) 
		Dim KeyAscii As Short = Asc(e.KeyChar)
		' The keystroke goes through ValidDigit; a returned 0 is written back and marked handled,
		' so the character is not entered.
		KeyAscii = ValidDigit(KeyAscii, False, False)
		e.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			e.Handled = True
		End If
	End Sub
	
	Private Sub txtNumberOfParts_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) 
	End Sub
	
	Private Sub txtNumberOfParts_Validating(ByVal sender As Object, ByVal e As System.EventArgs) 
	End Sub
	
	''' <summary>
	''' Runs on both check and uncheck. The pay frequency frame is shown only for onboarded
	''' companies. The radio button matching the company's pay frequency is then checked, using the
	''' keys of the WEEKLY, 2-WEEKLY and 4-WEEKLY lookup rows found by name without regard to case.
	''' </summary>
	Private Sub optRTIEYU_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optRTIEYU.CheckedChanged
		Dim objLUPayFrequencys As clsLUPayFrequencys
		Dim objLUPayFrequency As clsLUPayFrequency
		Dim lngPayFrequencyWeekly As Long = 0
        Dim lng2WeeklyPayFrequency As Long = 0
        Dim lng4WeeklyPayFrequency As Long = 0

		If gobjGlobalData.CurrentCompany.RTIOnboarded Then
			fraPayFrequency.Visible = True
		Else
			fraPayFrequency.Visible = False
		End If
		
		objLUPayFrequencys = New clsLUPayFrequencys
		If gobjVELRERIX.TorteTecSelectEntities("LUPayFrequency", clsQTACBL.TorteTecFieldSelectionEnum.qgFieldSelection, objLUPayFrequencys, Nothing, clsQTACBL.TorteTecSortOrderEnum.qgSortOrderNone) Then
			With objLUPayFrequencys
				For Each objLUPayFrequency In .CollectionObj
					If objLUPayFrequency.PayFrequency.ToUpper = "WEEKLY" Then
						lngPayFrequencyWeekly = objLUPayFrequency.PKLUPayFrequency
					End If
					If objLUPayFrequency.PayFrequency.ToUpper = "2-WEEKLY" Then
						lng2WeeklyPayFrequency = objLUPayFrequency.PKLUPayFrequency
					End If
					If objLUPayFrequency.PayFrequency.ToUpper = "4-WEEKLY" Then
						lng4WeeklyPayFrequency = objLUPayFrequency.PKLUPayFrequency
					End If
				Next
			End With
		End If
		
		' Any frequency not matched falls back to monthly; for example, a company whose
		' FKLUPayFrequency equals the 4-WEEKLY key gets opt4Weekly. If the lookup fails, all three
		' keys stay 0, so only a company key of 0 would select weekly.
		With gobjGlobalData.CurrentCompany
			If .FKLUPayFrequency = lngPayFrequencyWeekly Then
				optWeekly.Checked = True
			ElseIf .FKLUPayFrequency = lng2WeeklyPayFrequency Then 
				opt2Weekly.Checked = True
            ElseIf .FKLUPayFrequency = lng4WeeklyPayFrequency Then
                opt4Weekly.Checked = True
            Else
                optMonthly.Checked = True
			End If
		End With
		
	End Sub
	
	''' <summary>
	''' Choosing EPS hides the pay frequency frame that the EYU option may have shown.
	''' </summary>
	Private Sub optRTIEPS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optRTIEPS.CheckedChanged
		fraPayFrequency.Visible = False
	End Sub
	
	''' <summary>
	''' Choosing FPS hides the pay frequency frame in the same way.
	''' </summary>
	Private Sub optRTIFPS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optRTIFPS.CheckedChanged
		fraPayFrequency.Visible = False
	End Sub
End Class
