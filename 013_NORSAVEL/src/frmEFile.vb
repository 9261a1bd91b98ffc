' Drives a dialog that collects sender credentials and a tax district for the current company,
' then builds and optionally sends a P45 part 1, P45 part 3 or P46 for the current employee, or
' prints a P45. On load, Initialise fills the credential and tax district controls, sets the
' caption and test-only controls from gobjGlobalData.FBIType, and locks the send controls for
' RTI-enabled companies. The Submit and Efile buttons both save the tax district and credentials
' first and then call Efile, which dispatches on FBIType; the form-level Submit flag decides
' whether a built GovTalk document is handed to frmFBIMain. State is shared through
' gobjGlobalData, gObjReportValues and the mcolTaxDistricts collection behind the tax district
' combo. Event handlers show errors with DisplayErrorMessage, while helper routines re-raise them
' with a qualified Source so that the calling handler shows the message.
Option Explicit On
Imports System.IO
Imports VELRERIX

Friend Class frmEFile
	Inherits System.Windows.Forms.Form

    Private Const mstr_MODULE_NAME As String = "frmEFile"

    ''' <summary>
    ''' Loaded by PopulateTaxDistricts. PopulateTaxDistrictCombo, SetComboTaxDistrict and
    ''' PopulateLabelsforTaxDistrict read it, so it must be loaded before the combo is filled or
    ''' matched.
    ''' </summary>
    Private mcolTaxDistricts As clsTaxDistricts
    ''' <summary>
    ''' Set by the two send buttons before Efile runs. True makes the P45 paths open frmFBIMain with
    ''' the built document. False stops them after BuildP45.
    ''' </summary>
    Private mblnSubmit As Boolean

    Public Property Submit() As Boolean
        Get
            Submit = mblnSubmit
        End Get
        Set(ByVal Value As Boolean)
            mblnSubmit = Value
        End Set
    End Property

	Private Sub chkTestInLive_Click()

    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        ' Any failure is reported here rather than passed on; a Source of NORSAVEL is replaced so
        ' that the message names this handler. The other handlers follow the same pattern.
        On Error GoTo ErrLabel

        Me.Close()

        Exit Sub
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmEFile.cmdCancel_Click"
            DisplayErrorMessage(Err)
        End With
    End Sub

    ''' <summary>
    ''' Builds the return without sending it. Submit is cleared first, so Efile's P45 paths stop
    ''' after BuildP45 and never open frmFBIMain. Unlike cmdSubmit_Click, a timestamp that fails
    ''' IsDate and is not the literal checked below only shows a message, and the handler then
    ''' carries on.
    ''' </summary>
    Private Sub cmdEfile_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEfile.Click
        On Error GoTo ErrLabel
        Submit = False

        ' A valid date overrides the timestamp held in gobjGlobalData. Any other text leaves the
        ' stored value as it was.
        If IsDate(mecTimeStamp.Text) Then
            gobjGlobalData.TimeStamp = mecTimeStamp.Text
        Else
            If mecTimeStamp.Text = "  /  /" Then
                'DO NOTHING
            Else
                DisplayValidationMessage("Invalid Timestamp.")
            End If
        End If

        'Update tax district, senderId and password details before EFiling
        Call UpdateTaxDistrictDetails()
        ' Passes the typed sender ID and password to UpdateFBIDetails before Efile reads the same
        ' text boxes again into gobjGlobalData.
        Call UpdateFBIDetails(txtSenderID.Text, txtPassword.Text)
        Efile()

        Exit Sub
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmEFile.cmdPrintP45_Click"
            DisplayErrorMessage(Err)
        End With
    End Sub

    ''' <summary>
    ''' Prints the P45 through PrintP45, which shows its own errors, so this handler's error path is
    ''' only reached if the call itself fails.
    ''' </summary>
    Private Sub cmdPrintP45_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPrintP45.Click
        On Error GoTo ErrLabel

        PrintP45()

        Exit Sub
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmEFile.cmdPrintP45_Click"
            DisplayErrorMessage(Err)
        End With
    End Sub

    ''' <summary>
    ''' Sends the return. When the test box is ticked, the fixed test endpoint is stored in
    ''' gobjGlobalData.TestWebsite first. An invalid timestamp ends the whole operation before
    ''' anything is saved. Submit is set True only after the tax district and credentials have been
    ''' saved, so Efile passes the built document on to frmFBIMain.
    ''' </summary>
    Private Sub cmdSubmit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSubmit.Click
        On Error GoTo ErrLabel

        If chkTestWebsite.CheckState = CheckState.Checked Then
            gobjGlobalData.TestWebsite = "https://test-transaction-engine.tax.service.gov.uk/submission"
        End If

        If IsDate(mecTimeStamp.Text) Then
            gobjGlobalData.TimeStamp = mecTimeStamp.Text
        Else
            If mecTimeStamp.Text = "  /  /" Then
                'DO NOTHING
            Else
                DisplayValidationMessage("Invalid Timestamp.")
                Exit Sub
            End If
        End If

        ' Replaces any earlier global report settings with a new clsReportValues; Efile replaces
        ' it once more before building.
        gObjReportValues = New clsReportValues

        'Update tax district, senderId and password details before EFiling
        Call UpdateTaxDistrictDetails()
        Call UpdateFBIDetails(txtSenderID.Text, txtPassword.Text)

        ' Must be set before Efile, which reads it to decide whether the built P45 is sent through
        ' frmFBIMain.
        Submit = True
        Efile()

        Exit Sub
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmEFile.cmdSubmit_Click"
            DisplayErrorMessage(Err)
        End With
    End Sub

    Private Sub frmEFile_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' F1 opens help for this form through ShowHelp; every other key passes through untouched.
        If e.KeyCode = Windows.Forms.Keys.F1 Then ShowHelp(Me)
    End Sub

    Private Sub frmEFile_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrLabel

        Initialise()

        Exit Sub
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmEFile.Form_Load"
            DisplayErrorMessage(Err)
        End With
    End Sub

    ''' <summary>
    ''' Order matters. PopulateForm enables the send buttons through CheckCredentials and
    ''' CheckTaxDistrictDetails, and EnableControls runs last so that its RTI-enabled lockout
    ''' overrides that. The function returns the default False, and Form_Load ignores the result.
    ''' </summary>
    Private Function Initialise() As Boolean
        On Error GoTo ErrLabel

        Call DisplayFormIcon(Me)

        Call PopulateForm()
        Call SetDefaults()
        Call EnableControls()

        Exit Function
