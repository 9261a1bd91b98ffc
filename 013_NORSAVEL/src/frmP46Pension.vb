' Lets the user record a spouse-bereaved flag for the current employee and build a P46 Pension
' document, optionally sending it online. On load the form picks which fields to show and fills
' the credentials from the company or from the first stored registration. It then copies the
' employee flag into the check box and sets Populated, and from then on edits mark the form Dirty
' and enable Save. Saving writes the flag into the shared current-employee object and persists it.
' Submitting checks the credentials and timestamp, stores them in global data and sets Submit;
' BuildXML then saves again, confirms any resend, prepares and builds the XML and hands it to
' frmFBIMain.
Imports VELRERIX
Imports NORMEVEX.clsSyncDocuments.clsFBIPayload.clsGovTalkData

Friend Class frmP46Pension
    Inherits System.Windows.Forms.Form
    Private Const mstr_MODULE_NAME As String = "frmP46Pension"

    ''' <summary>
    ''' Company name copied from the current company at the start of BuildXML and passed to both the
    ''' XML builder and frmFBIMain.
    ''' </summary>
    Private mstrCompany As String
    Private mstrEmployeeName As String
    Private mlngPKEmployee As Integer
    ''' <summary>
    ''' Set True by cmdSubmit_Click just before BuildXML; BuildXML opens frmFBIMain only while this
    ''' is True.
    ''' </summary>
    Private mblnSubmit As Boolean
    Private mblnDirty As Boolean
    ''' <summary>
    ''' False until PopulateForm finishes. While it is False, setting Dirty is ignored, so text and
    ''' check changes made during SetDefaults and PopulateForm do not enable Save.
    ''' </summary>
    Private mblnPopulated As Boolean
    Private mblnEmpMaint As Boolean

    '------------------------------------------------------------
    'Add new Property Set/Let members to store the extra state "
    '------------------------------------------------------------
    Public Property Submit() As Boolean
        Get
            Submit = mblnSubmit
        End Get
        Set(ByVal Value As Boolean)
            mblnSubmit = Value
        End Set
    End Property
    Public Property PKEmployee() As Integer
        Get
            PKEmployee = mlngPKEmployee
        End Get
        Set(ByVal Value As Integer)
            mlngPKEmployee = Value
        End Set
    End Property
    Public Property EmployeeName() As String
        Get
            EmployeeName = mstrEmployeeName
        End Get
        Set(ByVal Value As String)
            mstrEmployeeName = Value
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
    ''' <summary>
    ''' Setting Dirty stores the value and refreshes the Save button only after the form is
    ''' populated; before that the assignment is dropped and the flag keeps its old value.
    ''' </summary>
    Public Property Dirty() As Boolean
        Get
            Dirty = mblnDirty
        End Get
        Set(ByVal Value As Boolean)
            On Error GoTo PropertyLetError

            If Populated Then
                If Not mblnDirty Then
                    If Value Then
                    End If
                End If

                mblnDirty = Value

                EnableControls()
            End If

            Exit Property

' An error whose source is still the bare project name gets this property's name as its source
' before being raised again to the caller; the other handlers in this form rename the source the
' same way.
PropertyLetError:
            With Err
                If UCase(.Source) = "NORSAVEL" Then .Source = "frmP46Pension.Dirty (Property Let)"
                .Raise(Err.Number, .Source, Err.Description)
            End With
        End Set
    End Property

    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
        Me.Close()

    End Sub

    Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click
        On Error GoTo ErrLabel


        ' SaveP46Pension returns the persistence call's result; on False the form stays dirty and
        ' Save stays enabled.
        If Me.SaveP46Pension() Then
            cmdSave.Enabled = False

            ' Dirty is cleared only when the save returns True.
            Me.Dirty = False
        End If

CleanUp:


        Exit Sub