ErrLabel:
        ' .Raise rethrows with the possibly rewritten Source, so frmEFile_Load's handler displays
        ' it with this routine's name.
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmEFile.Initialise"
            .Raise(.Number, .Source, .Description)
        End With
    End Function

    ''' <summary>
    ''' Sets the print buttons by FBIType. P45 part 1 shows cmdPrintP45, P45 part 3 hides both print
    ''' buttons, and P46 hides only cmdPrintP45. Other types keep the designer settings. For an
    ''' RTI-enabled company, the credential group, the tax district frame and both send buttons are
    ''' disabled, and the warning group is hidden.
    ''' </summary>
    Private Sub EnableControls()
        On Error GoTo ErrLabel

        'Set the defaults for this form
        If gobjGlobalData.FBIType = qgFBIType.qgFBIP451 Then
            cmdPrintP45.Visible = True
        ElseIf gobjGlobalData.FBIType = qgFBIType.qgFBIP453 Then
            cmdPrintP45.Visible = False
            cmdPrintPlainPaperP45.Visible = False
        ElseIf gobjGlobalData.FBIType = qgFBIType.qgFBIP46 Then
            cmdPrintP45.Visible = False
        End If

        If gobjGlobalData.CurrentCompany.RTIEnabled Then
            grpAuth.Enabled = False
            cmdSubmit.Enabled = False
            cmdEfile.Enabled = False
            fraTaxDistrict.Enabled = False
            grpWarning.Visible = False
        End If

        Exit Sub
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmEFile.EnableControls"
            .Raise(.Number, .Source, .Description)
        End With
    End Sub

    ''' <summary>
    ''' The test-only controls are shown, and the test-website box is pre-ticked, only when a
    ''' particular local directory exists. Otherwise they are hidden and the box keeps whatever
    ''' state it already had. The function always returns False, and Initialise discards the value.
    ''' </summary>
    Function SetDefaults()

        Dim blnEnableButtons As Boolean = False

        blnEnableButtons = False

        If Directory.Exists("C:\TALMEVIK Developer") Then
            chkTestWebsite.Visible = True
            chkTestWebsite.CheckState = CheckState.Checked
            mecTimeStamp.Visible = True
            lblTimeStamp.Visible = True
        Else
            chkTestWebsite.Visible = False
            mecTimeStamp.Visible = False
            lblTimeStamp.Visible = False
        End If

        ' Resets the timestamp box to its empty mask, so the send handlers see text that is not a
        ' date unless the user types one.
        mecTimeStamp.Text = "__/__/____"

        ' The caption follows FBIType. Any other type keeps the designer caption.
        If gobjGlobalData.FBIType = qgFBIType.qgFBIP451 Then
            Me.Text = "efile or print P45 Part 1"
        ElseIf gobjGlobalData.FBIType = qgFBIType.qgFBIP453 Then
            Me.Text = "efile P45 Part 3"
        ElseIf gobjGlobalData.FBIType = qgFBIType.qgFBIP46 Then
            Me.Text = "efile P46"
        End If

        Return blnEnableButtons
    End Function

    ''' <summary>
    ''' Prepares the XML for the current company, closing the form if that fails. It then copies the
    ''' test flag and the typed credentials into gobjGlobalData and dispatches on FBIType. P45 part
    ''' 1 is handled inline, while P45 part 3 and P46 go to EfileP453 and EfileP46. Errors are
    ''' re-raised to the button handler that called it.
    ''' </summary>
    Private Sub Efile()
        On Error GoTo ErrLabel

        Dim blnOK As Boolean, blnContinue As Boolean, lngConfirmation As Integer
        Dim strErrLabel As String, strResponse As String = Nothing, strSenderCompany As String
        Dim xdocGovTalk As MSXML2.DOMDocument30 = Nothing
        Dim colRecordIDs As Collection
        Dim objGovTalkData As clsGovTalkData = Nothing
        Dim lngFBIType As Integer, lngReturnType As Integer
        Dim lngMaxYears As Integer, lngSelected As Integer

        blnOK = True
        blnContinue = False
        strErrLabel = ""
        strResponse = ""
        strSenderCompany = gobjGlobalData.CurrentCompany.CompanyName

        ' Each Efile run starts from a new clsReportValues, including runs from cmdEfile_Click,
        ' which does not create one itself.
        gObjReportValues = New clsReportValues

        ' PrepareXML is called with the company key and 1. A False result ends the operation and
        ' closes the dialog without building anything.
        If Not PrepareXML(gobjGlobalData.CurrentCompany.PKCompany, 1) Then
            Me.Close()
            Exit Sub
        End If

        ' FBITest follows the checkbox whether or not SetDefaults made it visible.
        If chkTestWebsite.CheckState = CheckState.Checked Then
            gobjGlobalData.FBITest = True
        Else
            gobjGlobalData.FBITest = False
        End If

        ' The credentials are taken untrimmed here, unlike FBILogon, which trims them before
        ' storing.
        gobjGlobalData.SenderID = txtSenderID.Text
        gobjGlobalData.Password = txtPassword.Text
        Select Case gobjGlobalData.FBIType

            Case qgFBIType.qgFBIP451

                'Must check if the P45 1 has already been accepted and confirm with
                'user before sending again
                With gobjGlobalData.CurrentEmployee
                    ' Status S means already accepted and P means sent but not yet accepted;
                    ' either one asks the user before a resend. Any other status, including blank,
                    ' continues straight to validation.
                    If .P451Status = "S" Or .P451Status = "P" Then
                        If .P451Status = "S" Then
                            strErrLabel = "P45(1) has already been accepted for this employee. Are you sure you want to send it again?"
                        ElseIf .P451Status = "P" Then
                            strErrLabel = "P45(1) has already been sent but not yet accepted. Are you sure you want to send again?"
                        End If
                        lngConfirmation = MsgBox(strErrLabel, MsgBoxStyle.Question + MsgBoxStyle.YesNo, gobjGlobalData.CurrentVariant.ApplicationTitle)
                        ' On Yes, the correlation ID and status are cleared and the employee is
                        ' saved through gobjVELRERIX before building, so the resend starts from a
                        ' blank status. On No, nothing is built, but the form still closes below.
                        If lngConfirmation = MsgBoxResult.Yes Then
                            blnContinue = True
                            .P451CorrelationID = ""
                            .P451Status = ""
                            blnOK = gobjVELRERIX.TorteTecUpdateEntity("Employee", gobjGlobalData.CurrentEmployee)
                        Else
                            blnContinue = False
                        End If
                    Else
                        blnContinue = True
                    End If


                    If blnContinue Then
                        ' The validation report runs for this one employee, with the employee key
                        ' in the third argument and zeros elsewhere. Only a True result lets
                        ' BuildP45 run.
                        If EOYValidationReport(gobjGlobalData.CurrentCompany.PKCompany, False, gobjGlobalData.CurrentEmployee.PKEmployee, 0, 0, 0, 0, 0, 0, 0, False) Then
                            lngReturnType = 1
                            ' BuildP45 receives the empty document and data variables together
                            ' with the company, sender name, employee, FBIType and return type 1.
                            ' They are used afterwards only when it returns True and Submit is
                            ' set.
                            If BuildP45(xdocGovTalk, objGovTalkData, lngSelected, strResponse, gobjGlobalData.CurrentCompany.PKCompany, strSenderCompany, .PKEmployee, gobjGlobalData.FBIType, lngMaxYears, lngReturnType) Then

                                ' Only the Submit button reaches frmFBIMain; the Efile button path
                                ' ends after building. The send form is modal, so this form closes
                                ' only after that form is dismissed.
                                If Submit Then
                                    Dim frmSend As frmFBIMain
                                    frmSend = New frmFBIMain

                                    With frmSend
                                        .CompanyName_Renamed = strSenderCompany
                                        .PKCompany = gobjGlobalData.CurrentCompany.PKCompany
                                        .xdocGovTalk = xdocGovTalk
                                        .GovTalkData = objGovTalkData
                                        .ShowDialog()
                                    End With
                                    frmSend = Nothing
                                    Me.Close()

                                End If

                            End If
                        End If
                    End If
                End With
                'end branch for P451

            Case qgFBIType.qgFBIP453
                EfileP453()

            Case qgFBIType.qgFBIP46
                EfileP46()

        End Select
        ' Reached after every branch, including FBI types the Select Case does not list, so the
        ' dialog closes whenever Efile finishes without error.
        Me.Close()


        Exit Sub
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmEFile.Efile"
            .Raise(.Number, .Source, .Description)
        End With

    End Sub

    ''' <summary>
    ''' Takes the credentials from the current company when it has a sender ID. Otherwise it takes
    ''' them from the first FBIRegistration record, and if that query returns False the boxes stay
    ''' blank. Both password boxes get the stored value, so the retype check passes unchanged. The
    ''' tax district list is then loaded, the company's district is selected, and the two check
    ''' routines set the notices and send buttons.
    ''' </summary>
    Private Sub PopulateForm()

        On Error GoTo ErrLabel

        Dim colSenderIDs As clsFBIRegistrations
        Dim CompanyRecord As clsCompany

        If Len(gobjGlobalData.CurrentCompany.SenderId) > 0 Then
            CompanyRecord = gobjGlobalData.CurrentCompany
            txtSenderID.Text = CompanyRecord.SenderId
            txtPassword.Text = CompanyRecord.AuthenicationValue
            txtRetypePassword.Text = CompanyRecord.AuthenicationValue
            CompanyRecord = Nothing
        Else
            colSenderIDs = New clsFBIRegistrations

            ' Only item 1 is read, so with several registrations the first one in the returned
            ' order wins.
            If gobjVELRERIX.TorteTecSelectEntities("FBIRegistration", clsQTACBL.TorteTecFieldSelectionEnum.qgFieldSelect03, colSenderIDs, Nothing, 0) Then

                txtSenderID.Text = colSenderIDs.Item(1).SenderId
                txtPassword.Text = colSenderIDs.Item(1).AuthenicationValue
                txtRetypePassword.Text = colSenderIDs.Item(1).AuthenicationValue

            End If
        End If

        ' PopulateTaxDistricts must run before PopulateTaxDistrictCombo, which enumerates
        ' mcolTaxDistricts directly.
        PopulateTaxDistricts()
        PopulateTaxDistrictCombo()
        If gobjGlobalData.CurrentCompany IsNot Nothing Then
            ' Changing SelectedIndex raises SelectedIndexChanged, which fills lblTaxDistrictName
            ' for the chosen district.
            Me.cboTaxDistrict.SelectedIndex = GetListIndexFromItemDataCbo(Me.cboTaxDistrict, gobjGlobalData.CurrentCompany.FKTaxDistrict)
        Else
            Me.cboTaxDistrict.SelectedIndex = 0
        End If
        txtTaxDistrictRef.Text = gobjGlobalData.CurrentCompany.TaxRef

        'Check if the credentials and tax district are 
        'entered and set the message and controls visibility accordingly.
        Call CheckCredentials()
        ' Both checks test the same five fields, so the send buttons end in the same state after
        ' either one runs. The second call only adds its own notice label.
        Call CheckTaxDistrictDetails()

        Exit Sub

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmEFile.PopulateForm"
            .Raise(.Number, .Source, .Description)
        End With

    End Sub

    Private Sub txtPassword_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPassword.Enter
        ' SelectText is given the box and 0 each time the password box gains focus.
        Call SelectText(txtPassword, 0)
    End Sub

    ''' <summary>
    ''' An empty password shows a warning and sets Cancel, which keeps focus in the box. The button
    ''' state is refreshed in either case.
    ''' </summary>
    Private Sub txtPassword_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtPassword.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        On Error GoTo ErrLabel

        If Len(txtPassword.Text) = 0 Then
            DisplayWarningMessage("You must enter a value for Password")
            Cancel = True
        End If

        Call CheckCredentials()

        GoTo ExitLabel
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmEFile.FBILogon"
            DisplayErrorMessage(Err)
        End With
ExitLabel:
        ' Written back at the end, so both the normal path and the error path leave Cancel as
        ' decided above.
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub txtRetypePassword_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtRetypePassword.KeyPress

        ' A key press whose character code is 22 empties the retype box and shows a message.
        ' KeyAscii then becomes 0, so Chr(0) is written back and Handled stops the control from
        ' inserting anything.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        If KeyAscii = 22 Then

            txtRetypePassword.Text = ""

            DisplayValidationMessage("You can not copy your password into this field.")
            KeyAscii = 0
        End If

        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If

    End Sub

    Private Sub txtSenderID_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSenderID.Enter
        Call SelectText(txtSenderID, 0)
    End Sub

    Private Sub txtSenderID_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtSenderID.Validating
        ' Only refreshes the notices and buttons; a blank sender ID is not rejected here.
        Dim Cancel As Boolean = eventArgs.Cancel
        On Error GoTo ErrLabel

        Call CheckCredentials()

        GoTo ExitLabel
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmEFile.FBILogon"
            DisplayErrorMessage(Err)
        End With
ExitLabel:
        eventArgs.Cancel = Cancel
    End Sub

    ''' <summary>
    ''' Requires matching password boxes and a sender ID, stores the trimmed credentials globally
    ''' and closes this form. It then runs the company-wide EOY validation report for the current
    ''' FBIType and opens the matching modeless entry form only if the report passes. Errors are
    ''' shown here rather than re-raised.
    ''' </summary>
    Private Sub FBILogon()
        On Error GoTo ErrLabel

        Dim blnDataOK As Boolean
        Dim dtmDate As Date
        Dim frmP451 As frmFBIP451
        Dim frmP46 As frmFBIP46
        Dim frmWNU As frmFBIWNU
        Dim lngReturnCode As Long

        If txtRetypePassword.Text <> txtPassword.Text Then
            DisplayValidationMessage("Password does not match.")
            Exit Sub
        End If

        If Len(txtSenderID.Text) = 0 Then
            DisplayInformationMessage("You must enter Sender ID and Password.")
            Exit Sub
        End If

        gobjGlobalData.SenderID = Trim(txtSenderID.Text)
        gobjGlobalData.Password = Trim(txtPassword.Text)
        ' The form closes before the follow-up form opens; the rest of this routine still runs
        ' after Close returns.
        Me.Close()

        If gobjGlobalData.FBIType = qgFBIType.qgFBIP451 Then
            blnDataOK = EOYValidationReport(gobjGlobalData.CurrentCompany.PKCompany, True, 0, 0, 0, 0, 0, 0, 0, 0, False)

            If blnDataOK Then
                frmP451 = New frmFBIP451
                frmP451.P45Type = qgFBIType.qgFBIP451
                frmP451.Show()
                frmP451 = Nothing
            End If
        ElseIf gobjGlobalData.FBIType = qgFBIType.qgFBIP453 Then
            blnDataOK = EOYValidationReport(gobjGlobalData.CurrentCompany.PKCompany, True, 0, 0, 0, 0, 0, 0, 0, 0, False)
            blnDataOK = EOYValidationReport(gobjGlobalData.CurrentCompany.PKCompany, True, 0, 0, 0, 0, 0, 0, 0, 0, False)

            If blnDataOK Then
                frmP451 = New frmFBIP451
                frmP451.P45Type = qgFBIType.qgFBIP453
                frmP451.Show()
                frmP451 = Nothing
            End If
        ElseIf gobjGlobalData.FBIType = qgFBIType.qgFBIP46 Then
            blnDataOK = EOYValidationReport(gobjGlobalData.CurrentCompany.PKCompany, True, 0, 0, 0, 0, 0, 0, 0, 0, False)

            If blnDataOK Then
                frmP46 = New frmFBIP46
                frmP46.Show()
                frmP46 = Nothing
            End If
        ElseIf gobjGlobalData.FBIType = qgFBIType.qgFBIWNU Then
            blnDataOK = EOYValidationReport(gobjGlobalData.CurrentCompany.PKCompany, True, 0, 0, 0, 0, 0, 0, 0, 0, False)

            If blnDataOK Then
                frmWNU = New frmFBIWNU
                frmWNU.Show()
                frmWNU = Nothing
            End If
        End If

        GoTo ExitLabel
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmEFile.FBILogon"
            DisplayErrorMessage(Err)
        End With