' Errors here are shown to the user rather than raised, then execution resumes at CleanUp and
' leaves the handler.
ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmP46Pension.cmdSave_Click"
            DisplayErrorMessage(Err)
            '<EXPECTEDERROR>
            '<EXPECTEDERRORCASE>
            '<EXPECTEDERRORDESCRIPTION>
            Resume CleanUp
            '</EXPECTEDERRORDESCRIPTION><EXPECTEDERRORTYPE>LogicError</EXPECTEDERRORTYPE><EXPECTEDERRORACTION>Resume</EXPECTEDERRORACTION>
            '</EXPECTEDERRORCASE>
            '</EXPECTEDERROR>
        End With
    End Sub

    ''' <summary>
    ''' Copies the check box into the shared CurrentEmployee object and persists that whole object
    ''' as an Employee entity, returning whether the update succeeded. Only the spouse-bereaved flag
    ''' is taken from this form; the credential text boxes are not written here.
    ''' </summary>
    Public Function SaveP46Pension() As Boolean
        If chkSpouseBereaved.CheckState = System.Windows.Forms.CheckState.Checked Then
            gobjGlobalData.CurrentEmployee.SpouseBereaved = True
        Else
            gobjGlobalData.CurrentEmployee.SpouseBereaved = False
        End If

        SaveP46Pension = gobjVELRERIX.TorteTecUpdateEntity("Employee", gobjGlobalData.CurrentEmployee)

    End Function

    Private Sub cmdSubmit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSubmit.Click
        Dim mstrMessage As String = ""

        On Error GoTo ErrLabel

        ' Both boxes must hold at least one character. TextLength counts spaces, so a value of
        ' only spaces passes here and is then trimmed to empty below.
        If txtSenderID.TextLength > 0 And txtPassword.TextLength > 0 Then

            If chkTestWebsite.CheckState = System.Windows.Forms.CheckState.Checked Then
                gobjGlobalData.TestWebsite = "https://test-transaction-engine.tax.service.gov.uk/submission"
            End If

            ' A parsable timestamp is stored for the submission. The literal compared below is the
            ' unfilled masked value, which leaves the global timestamp unchanged. Any other text,
            ' such as a half-typed date, stops the submit with a validation message.
            If IsDate(mecTimeStamp.Text) = True Then
                gobjGlobalData.TimeStamp = mecTimeStamp.Text
            ElseIf mecTimeStamp.Text <> "  /  /" Then
                DisplayValidationMessage("Invalid Timestamp.")
                Exit Sub
            End If

            gobjGlobalData.SenderID = Trim(txtSenderID.Text)
            gobjGlobalData.Password = Trim(txtPassword.Text)

            ' UpdateFBIDetails receives the boxes' text as typed, after the trimmed copies have
            ' gone into global data.
            Call UpdateFBIDetails(txtSenderID.Text, txtPassword.Text)

            ' Must be set before BuildXML, which only opens frmFBIMain while Submit is True.
            Me.Submit = True

            Call BuildXML()
        Else
            mstrMessage = "You must enter the ID Authentication details to submit this document online."
            Call DisplayWarningMessage(mstrMessage)

        End If

CleanUp:

        Exit Sub
ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmP46Pension.cmdSubmit_Click"
            DisplayErrorMessage(Err)
            '<EXPECTEDERROR>
            '<EXPECTEDERRORCASE>
            '<EXPECTEDERRORDESCRIPTION>
            Resume CleanUp
            '</EXPECTEDERRORDESCRIPTION><EXPECTEDERRORTYPE>LogicError</EXPECTEDERRORTYPE><EXPECTEDERRORACTION>Resume</EXPECTEDERRORACTION>
            '</EXPECTEDERRORCASE>
            '</EXPECTEDERROR>
        End With


    End Sub

    Private Sub BuildXML()

        Dim blnCreateP46Pension As Boolean
        Dim lngAnswer As Integer
        Dim blnOK As Boolean
        Dim xdocGovTalk As MSXML2.DOMDocument30 = Nothing
        Dim GovTalkData As New clsGovTalkData
        Dim mstrMessage As String = ""
        Dim mstrSuccessResult As String = ""
        Dim frmFBIMain1 As frmFBIMain

        On Error GoTo ErrLabel

        mstrCompany = gobjGlobalData.CurrentCompany.CompanyName

        ' Saves first so the employee record reflects the current check box before the status
        ' checks and XML building; the result is not checked.
        Call Me.SaveP46Pension()

        blnCreateP46Pension = True

        With gobjGlobalData.CurrentEmployee
            ' Going by the prompts, status S means already accepted and P means sent but not yet
            ' accepted. Answering Yes clears the correlation ID and status and persists the
            ' employee so the new send starts afresh; No leaves the record untouched and skips
            ' building.
            If .P46PenStatus = "S" Or .P46PenStatus = "P" Then
                If .P46PenStatus = "S" Then
                    mstrMessage = "P46 Pension has already been accepted for this employee. Are you sure you want to send it again?"
                ElseIf .P46PenStatus = "P" Then
                    mstrMessage = "P46 Pension has already been sent but not yet accepted. Are you sure you want to send again?"
                End If

                lngAnswer = MsgBox(mstrMessage, MsgBoxStyle.Question Or MsgBoxStyle.YesNo, gobjGlobalData.CurrentVariant.ApplicationTitle)

                If lngAnswer = vbYes Then
                    blnCreateP46Pension = True
                    .P46PenCorrId = ""
                    .P46PenStatus = ""
                    blnOK = gobjVELRERIX.TorteTecUpdateEntity("Employee", gobjGlobalData.CurrentEmployee)
                Else
                    blnCreateP46Pension = False
                End If
            End If
        End With

        If blnCreateP46Pension = True Then

            ' Passes the company key and 1 to PrepareXML; a False result closes the form without
            ' building anything.
            blnOK = PrepareXML(gobjGlobalData.CurrentCompany.PKCompany, 1)


            If blnOK = False Then
                Me.Close()
            Else
                ' The global test flag mirrors the check box, which SetDefaults only shows,
                ' already checked, when the developer folder exists.
                If chkTestWebsite.CheckState = System.Windows.Forms.CheckState.Checked Then
                    gobjGlobalData.FBITest = True
                Else
                    gobjGlobalData.FBITest = False
                End If

                ' The empty document variable and the new GovTalkData object go into the builder
                ' along with the join date text, which the form only shows when PKEmployee is 0 or
                ' -1. On success both objects are handed to frmFBIMain.
                If BuildP46PensionXML(xdocGovTalk, GovTalkData, mstrSuccessResult, gobjGlobalData.CurrentCompany.PKCompany, mstrCompany, Me.PKEmployee, mecJoinDate.Text) = True Then
                    If Me.Submit = True Then

                        ' frmFBIMain is shown modally, so this method waits until it closes and
                        ' then disposes it.
                        frmFBIMain1 = New frmFBIMain
                        With frmFBIMain1
                            .CompanyName_Renamed = mstrCompany
                            .PKCompany = gobjGlobalData.CurrentCompany.PKCompany
                            .xdocGovTalk = xdocGovTalk
                            .GovTalkData = GovTalkData
                            .ShowDialog()

                        End With
                        frmFBIMain1.Dispose()
                        frmFBIMain1 = Nothing

                        Me.Close()
                    End If
                End If
            End If

        End If

        ' Each path that finishes without an error reaches this close, whether or not anything was
        ' built or sent.
        Me.Close()

CleanUp:

        Exit Sub
' Errors are shown to the user and the form stays open, because CleanUp comes after the close.
ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmP46Pension.BuildXML"
            DisplayErrorMessage(Err)
            '<EXPECTEDERROR>
            '<EXPECTEDERRORCASE>
            '<EXPECTEDERRORDESCRIPTION>
            Resume CleanUp
            '</EXPECTEDERRORDESCRIPTION><EXPECTEDERRORTYPE>LogicError</EXPECTEDERRORTYPE><EXPECTEDERRORACTION>Resume</EXPECTEDERRORACTION>
            '</EXPECTEDERRORCASE>
            '</EXPECTEDERROR>
        End With

    End Sub

    ''' <summary>
    ''' F1 opens help for this form; other keys are left alone.
    ''' </summary>
    Private Sub frmP46Pension_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode

            Case System.Windows.Forms.Keys.F1
                ShowHelp(Me)

        End Select
    End Sub

    Private Sub frmP46Pension_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        '<CODESCRIPTION>
        '   Load current data into the fields.
        '</CODESCRIPTION>

        On Error GoTo ErrLabel

        Call DisplayFormIcon(Me)

        ' Records in global data that the P46 Pension document type is the current one.
        gobjGlobalData.FBIType = qgFBIType.qgFBIP46Pension

        ' A key of 0 or -1 hides the spouse-bereaved box and shows the join date instead; any
        ' other key shows the box and hides the date.
        If Me.PKEmployee = 0 Or Me.PKEmployee = -1 Then
            chkSpouseBereaved.Visible = False
            lblJoinDate.Visible = True
            mecJoinDate.Visible = True
        Else
            chkSpouseBereaved.Visible = True
            lblJoinDate.Visible = False
            mecJoinDate.Visible = False
        End If

        ' SetDefaults must run before PopulateForm. It fills the text boxes while Populated is
        ' still False, so their TextChanged events leave Dirty unchanged.
        Call SetDefaults()

        Call PopulateForm()