ExitLabel:

    End Sub

    ''' <summary>
    ''' Reads the node selected in frmMain's company tree. A name starting with Com fills CompanyId,
    ''' and one starting with Emp fills EmployeeId; for example, a node named Emp42 gives Emp, so
    ''' the current employee's key is used. Anything else leaves both unset. CrystalP45 chooses
    ''' InitReport with these local values; otherwise RunReportDll runs glng_R33_P45 with an empty
    ''' DataSet.
    ''' </summary>
    Private Sub PrintP45()

        On Error GoTo ErrLabel
        Dim objReportDataset As System.Data.DataSet = New DataSet
        Dim appOpenForms As FormCollection = System.Windows.Forms.Application.OpenForms
        ' Finds frmMain by name among the open forms. If it is not open, the tree access below
        ' fails and the error handler reports it.
        Dim oFrm As frmMain = CType(appOpenForms("frmMain"), frmMain)
        Dim objReportValues As clsReportValues = New clsReportValues
        If LeftString(oFrm.tvwCompany.SelectedNode.Name, 3) = "Com" Then
            objReportValues.CompanyId = gobjGlobalData.CurrentCompany.PKCompany
        ElseIf LeftString(oFrm.tvwCompany.SelectedNode.Name, 3) = "Emp" Then
            objReportValues.EmployeeId = gobjGlobalData.CurrentEmployee.PKEmployee
        End If
        objReportValues.ReportId = glng_R33_P45
        If gobjGlobalData.CrystalP45 Then
            objReportValues.SSRS = False
            InitReport(objReportValues, Nothing)
        Else
            objReportValues.SSRS = True
            RunReportDll(glng_R33_P45, objReportDataset, False, Nothing)
        End If

        objReportValues = Nothing
        oFrm = Nothing

        Exit Sub
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmEFile.PrintP45"
            DisplayErrorMessage(Err)
        End With
    End Sub
    ''' <summary>
    ''' Looks up the employee's P46 declaration. If one exists with status S or P, the user must
    ''' confirm a resend, which clears its correlation ID and status and saves it. If
    ''' InYearValidation then passes, frmFBIP46 opens modally for the employee. Submit plays no part
    ''' here.
    ''' </summary>
    Private Function EfileP46() As Boolean

        On Error GoTo ErrLabel

        Dim blnContinue As Boolean, blnOK As Boolean, lngConfirmation As Integer
        Dim colP46Declarations As clsP46Declarations
        Dim colEmployees As clsEmployees
        Dim lngSelected As Integer
        Dim xdocGovTalk As MSXML2.DOMDocument30 = Nothing
        Dim objGovTalkData As clsGovTalkData = Nothing
        Dim lngReturnType As Integer
        Dim strErrLabel As String = "", strResponse As String = "", strSenderCompany As String
        Dim frmP46 As frmFBIP46
        Dim lngMaxYears As Integer

        strSenderCompany = gobjGlobalData.CurrentCompany.CompanyName
        blnContinue = False


        colP46Declarations = New clsP46Declarations

        blnOK = True
        ' blnContinue starts True, so a missing declaration record, or a status other than S or P,
        ' proceeds without asking.
        blnContinue = True
        If gobjVELRERIX.TorteTecSelectEntityByFK("P46Declaration", "Employee", gobjGlobalData.CurrentEmployee.PKEmployee, colP46Declarations, "") Then
            With colP46Declarations.Item(1)
                If .P46Status = "S" Or .P46Status = "P" Then
                    If .P46Status = "S" Then
                        strErrLabel = "P46 has already been accepted for this employee. Are you sure you want to send it again?"
                    ElseIf .P46Status = "P" Then
                        strErrLabel = "P46 has already been sent but not yet accepted. Are you sure you want to send again?"
                    End If
                    lngConfirmation = MsgBox(strErrLabel, MsgBoxStyle.Question + MsgBoxStyle.YesNo, gobjGlobalData.CurrentVariant.ApplicationTitle)
                    If lngConfirmation = MsgBoxResult.Yes Then
                        blnContinue = True
                        .P46CorrelationID = ""
                        .P46Status = ""
                        blnOK = gobjVELRERIX.TorteTecUpdateEntity("P46Declaration", colP46Declarations.Item(1))

                    Else
                        blnContinue = False
                    End If
                End If
            End With
        End If

        If blnContinue Then
            ' InYearValidation fills lngMaxYears, which is checked below even when the dialog does
            ' not open.
            If InYearValidation(gobjGlobalData.CurrentEmployee, gobjGlobalData.CurrentCompany.PKCompany, lngMaxYears) Then
                frmP46 = New frmFBIP46
                frmP46.PKEmployee = gobjGlobalData.CurrentEmployee.PKEmployee
                frmP46.ShowDialog()
                frmP46 = Nothing
            End If
        End If


        ' A value above zero shows the EOY validation report for the company. blnOK is set False,
        ' but the function still returns its default.
        If lngMaxYears > 0 Then
            RunEOYValidationReport(gobjGlobalData.CurrentCompany.PKCompany)
            blnOK = False
        End If

        ' Runs whether or not the dialog was shown or validation failed, so no EOYValidation rows
        ' for the company remain for the next run.
        gobjVELRERIX.TorteTecDeleteEntityByFK("EOYValidation", "Company", gobjGlobalData.CurrentCompany.PKCompany)

        Exit Function
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmEFile.EfileP46"
            .Raise(.Number, .Source, .Description)
        End With


    End Function
    ''' <summary>
    ''' Works on the employee's first PreviousEmployment record. If none is found, nothing is built,
    ''' no validation report runs and the EOYValidation rows are left alone. A status of S or P
    ''' needs confirmation before the correlation ID and status are cleared and saved. After
    ''' InYearValidation passes, BuildP45 uses the record's FKEmployee, and only the Submit path
    ''' opens frmFBIMain modally and closes this form.
    ''' </summary>
    Private Function EfileP453() As Boolean

        On Error GoTo ErrLabel

        Dim blnContinue As Boolean, blnOK As Boolean, lngConfirmation As Integer
        Dim colPreviousEmployments As clsPreviousEmployments
        Dim lngSelected As Integer
        Dim xdocGovTalk As MSXML2.DOMDocument30 = Nothing
        Dim objGovTalkData As clsGovTalkData = Nothing
        Dim lngFBIType As Integer, lngReturnType As Integer
        Dim strErrLabel As String = "", strResponse As String = "", strSenderCompany As String
        ' This local frmMain is a frmFBIMain variable and, inside this function, it hides the
        ' frmMain form type used by the print routines.
        Dim frmMain As frmFBIMain
        Dim lngMaxYears As Integer

        strSenderCompany = gobjGlobalData.CurrentCompany.CompanyName
        blnContinue = False


        colPreviousEmployments = New clsPreviousEmployments


        If gobjVELRERIX.TorteTecSelectEntityByFK("PreviousEmployment", "Employee", gobjGlobalData.CurrentEmployee.PKEmployee, colPreviousEmployments, "") Then

            With colPreviousEmployments.Item(1)
                If .P453Status = "S" Or .P453Status = "P" Then
                    If .P453Status = "S" Then
                        strErrLabel = "P45(3) has already been accepted for this employee. Are you sure you want to send it again?"
                    ElseIf .P453Status = "P" Then
                        strErrLabel = "P45(3) has already been sent but not yet accepted. Are you sure you want to send again?"
                    End If
                    lngConfirmation = MsgBox(strErrLabel, MsgBoxStyle.Question + MsgBoxStyle.YesNo, gobjGlobalData.CurrentVariant.ApplicationTitle)
                    If lngConfirmation = MsgBoxResult.Yes Then

                        blnContinue = True
                        .P453CorrelationID = ""
                        .P453Status = ""
                        blnOK = gobjVELRERIX.TorteTecUpdateEntity("PreviousEmployment", colPreviousEmployments.Item(1))

                    Else
                        blnContinue = False
                    End If
                Else
                    blnContinue = True
                End If

                If blnContinue Then
                    If InYearValidation(gobjGlobalData.CurrentEmployee, gobjGlobalData.CurrentCompany.PKCompany, lngMaxYears) Then
                        lngReturnType = 1
                        If BuildP45(xdocGovTalk, objGovTalkData, lngSelected, strResponse, gobjGlobalData.CurrentCompany.PKCompany, strSenderCompany, .FKEmployee, gobjGlobalData.FBIType, lngMaxYears, lngReturnType) Then

                            If Submit Then

                                frmMain = New frmFBIMain
                                With frmMain
                                    .CompanyName_Renamed = strSenderCompany
                                    .PKCompany = gobjGlobalData.CurrentCompany.PKCompany
                                    .xdocGovTalk = xdocGovTalk
                                    .GovTalkData = objGovTalkData
                                    .ShowDialog()
                                End With
                                frmMain = Nothing
                                Me.Close()

                            End If
                        End If
                    End If
                End If

            End With


            ' Runs only when the PreviousEmployment lookup succeeded. A positive lngMaxYears shows
            ' the company validation report before the EOYValidation rows are deleted.
            If lngMaxYears > 0 Then
                RunEOYValidationReport(gobjGlobalData.CurrentCompany.PKCompany)
                blnOK = False
            End If


            gobjVELRERIX.TorteTecDeleteEntityByFK("EOYValidation", "Company", gobjGlobalData.CurrentCompany.PKCompany)
        End If

        Exit Function
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmEFile.EfileP453"
            .Raise(.Number, .Source, .Description)
        End With

    End Function
    ''' <summary>
    ''' Makes cmdEfile usable when the company's tax district is not (None) and a sender ID, a
    ''' password and a company tax reference are present. The credentials come from the text boxes
    ''' or, failing that, from the first FBIRegistration record. A failed tax district lookup leaves
    ''' blnOK False, which hides the button. The hide branches change only visibility, not Enabled.
    ''' </summary>
    Private Function EnableEfile() As Boolean

        On Error GoTo ErrLabel

        Dim TaxDistrictRow As clsTaxDistricts
        Dim colSenderIDs As clsFBIRegistrations
        Dim blnOK As Boolean

        TaxDistrictRow = New clsTaxDistricts
        If gobjVELRERIX.TorteTecSelectEntity("TaxDistrict", gobjGlobalData.CurrentCompany.FKTaxDistrict, TaxDistrictRow) Then
            If (TaxDistrictRow.Item(1).Description = "(None)") Then
                blnOK = False
            Else
                blnOK = True
            End If

        End If


        ' For example, a typed sender ID with a blank password falls through to the registration
        ' check instead of enabling from the boxes.
        If Len(txtSenderID.Text) > 0 And Len(txtPassword.Text) > 0 And Len(gobjGlobalData.CurrentCompany.TaxRef) > 0 And blnOK = True Then
            cmdEfile.Enabled = True
            cmdEfile.Visible = True
        Else
            colSenderIDs = New clsFBIRegistrations
            If gobjVELRERIX.TorteTecSelectEntities("FBIRegistration", clsQTACBL.TorteTecFieldSelectionEnum.qgFieldSelect03, colSenderIDs, Nothing, 0) Then

                If Len(colSenderIDs.Item(1).SenderId) > 0 And Len(colSenderIDs.Item(1).AuthenicationValue) > 0 And Len(gobjGlobalData.CurrentCompany.TaxRef) > 0 And blnOK = True Then
                    cmdEfile.Enabled = True
                    cmdEfile.Visible = True
                Else
                    cmdEfile.Visible = False
                End If
            Else
                cmdEfile.Visible = False
            End If
        End If

        Exit Function
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmEFile.EnableEfile"
            .Raise(.Number, .Source, .Description)
        End With
    End Function

    ''' <summary>
    ''' Uses the same tree-node rule as PrintP45 but always goes through RunReportDll with
    ''' glng_R163_P45_PLAIN_PAPER, and it fills the shared gObjReportValues instead of a local
    ''' object. Setting the shared value to Nothing afterwards means later readers find no object
    ''' until it is recreated.
    ''' </summary>
    Private Sub cmdPrintPlainPaperP45_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintPlainPaperP45.Click
        On Error GoTo ErrLabel
        Dim objReportDataset As System.Data.DataSet = New DataSet
        Dim appOpenForms As FormCollection = System.Windows.Forms.Application.OpenForms
        Dim oFrm As frmMain = CType(appOpenForms("frmMain"), frmMain)
        gObjReportValues = New clsReportValues
        If LeftString(oFrm.tvwCompany.SelectedNode.Name, 3) = "Com" Then
            gObjReportValues.CompanyId = gobjGlobalData.CurrentCompany.PKCompany
        ElseIf LeftString(oFrm.tvwCompany.SelectedNode.Name, 3) = "Emp" Then
            gObjReportValues.EmployeeId = gobjGlobalData.CurrentEmployee.PKEmployee
        End If
        gObjReportValues.ReportId = glng_R163_P45_PLAIN_PAPER
        gObjReportValues.SSRS = True
        RunReportDll(glng_R163_P45_PLAIN_PAPER, objReportDataset, False, Nothing)
        gObjReportValues = Nothing
        oFrm = Nothing

        Exit Sub
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmEFile.cmdPrintPlainPaperP45_Click"
            DisplayErrorMessage(Err)
        End With
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub frmEFile_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint

    End Sub

    Private Sub TextBox1_TextChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

#Region "Check Credentials"

    ''' <summary>
    ''' All five inputs must be non-empty, with the combo text trimmed, to hide txtCredentials and
    ''' enable both send buttons. Any blank one shows the notice and disables both. The function
    ''' always returns True. CheckTaxDistrictDetails uses the identical condition, so the two
    ''' routines agree on button state.
    ''' </summary>
    Private Function CheckCredentials()
        On Error GoTo ErrLabel

        'If valid then set the application details message not visible 
        'else set the application details visible to notify user.
        If txtSenderID.TextLength > 0 And txtPassword.TextLength > 0 And _
            txtRetypePassword.TextLength > 0 And (cboTaxDistrict.Text.Trim() <> "") And _
            txtTaxDistrictRef.TextLength > 0 Then
            txtCredentials.Visible = False
            cmdSubmit.Enabled = True
            cmdEfile.Enabled = True
        Else
            txtCredentials.Visible = True
            cmdSubmit.Enabled = False
            cmdEfile.Enabled = False
        End If

        Return True

        Exit Function
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmEFile.CheckCredentials"
            .Raise(.Number, .Source, .Description)
        End With

    End Function

#End Region

#Region "Check Tax District Details"

    ''' <summary>
    ''' Uses the same condition as CheckCredentials but toggles txtTaxDistrictDetails. The combo and
    ''' reference Validating events call it, so leaving either control refreshes the buttons.
    ''' </summary>
    Private Function CheckTaxDistrictDetails()
        On Error GoTo ErrLabel

        'If valid then set the tax district details message not visible 
        'else set the tax district details visible to notify user.
        If (cboTaxDistrict.Text.Trim() <> "") And txtTaxDistrictRef.TextLength > 0 And _
            txtSenderID.TextLength > 0 And txtPassword.TextLength > 0 And _
            txtRetypePassword.TextLength > 0 Then
            txtTaxDistrictDetails.Visible = False
            cmdSubmit.Enabled = True
            cmdEfile.Enabled = True
        Else
            txtTaxDistrictDetails.Visible = True
            cmdSubmit.Enabled = False
            cmdEfile.Enabled = False
        End If

        Return True

        Exit Function
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmEFile.CheckTaxDistrictDetails"
            .Raise(.Number, .Source, .Description)
        End With
    End Function