CleanUp:

        Exit Sub
' Errors during load are re-raised to whoever opened the form, with the source renamed, instead of
' being displayed here.
ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmP46Pension.Form_Load"
            .Raise(Err.Number, .Source, Err.Description)
            '<EXPECTEDERROR>
            '<EXPECTEDERRORCASE>
            '<EXPECTEDERRORDESCRIPTION>
            Resume Next
            '</EXPECTEDERRORDESCRIPTION><EXPECTEDERRORTYPE>LogicError</EXPECTEDERRORTYPE><EXPECTEDERRORACTION>Resume</EXPECTEDERRORACTION>
            '</EXPECTEDERRORCASE><EXPECTEDERRORCASE>
            '<EXPECTEDERRORDESCRIPTION>
            '<EXPECTEDERRORTYPE>LogicError</EXPECTEDERRORTYPE><EXPECTEDERRORACTION>ResumeNext</EXPECTEDERRORACTION>
            '</EXPECTEDERRORCASE>
            '</EXPECTEDERROR>
        End With
    End Sub


    Public Function SetDefaults()
        On Error GoTo ErrLabel

        SetDefaults = False

        ' The test-site check box, pre-checked, and the timestamp entry only appear when this
        ' developer folder exists on the machine.
        If System.IO.Directory.Exists("C:\TALMEVIK Developer") = True Then
            chkTestWebsite.Visible = True
            chkTestWebsite.CheckState = System.Windows.Forms.CheckState.Checked

            mecTimeStamp.Visible = True
            lblTimeStamp.Visible = True

        Else
            chkTestWebsite.Visible = False
            mecTimeStamp.Visible = False
            lblTimeStamp.Visible = False


        End If

        mecTimeStamp.Text = "__/__/____"
        mecJoinDate.Text = "06/04/2017"

        ' Credentials come from the current company when it has a sender ID. Otherwise the first
        ' FBIRegistration record, collection index 1, fills all three boxes, and if that select
        ' fails the boxes keep their current text.
        If Len(gobjGlobalData.CurrentCompany.SenderId) > 0 Then
            With gobjGlobalData.CurrentCompany
                txtSenderID.Text = .SenderId
                txtPassword.Text = .AuthenicationValue
                txtRetypePassword.Text = .AuthenicationValue
            End With
        Else
            Dim cllRegistration As New clsFBIRegistrations
            Dim fSuccess As Boolean

            fSuccess = gobjVELRERIX.TorteTecSelectEntities("FBIRegistration", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.TorteTecFieldSelectionAll, cllRegistration, Nothing, 0)

            If fSuccess = True Then
                txtSenderID.Text = cllRegistration.Item(1).SenderId
                txtPassword.Text = cllRegistration.Item(1).AuthenicationValue
                txtRetypePassword.Text = cllRegistration.Item(1).AuthenicationValue
            End If

        End If

        ' Runs last so it overrides the visibility set above: an RTI-enabled company gets no
        ' authentication frame, timestamp, test-site box or Submit button.
        If gobjGlobalData.CurrentCompany.RTIEnabled = True Then
            fraAuthenication.Visible = False
            lblTimeStamp.Visible = False
            mecTimeStamp.Visible = False
            cmdSubmit.Visible = False
            chkTestWebsite.Visible = False
        End If