#End Region

#Region "UpdateTaxDistrictDetails"

    ''' <summary>
    ''' Copies the selected combo item's ID and the typed reference into
    ''' gobjGlobalData.CurrentCompany and saves the company through gobjVELRERIX, so Efile and
    ''' BuildP45 later read the updated values. With no selection (index -1), FKTaxDistrict is kept
    ''' but TaxRef is still overwritten, even with blank text. The function returns True unless an
    ''' error is raised.
    ''' </summary>
    Private Function UpdateTaxDistrictDetails()

        On Error GoTo ErrLabel

        Dim blnOK As Boolean

        With gobjGlobalData.CurrentCompany
            If cboTaxDistrict.SelectedIndex >= 0 Then
                ' The combo holds DataItem objects that PopulateTaxDistrictCombo created with the
                ' key as a string, and CType turns it back into a number; for example, an ID of
                ' "17" becomes 17.
                Dim Item As DataItem = CType(cboTaxDistrict.Items(cboTaxDistrict.SelectedIndex), DataItem)
                .FKTaxDistrict = CType(Item.ID, Long)
            End If
            .TaxRef = txtTaxDistrictRef.Text
        End With

        ' Only the Sent portal state is marked SendAndUpdate. Other states are saved
        ' unchanged.
        If gobjGlobalData.CurrentCompany.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then
            gobjGlobalData.CurrentCompany.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
        End If

        blnOK = gobjVELRERIX.TorteTecUpdateEntity("Company", gobjGlobalData.CurrentCompany)

        Return True

        Exit Function
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmEFile.UpdateTaxDistrictDetails"
            .Raise(.Number, .Source, .Description)
        End With

    End Function

#End Region

    Private Sub txtSenderID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSenderID.TextChanged

    End Sub

    Private Sub txtRetypePassword_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtRetypePassword.Validating
        ' Refreshes the notice and buttons when the retype box loses focus; it does not compare
        ' the two passwords.
        CheckCredentials()
    End Sub

    ''' <summary>
    ''' Replaces mcolTaxDistricts with a newly loaded set under a wait cursor and returns the load
    ''' result. On the normal path the previous cursor is restored.
    ''' </summary>
    Private Function PopulateTaxDistricts() As Boolean

        On Error GoTo ErrLabel

        Dim SavedCursor As System.Windows.Forms.Cursor
        Dim blnOK As Boolean

        SavedCursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        mcolTaxDistricts = Nothing
        mcolTaxDistricts = New clsTaxDistricts

        blnOK = gobjVELRERIX.TorteTecSelectEntities("taxDistrict", clsQTACBL.TorteTecFieldSelectionEnum.qgFieldSelect03, mcolTaxDistricts, Nothing, 0)
        PopulateTaxDistricts = blnOK

        System.Windows.Forms.Cursor.Current = SavedCursor

        Exit Function
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmEFile.PopulatetaxDistricts"
            .Raise(.Number, .Source, .Description)
        End With

    End Function

    ''' <summary>
    ''' Clears the combo and adds one DataItem per district in mcolTaxDistricts, keyed by
    ''' PKTaxDistrict as a string and shown by its TaxDistrict text, so list positions follow the
    ''' collection's order. PopulateTaxDistricts must have run first.
    ''' </summary>
    Private Function PopulateTaxDistrictCombo() As Boolean

        On Error GoTo ErrLabel

        Dim SavedCursor As System.Windows.Forms.Cursor
        Dim objTaxDistrict As clsTaxDistrict

        SavedCursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        With cboTaxDistrict
            'Remove the list
            .Items.Clear()
            For Each objTaxDistrict In mcolTaxDistricts.CollectionObj
                'Add a new item
                .Items.Add(New DataItem(CType(objTaxDistrict.PKTaxDistrict, String), objTaxDistrict.TaxDistrict))
            Next
        End With

        PopulateTaxDistrictCombo = True
        System.Windows.Forms.Cursor.Current = SavedCursor

        Exit Function
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmEFile.PopulateTaxDistrictCombo"
            .Raise(.Number, .Source, .Description)
        End With

    End Function

    ''' <summary>
    ''' Left, Right, Delete and Backspace are ignored, so moving and deleting within the text do not
    ''' trigger a lookup. For any other key, SetComboTaxDistrict tries to match the typed text
    ''' against mcolTaxDistricts. When that returns False and the text is exactly three characters
    ''' long, the user is offered frmTaxDistrict to add it as a new district.
    ''' </summary>
    Private Sub cboTaxDistrict_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboTaxDistrict.KeyUp

        Dim KeyCode As Short = CShort(e.KeyCode)
        Dim Shift As Short = CShort(Int(e.KeyData / &H10000))

        On Error GoTo ErrLabel

        Dim strMessage As String = ""
        Dim strUserText As String
        Dim vntResponse As MsgBoxResult
        Dim strNewTaxDistrict As String

        If (KeyCode = System.Windows.Forms.Keys.Left) Or (KeyCode = System.Windows.Forms.Keys.Right) Or (KeyCode = System.Windows.Forms.Keys.Delete) Or (KeyCode = System.Windows.Forms.Keys.Back) Then
            'skip
        Else

            strUserText = cboTaxDistrict.Text

            If SetComboTaxDistrict(cboTaxDistrict, strUserText, mcolTaxDistricts) = False Then

                If Len(cboTaxDistrict.Text) = 3 Then

                    strMessage = "Do you want to add a new Tax District?"


                    vntResponse = MsgBox(strMessage, MsgBoxStyle.Information + MsgBoxStyle.YesNo)
                    If vntResponse = MsgBoxResult.Yes Then
                        Dim frmTaxDistrictDetails As frmTaxDistrict
                        frmTaxDistrictDetails = New frmTaxDistrict
                        With frmTaxDistrictDetails
                            .NewTaxDistrict = strUserText
                            .ShowDialog()
                            strNewTaxDistrict = .TaxRef
                        End With
                        frmTaxDistrictDetails = Nothing
                        ' The list is reloaded after the dialog closes so that a newly added
                        ' district can be found. A non-empty TaxRef returned by the dialog becomes
                        ' the combo text.
                        Call RefreshTaxDistricts()
                        If Not strNewTaxDistrict Is Nothing Then
                            If strNewTaxDistrict.Length > 0 Then
                                cboTaxDistrict.Text = strNewTaxDistrict
                            End If
                        End If
                    End If
                End If

            End If
        End If

        Exit Sub
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmEFile.cboBankSortCode_KeyUp"
            DisplayErrorMessage(Err)
        End With

    End Sub

    Private Sub cboTaxDistrict_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTaxDistrict.SelectedIndexChanged

        On Error GoTo ErrLabel

        ' Keeps lblTaxDistrictName in step with the selected district, looked up in
        ' mcolTaxDistricts.
        Call PopulateLabelsforTaxDistrict(cboTaxDistrict, lblTaxDistrictName, mcolTaxDistricts)

        Exit Sub
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmEFile.cboTaxDistrict_Click"
            DisplayErrorMessage(Err)
        End With
    End Sub

    Private Sub cboTaxDistrict_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cboTaxDistrict.Validating
        CheckTaxDistrictDetails()
    End Sub

    Private Sub txtTaxDistrictRef_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTaxDistrictRef.TextChanged

    End Sub

    Private Sub txtTaxDistrictRef_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtTaxDistrictRef.Validating
        CheckTaxDistrictDetails()
    End Sub

    ''' <summary>
    ''' Opens frmTaxDistrict without a preset code and reloads the list. When the dialog returns a
    ''' non-empty TaxRef, the handler puts it in the combo and refreshes the name label explicitly.
    ''' </summary>
    Private Sub cmdTaxDistrict_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTaxDistrict.Click

        On Error GoTo ErrLabel

        Dim frmTaxDistrictDetails As frmTaxDistrict
        Dim strNewTaxDistrict As String

        frmTaxDistrictDetails = New frmTaxDistrict

        With frmTaxDistrictDetails
            .ShowDialog()
            strNewTaxDistrict = .TaxRef
        End With
        frmTaxDistrictDetails = Nothing
        Call RefreshTaxDistricts()
        If Not strNewTaxDistrict Is Nothing Then
            If strNewTaxDistrict.Length > 0 Then
                cboTaxDistrict.Text = strNewTaxDistrict
                Call PopulateLabelsforTaxDistrict(cboTaxDistrict, lblTaxDistrictName, mcolTaxDistricts)
            End If
        End If

        Exit Sub
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmEFile.cmdTaxDistrict_Click"
            DisplayErrorMessage(Err)
        End With


    End Sub

    ''' <summary>
    ''' Reloads mcolTaxDistricts and the combo and selects the company's district. When index 0 ends
    ''' up selected, it falls back to a DefaultCompany record, looked up first by the user's current
    ''' section (tried twice) and then by the section found under (None). Any other valid index just
    ''' refreshes the label. The text captured before reloading is written back at the end, so a
    ''' district already shown wins over the selection made here.
    ''' </summary>
    Public Function RefreshTaxDistricts() As Boolean

        On Error GoTo ErrLabel

        Dim blnOK As Boolean
        Dim strTaxDistrict As String
        Dim DefaultCompanyRecord As clsDefaultCompanys, recSection As clsSections
        Dim idxDef As Integer

        strTaxDistrict = ""

        'get the tax district to reset it later
        If PopulateTaxDistricts() Then

            ' Captured after mcolTaxDistricts is reloaded but before the combo is cleared, so it
            ' still holds what the user saw.
            strTaxDistrict = cboTaxDistrict.Text


            If PopulateTaxDistrictCombo() Then
                If cboTaxDistrict.Items.Count > 0 Then

                    If gobjGlobalData.CurrentCompany IsNot Nothing Then
                        Me.cboTaxDistrict.SelectedIndex = GetListIndexFromItemDataCbo(Me.cboTaxDistrict, gobjGlobalData.CurrentCompany.FKTaxDistrict)
                    Else
                        Me.cboTaxDistrict.SelectedIndex = 0
                    End If

                    'if the currentCompany is a default company then get the TaxDistrict from that record, if its a blank company add the None record
                    If cboTaxDistrict.SelectedIndex = 0 Then
                        'get the Section record as the Default Company is not created
                        DefaultCompanyRecord = New clsDefaultCompanys

                        blnOK = gobjVELRERIX.TorteTecSelectEntityByFK("DefaultCompany", "Section", gobjGlobalData.CurrentUser.FKCurrentSection, DefaultCompanyRecord, "")
                        If blnOK Then
                            Me.cboTaxDistrict.SelectedIndex = GetListIndexFromItemDataCbo(Me.cboTaxDistrict, DefaultCompanyRecord.Item(1).FKTaxDistrict)
                        Else
                            blnOK = gobjVELRERIX.TorteTecSelectEntityByFK("DefaultCompany", "Section", gobjGlobalData.CurrentUser.FKCurrentSection, DefaultCompanyRecord, "")
                            If blnOK Then
                                Me.cboTaxDistrict.SelectedIndex = GetListIndexFromItemDataCbo(Me.cboTaxDistrict, DefaultCompanyRecord.Item(1).FKTaxDistrict)
                            Else
                                recSection = New clsSections
                                SelectSectionRecords(recSection)
                                ' idxDef, passed to IdentifySectionRecord with the name (None), is
                                ' then used as the section key for the last DefaultCompany lookup.
                                Call IdentifySectionRecord("(None)", recSection, idxDef)

                                blnOK = gobjVELRERIX.TorteTecSelectEntityByFK("DefaultCompany", "Section", idxDef, DefaultCompanyRecord, "")
                                If blnOK Then
                                    Me.cboTaxDistrict.SelectedIndex = GetListIndexFromItemDataCbo(Me.cboTaxDistrict, DefaultCompanyRecord.Item(1).FKTaxDistrict)
                                End If
                            End If
                        End If
                    ElseIf cboTaxDistrict.SelectedIndex <> -1 Then
                        Call PopulateLabelsforTaxDistrict(cboTaxDistrict, lblTaxDistrictName, mcolTaxDistricts)

                    End If
                End If
            End If
        End If

        ' A non-empty earlier text overrides the index chosen above. If PopulateTaxDistricts
        ' returned False, strTaxDistrict stays empty and nothing is restored.
        If strTaxDistrict IsNot Nothing Then
            If strTaxDistrict.Length > 0 Then
                cboTaxDistrict.Text = strTaxDistrict
                Call PopulateLabelsforTaxDistrict(cboTaxDistrict, lblTaxDistrictName, mcolTaxDistricts)
            End If
        End If

        Return True

        Exit Function
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmEFile.RefreshTaxDistricts"
            .Raise(.Number, .Source, .Description)
        End With
    End Function
End Class