CleanUp:

        Exit Function
ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmP46Pension.SetDefaults"
            .Raise(Err.Number, .Source, Err.Description)
            '<EXPECTEDERROR>
            '<EXPECTEDERRORCASE>
            '<EXPECTEDERRORDESCRIPTION>
            Resume Next
            '</EXPECTEDERRORDESCRIPTION><EXPECTEDERRORTYPE>LogicError</EXPECTEDERRORTYPE><EXPECTEDERRORACTION>Resume</EXPECTEDERRORACTION>
            '</EXPECTEDERRORCASE><EXPECTEDERRORCASE>
            '<EXPECTEDERRORDESCRIPTION>
            '<EXPECTEDERRORTYPE>LogicError</EXPECTEDERRORTYPE><EXPECTEDERRORACTION>ResumeNext</EXPECTEDERRORACTION>
            '</EXPECTEDERRORCASE>
            '</EXPECTEDERROR>
        End With
    End Function


    ''' <summary>
    ''' Sets the check box from the employee flag before setting Populated, so the CheckedChanged
    ''' event this raises does not mark the form dirty.
    ''' </summary>
    Public Function PopulateForm() As Boolean
        '<CODESCRIPTION>
        '   Load the current product data.
        '</CODESCRIPTION>
        On Error GoTo ErrLabel
        '' assume failure
        PopulateForm = False

        If gobjGlobalData.CurrentEmployee.SpouseBereaved = True Then
            chkSpouseBereaved.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            chkSpouseBereaved.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If

        Me.Populated = True

CleanUp:

        Exit Function
ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmP46Pension.PopulateForm"
            .Raise(Err.Number, .Source, Err.Description)
            '<EXPECTEDERROR>
            '<EXPECTEDERRORCASE>
            '<EXPECTEDERRORDESCRIPTION>
            Resume Next
            '</EXPECTEDERRORDESCRIPTION><EXPECTEDERRORTYPE>LogicError</EXPECTEDERRORTYPE><EXPECTEDERRORACTION>Resume</EXPECTEDERRORACTION>
            '</EXPECTEDERRORCASE><EXPECTEDERRORCASE>
            '<EXPECTEDERRORDESCRIPTION>
            '<EXPECTEDERRORTYPE>LogicError</EXPECTEDERRORTYPE><EXPECTEDERRORACTION>ResumeNext</EXPECTEDERRORACTION>
            '</EXPECTEDERRORCASE>
            '</EXPECTEDERROR>
        End With
    End Function


    Private Sub EnableControls()
        '<CODESCRIPTION>
        '   Switch which buttons are enabled.
        '</CODESCRIPTION>

        On Error GoTo ErrLabel

        ' Save is enabled exactly while Dirty is True. This is called from the Dirty setter after
        ' each change it accepts.
        If Me.Dirty Then
            cmdSave.Enabled = True
        Else
            cmdSave.Enabled = False
        End If


CleanUp:

        Exit Sub
ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmP46Pension.EnableControls"
            .Raise(Err.Number, .Source, Err.Description)
            '<EXPECTEDERROR>
            '<EXPECTEDERRORCASE>
            ' <EXPECTEDERRORDESCRIPTION>
            Resume CleanUp
            '</EXPECTEDERRORDESCRIPTION><EXPECTEDERRORTYPE>LogicError</EXPECTEDERRORTYPE><EXPECTEDERRORACTION>Resume</EXPECTEDERRORACTION>
            '</EXPECTEDERRORCASE>
            '</EXPECTEDERROR>
        End With
    End Sub

    ''' <summary>
    ''' Each edit to a credential box or the check box marks the form dirty, which only takes effect
    ''' once Populated is True.
    ''' </summary>
    Private Sub txtSenderID_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSenderID.TextChanged
        Dirty = True
    End Sub

    Private Sub txtPassword_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPassword.TextChanged
        Dirty = True
    End Sub

    Private Sub txtRetypePassword_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRetypePassword.TextChanged
        Dirty = True
    End Sub

    Private Sub chkSpouseBereaved_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSpouseBereaved.CheckedChanged
        Dirty = True
    End Sub
End Class
