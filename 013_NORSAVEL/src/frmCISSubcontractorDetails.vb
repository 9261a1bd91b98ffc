' Displays and edits the subcontractor details of one employee, saves them, and builds and sends a
' match or verify request for that subcontractor. The details are the business type, UTRs,
' registration, verification and VAT numbers, plus the sender credentials. Loading runs
' Initialise, which fills the controls from the stored employee and the subcontractor combos while
' Populated is False, so change events cannot mark the form dirty. Every save or submit path
' follows the same order: ValidateForm, then CopyControlsToEmployeeObject into
' mcolEmployees.Item(1), then TorteTecUpdateEntity, then the abort checks, then BuildCISXMLFile.
' The state shared by these steps is the Populated and Dirty flags, the loaded employee collection
' and the gobjGlobalData settings that the build reads.
Imports CrystalDecisions.CrystalReports.Engine
Friend Class frmCISSubcontractorDetails

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The error handlers below write their own literal source names and do not read this constant.
    ''' </summary>
    Private Const mstr_MODULE_NAME As String = "frmEmployeeCIS"

    'The following variables are declared here and used throughout the form
    '   mblnPopulated is used to decide when to populate the form when it is loaded.  If it is true, the form has been
    '       populated and not changed.
    '   mblnDirty is used to ensure that the Save and Undo buttons are enabled properly.
    Dim mblnDirty As Boolean
    ''' <summary>
    ''' The Dirty setter ignores writes while this is False, and PopulateForm relies on that to stop
    ''' its own text assignments from dirtying the form.
    ''' </summary>
    Dim mblnPopulated As Boolean
    'prevents form being dirty when event is triggered during load

    Dim mlngPKEmployee As Integer
    ''' <summary>
    ''' Filled by PopulateForm with the one employee read for mlngPKEmployee. Item(1) is the record
    ''' that every save path copies the controls into and writes back.
    ''' </summary>
    Dim mcolEmployees As VELRERIX.clsEmployees


    ' Form Specific Code

    Public Property Populated() As Boolean
        Get
            Populated = mblnPopulated
        End Get
        Set(ByVal Value As Boolean)
            mblnPopulated = Value
        End Set
    End Property


    ''' <summary>
    ''' Reads return the stored flag. Writes are stored only after the form is populated, but the
    ''' buttons are refreshed either way.
    ''' </summary>
    Public Property Dirty() As Boolean
        Get
            Dirty = mblnDirty
        End Get
        Set(ByVal Value As Boolean)
            ' Any error is re-raised to the caller after its source is renamed, so the event
            ' handler that set Dirty reports it.
            On Error GoTo DirtyErr
            'This DIRTY property only makes sense if the form has been populated in the first place
            If Populated = True Then
                mblnDirty = Value
            End If

            ' Runs even when the write was ignored, so Save and Undo always follow the stored flag
            ' rather than the requested value.
            EnableControls()

            Exit Property

DirtyErr:
            With Err()
                ' Only errors whose Source is the project name get this property's name. Errors
                ' raised by other components keep their own source.
                If UCase(.Source) = "NORSAVEL" Then
                    .Source = "frmEmployeeCIS.Dirty (Property Let)"
                End If
                .Raise(Err.Number, .Source, Err.Description)
            End With
        End Set
    End Property


    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
        ' Close the form without any values being saved or further checks

        Me.Close()

    End Sub

    Private Sub cmdSendXml_Click()

    End Sub

    ''' <summary>
    ''' Runs the same validate, copy and save sequence as the other submit paths, then sets the test
    ''' or live message, the action and the credentials, and builds the XML with an empty file name.
    ''' No dialog is opened afterwards.
    ''' </summary>
    Private Sub cmdFilePreview_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdFilePreview.Click

        Dim blnOK As Boolean
        Dim enmAction As qgAction
        Dim objGovTalkData As clsGovTalkData
        Dim strFileName As String
        Dim xdoc As MSXML2.DOMDocument30 = Nothing
        Dim blnFailMatch As Boolean
        Dim objCISXMLs As clsCISXMLs = Nothing

        'build xml file for an employee
        objGovTalkData = Nothing

        'Initial checks        
        strFileName = ""
        blnFailMatch = False

        If ValidateForm() Then
            If CopyControlsToEmployeeObject(mcolEmployees.Item(1)) Then
                ' The edited employee is written back first, so the stored record matches the
                ' screen before the request is built from the employee key.
                If (gobjVELRERIX.TorteTecUpdateEntity("Employee", (CType(mcolEmployees.Item(1), VELRERIX.clsEmployee)))) = True Then

                    'Check whether company and employee accounts are complete
                    blnOK = Not AbortCheckCIS(gobjGlobalData.CurrentCompany.PKCompany) Or Not AbortCheckCISEmployee()
                    If blnOK = True Then
                        Me.Close()
                        Exit Sub
                    End If

                    blnFailMatch = False

                    'test in live flag
                    If Me.chkTestInLive.CheckState = System.Windows.Forms.CheckState.Checked Then
                        gobjGlobalData.TestMessage = "Test"
                    Else
                        gobjGlobalData.TestMessage = "Live"
                    End If

                    ' Option 0 requests a match. Any other selected action option requests a
                    ' verify.
                    If Me.optAction(0).Checked = True Then
                        enmAction = qgAction.qgActionMatch
                    Else
                        enmAction = qgAction.qgActionVerify
                    End If

                    ' The credentials come from the text boxes as typed, not from the company
                    ' record that PopulateForm read them from.
                    gobjGlobalData.SenderID = Me.txtSenderID.Text
                    gobjGlobalData.Password = Me.txtPassword.Text


                    'build the XML file
                    objCISXMLs = Nothing
                    ' The file name is passed as an empty string, unlike ScheduleSubmission, which
                    ' asks ReturnFBIFileName for one first.
                    blnOK = BuildCISXMLFile(xdoc, objGovTalkData, gobjGlobalData.CurrentCompany.PKCompany, mlngPKEmployee, gobjGlobalData.CurrentCompany.CompanyName, strFileName, enmAction, objCISXMLs)
                    If blnOK = True Then
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Builds a report request for the current company, the verification report id and the employee
    ''' shown, then hands it to InitReport. Any error is shown in a message rather than raised.
    ''' </summary>
    Private Sub cmdPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPrint.Click

        'Print the subcontractor report
        On Error GoTo PrintErr

        Dim objReportValues As clsReportValues

        'Create a report values object
        objReportValues = New clsReportValues

        ' The employee id is mlngPKEmployee, so the report follows the combo selection and not the
        ' global current employee.
        With objReportValues
            .CompanyId = gobjGlobalData.CurrentCompany.PKCompany
            .ReportId = glng_R128_CIS_VERIFICATION
            .EmployeeId = mlngPKEmployee
        End With

        'Initialise the report - this causes it to be run
        InitReport(objReportValues, Nothing)

        'Get rid of any object references
        objReportValues = Nothing

        Exit Sub
PrintErr:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeCIS.cmdPrint_Click"
            End If
            DisplayErrorMessage(Err)
        End With

    End Sub

    ''' <summary>
    ''' Saves only when validation and the copy both succeed. A failed database update leaves the
    ''' form dirty, so Save and Undo stay enabled.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click

        On Error GoTo SaveErr
        Dim blnOK As Boolean
        ' Save the values to the database, and unset the Dirty flag

        If ValidateForm() Then
            'First copy the data INTO the relevant employee record, then rewrite the employee record
            If CopyControlsToEmployeeObject(mcolEmployees.Item(1)) = True Then
                ' blnOK stays False if ValidateForm or the copy returns False, which skips the
                ' Dirty reset below.
                blnOK = gobjVELRERIX.TorteTecUpdateEntity("Employee", (CType(mcolEmployees.Item(1), VELRERIX.clsEmployee)))
            End If
        End If
        ' Setting Dirty to False disables Save and Undo through EnableControls.
        If blnOK = True Then
            Dirty = False
        End If

        Exit Sub

SaveErr:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeCIS.cmdSave_Click"
            End If
            DisplayErrorMessage(Err)
        End With

    End Sub

    ''' <summary>
    ''' Wraps ScheduleSubmission, which re-raises its errors, so that any failure is shown to the
    ''' user here.
    ''' </summary>
    Private Sub cmdScheduleSubmission_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdScheduleSubmission.Click

        On Error GoTo PrintErr

        ScheduleSubmission()

        Exit Sub

PrintErr:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeCIS.cmdScheduleSubmission_Click"
            End If
            DisplayErrorMessage(Err)
        End With

    End Sub

    ''' <summary>
    ''' Stores a fixed test endpoint in gobjGlobalData.TestWebsite, then transmits in test mode. The
    ''' address is set first so it is in place for the send that Transmit leads to.
    ''' </summary>
    Private Sub cmdTPVS_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdTPVS.Click

        On Error GoTo PrintErr

        gobjGlobalData.TestWebsite = "https://www.tpvs.hmrc.gov.uk/EOY/post.slt"

        Transmit(True)

        Exit Sub

PrintErr:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeCIS.cmdTPVS_Click"
            End If
            DisplayErrorMessage(Err)
        End With

    End Sub

    ''' <summary>
    ''' Builds the request file under the name from ReturnFBIFileName and then always opens the
    ''' submission dialog. Returns the build result, which is False when nothing was built, typed as
    ''' Object.
    ''' </summary>
    Private Function ScheduleSubmission() As Object

        On Error GoTo ScheduleSubmission_Err

        Dim blnOK As Boolean
        Dim blnStub As Boolean
        Dim blnFailMatch As Boolean
        Dim objCompanys As VELRERIX.clsCompanys
        Dim enmAction As qgAction
        Dim xdoc As MSXML2.DOMDocument30 = Nothing
        Dim objGovTalkData As clsGovTalkData = Nothing
        Dim objCISXMLs As clsCISXMLs = Nothing
        Dim strCompanyName As String
        Dim strFilename As String

        strCompanyName = ""

        objCompanys = New VELRERIX.clsCompanys
        ' A failed company read leaves the name empty and blnStub False, so the build path still
        ' runs.
        If gobjVELRERIX.TorteTecSelectEntity("Company", gobjGlobalData.CurrentCompany.PKCompany, objCompanys) = True Then
            strCompanyName = objCompanys.Item(1).CompanyName

            'These stubs are held in a separate database, so don't check the Company Extensions directly.
            If gobjGlobalData.CurrentEmployee.CISStatus = "S" Then
                ' The stub test looks at gobjGlobalData.CurrentEmployee, not at the employee
                ' chosen in the combo. A stub skips validation and building, and goes straight to
                ' the dialog.
                blnStub = True
            End If
        End If

        blnFailMatch = False

        'build xml file for an employee
        If blnStub = False Then
            'Validate the form
            If ValidateForm() Then
                'First copy the data INTO the relevant employee record, then rewrite the employee record
                If CopyControlsToEmployeeObject(mcolEmployees.Item(1)) = True Then
                    ' The save must succeed before the abort checks run. Otherwise nothing is
                    ' built and blnOK stays False.
                    If gobjVELRERIX.TorteTecUpdateEntity("Employee", (CType(mcolEmployees.Item(1), VELRERIX.clsEmployee))) = True Then

                        'Check whether company and employee accounts are complete
                        If Not AbortCheckCIS(gobjGlobalData.CurrentCompany.PKCompany) Or Not AbortCheckCISEmployee() Then
                            ' Closes the form when the company or employee check fails. Execution
                            ' still continues to the submission dialog below.
                            Me.Close()
                        Else
                            'OK.  Get the other data from the saved Employee record
                            strFilename = ReturnFBIFileName(gobjGlobalData.FBIType, strCompanyName, gobjGlobalData.CurrentCompany.PKCompany, qgXMLFileType.qgXMLFile, gobjGlobalData.UniqueID)

                            'test in live flag
                            If Me.chkTestInLive.CheckState = System.Windows.Forms.CheckState.Checked Then
                                ' Picks the test or live message that the build reads from
                                ' gobjGlobalData.
                                gobjGlobalData.TestMessage = "Test"
                            Else
                                gobjGlobalData.TestMessage = "Live"
                            End If

                            ' Same action rule as the other submit paths: option 0 is a match,
                            ' otherwise a verify.
                            If Me.optAction(0).Checked = True Then
                                enmAction = qgAction.qgActionMatch
                            Else
                                enmAction = qgAction.qgActionVerify
                            End If

                            ' If the file already exists the user is asked before it is
                            ' overwritten. Answering No leaves blnOK False and still opens the
                            ' dialog.
                            If IO.File.Exists(strFilename) = True Then
                                If MsgBox("XML file already exists. Do you wish to overwrite?", MsgBoxStyle.Information Or MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                                    objCISXMLs = Nothing
                                    blnOK = BuildCISXMLFile(xdoc, objGovTalkData, gobjGlobalData.CurrentCompany.PKCompany, mlngPKEmployee, gobjGlobalData.CurrentCompany.CompanyName, strFilename, enmAction, objCISXMLs)

                                End If
                            Else
                                objCISXMLs = Nothing
                                ' No file exists yet, so the build runs without asking.
                                blnOK = BuildCISXMLFile(xdoc, objGovTalkData, gobjGlobalData.CurrentCompany.PKCompany, mlngPKEmployee, gobjGlobalData.CurrentCompany.CompanyName, strFilename, enmAction, objCISXMLs)
                            End If
                        End If
                    End If
                End If

            Else
                'Validation message already shown, so just exit.
            End If

        End If

        ' Reached on every path that does not raise an error, including failed validation, a stub
        ' employee or a closed form. The dialog is shown modally.
        Dim objSubmision As New NORSAVEL.frmSubmission

        objSubmision.ShowDialog()

        objSubmision = Nothing

        ' The Boolean result is returned through the Object return type.
        ScheduleSubmission = blnOK

        Exit Function

ScheduleSubmission_Err:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeCIS.ScheduleSubmission"
            End If
            ' Re-raised so that cmdScheduleSubmission_Click displays it.
            .Raise(Err.Number, .Source, Err.Description)
        End With


    End Function

    ''' <summary>
    ''' Uses the configured live URL and transmits with the test flag off. This is the only transmit
    ''' button that stays visible outside a developer machine.
    ''' </summary>
    Private Sub cmdTransmit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdTransmit.Click

        On Error GoTo PrintErr

        gobjGlobalData.TestWebsite = gobjGlobalData.RTILiveURL

        Transmit(False)

        Exit Sub

PrintErr:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeCIS.cmdTransmit_Click"
            End If
            DisplayErrorMessage(Err)
        End With

    End Sub

    ''' <summary>
    ''' Reloads the last saved employee data. Populated is dropped during the reload so the
    ''' TextChanged events it fires cannot set Dirty.
    ''' </summary>
    Private Sub cmdUndo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUndo.Click

        On Error GoTo UndoErr

        'Repopulate the form with the last saved version of the data
        Populated = False
        PopulateForm()
        Populated = True
        ' Runs after Populated is True again, so the False is actually stored and Save and Undo
        ' are disabled.
        Dirty = False

        Exit Sub

UndoErr:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                ' Errors here are labelled with the same source text as the Load handler.
                .Source = "frmEmployeeCIS.Form_Load"
            End If
            DisplayErrorMessage(Err)
        End With
    End Sub

    ''' <summary>
    ''' Same as the other test button, but with the other fixed test endpoint. Both run
    ''' Transmit(True).
    ''' </summary>
    Private Sub cmdVSIPS_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdVSIPS.Click

        On Error GoTo PrintErr

        gobjGlobalData.TestWebsite = "https://test-transaction-engine.tax.service.gov.uk/submission"

        Transmit(True)

        Exit Sub

PrintErr:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeCIS.cmdVSIPS_Click"
            End If
            DisplayErrorMessage(Err)
        End With

    End Sub

    'F1 shows the help
    Private Sub frmCISSubcontractorDetails_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' This handler sees key presses only when the form receives them, for example when
        ' KeyPreview is on. For other keys it does nothing.
        If e.KeyCode = System.Windows.Forms.Keys.F1 Then
            ShowHelp(Me)
        End If


    End Sub

    ''' <summary>
    ''' Any error from Initialise is shown to the user here instead of being propagated.
    ''' </summary>
    Private Sub frmCISSubcontractorDetails_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        On Error GoTo LoadErr

        Initialise()

        Exit Sub

LoadErr:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeCIS.Form_Load"
            End If
            DisplayErrorMessage(Err)
        End With

    End Sub

    ''' <summary>
    ''' Sets up the form for the global current employee. The order matters: both populate steps run
    ''' while Populated is False, then the flag is set and the buttons are refreshed.
    ''' </summary>
    Private Function Initialise() As Boolean


        On Error GoTo Initialise_Err

        'initialise general variables
        DisplayFormIcon(Me)
        Populated = False
        ' Tells the later file-name and build steps that this form works with verification
        ' requests.
        gobjGlobalData.FBIType = qgFBIType.qgFBICISVerification

        'Initialise global variables
        mlngPKEmployee = gobjGlobalData.CurrentEmployee.PKEmployee

        'Populate controls
        PopulateForm()
        ' Filling and selecting the combos here does not reload the employee, because
        ' cboEmployee's handler ignores changes while Populated is False.
        PopulateEmployeeCombo()

        ' From this point on, edits mark the form dirty.
        Populated = True

        ' Dirty is still False after the load, so Save and Undo start disabled.
        EnableControls()

        Exit Function

Initialise_Err:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeCIS.Initialise"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    'Enable/Disable the Save and Undo buttons depending on whether the form is dirty,
    'and show the test buttons only on a developer machine.
    Private Sub EnableControls()

        ' Save and Undo follow the Dirty flag. The test buttons and the test-in-live box are shown
        ' only when a particular developer folder exists on the local drive.
        On Error GoTo EnableControls_Err

        'Update the buttons depending on whether the form is dirty
        If Dirty = True Then
            ' Both buttons change together: with unsaved edits there is something to save and
            ' something to undo.
            cmdSave.Enabled = True
            cmdUndo.Enabled = True
        Else
            cmdSave.Enabled = False
            cmdUndo.Enabled = False
        End If

        ' The folder check runs on every call, so the result follows the current disk state.
        If IO.Directory.Exists("C:\TALMEVIK Developer") = True Then
            Me.cmdTPVS.Visible = True
            Me.cmdVSIPS.Visible = True
            Me.chkTestInLive.Visible = True
        Else
            Me.cmdTPVS.Visible = False
            Me.cmdVSIPS.Visible = False
            Me.chkTestInLive.Visible = False
        End If
        Exit Sub

EnableControls_Err:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeCIS.EnableControls"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Sub

    ''    COMMENT: Return true if the control passed to it (or the active control if nothing has been passed to it) is successfully
    ''                 validated.
    Private Function ValidateControl(Optional ByVal vstrControlName As Object = "") As Boolean

        ' The control name comes from the argument when one is given, otherwise from the active
        ' control. With only a Case Else branch, the result stays True for every name.
        On Error GoTo ValidateControl_Err

        'Validation function
        ValidateControl = True
        Dim ctlThisControl As System.Windows.Forms.Control
        Dim strControlName As String

        ' An empty name means "use the active control", following the optional argument's default.
        If vstrControlName <> "" Then
            strControlName = vstrControlName
        Else
            ctlThisControl = Me.ActiveControl
            strControlName = ctlThisControl.Name
        End If
        'Select the active control and check that the entry is valid
        Select Case strControlName
            'Add cases here for each control.
            Case Else
                'Do nothing
        End Select


        Exit Function

ValidateControl_Err:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeCIS.ValidateControl"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function


    ''Comment: Fill the form with the sender details and the selected employee's subcontractor values.
    Private Sub PopulateForm()

        ' Loads the sender credentials and the employee for mlngPKEmployee into the controls. The
        ' caller's Populated value is kept and restored, so calling this from a handler does not
        ' leave the form dirty.
        On Error GoTo PopulateForm_Err

        Dim blnOK As Boolean
        Dim objFBIRegistrations As VELRERIX.clsFBIRegistrations

        'sort out sender id etc at the same time that we handle the password
        If Len(gobjGlobalData.CurrentCompany.SenderId) > 0 Then
            ' Credentials come from the current company when it has a sender id.
            With gobjGlobalData.CurrentCompany

                Me.txtSenderID.Text = .SenderId
                Me.txtPassword.Text = .AuthenicationValue
                Me.txtRetypePassword.Text = .AuthenicationValue

            End With
        Else
            ' Otherwise the first FBIRegistration row is used. If that read fails, the credential
            ' boxes keep their previous text.
            objFBIRegistrations = New VELRERIX.clsFBIRegistrations
            If gobjVELRERIX.TorteTecSelectEntities("FBIRegistration", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.qgFieldSelectAllFields, objFBIRegistrations, Nothing, 0) Then
                With objFBIRegistrations

                    Me.txtSenderID.Text = .Item(1).SenderId
                    Me.txtPassword.Text = .Item(1).AuthenicationValue
                    Me.txtRetypePassword.Text = .Item(1).AuthenicationValue

                End With
            End If
        End If

        ' Saves the caller's flag and clears it, so the text assignments below do not set Dirty.
        ' The flag is restored at the end.
        blnOK = Populated
        Populated = False

        ' A new collection replaces the old one, so any unsaved edits held in the old Item(1) are
        ' dropped.
        mcolEmployees = New VELRERIX.clsEmployees

        ' If the read fails, the employee controls keep their previous values and mcolEmployees is
        ' left empty.
        If gobjVELRERIX.TorteTecSelectEntity("Employee", mlngPKEmployee, mcolEmployees) = True Then

            'Take the only part of the employee record object that we need here
            With mcolEmployees.Item(1)
                ' Stored types 0 to 4 select the matching option button. Any other value, for
                ' example 7, falls back to option 0.
                Select Case .BusinessType
                    Case 0 To 4
                        Select Case .BusinessType
                            Case 0
                                Me._optBusinessType_0.Checked = True
                            Case 1
                                Me._optBusinessType_1.Checked = True
                            Case 2
                                Me._optBusinessType_2.Checked = True
                            Case 3
                                Me._optBusinessType_3.Checked = True
                            Case 4
                                Me._optBusinessType_4.Checked = True
                        End Select
                    Case Else
                        Me._optBusinessType_0.Checked = True

                End Select

                ' Empty strings and the zero numeric UTRs below all clear the box rather than
                ' showing 0.
                If Len(.SubcontractorVerificationNumber) > 0 Then
                    txtVerificationNo.Text = .SubcontractorVerificationNumber
                Else
                    txtVerificationNo.Text = ""
                End If
                If Len(.TradingName) > 0 Then
                    txtTradingName.Text = .TradingName
                Else
                    txtTradingName.Text = ""
                End If
                ' A UTR of 0 means none is stored. For example, 0 shows as a blank box, while
                ' 1234567890 shows as that number.
                If .SubContractorUTR > 0 Then
                    txtSubcontractorUTR.Text = .SubContractorUTR
                Else
                    txtSubcontractorUTR.Text = ""
                End If
                If Len(.CompanyRegistrationNumber) > 0 Then
                    txtCompanyRegistration.Text = .CompanyRegistrationNumber
                Else
                    txtCompanyRegistration.Text = ""
                End If

                If .PartnershipUTR > 0 Then
                    txtPartnershipUTR.Text = .PartnershipUTR
                Else
                    txtPartnershipUTR.Text = ""
                End If
                If Len(.PartnershipName) > 0 Then
                    txtPartnershipName.Text = .PartnershipName
                Else
                    txtPartnershipName.Text = ""
                End If
                If Len(.VATNumber) > 0 Then
                    Me.txtVATNo.Text = .VATNumber
                Else
                    Me.txtVATNo.Text = ""
                End If

            End With

            ' The buttons are refreshed, then the partnership fields and the submit buttons are
            ' set for the stored type.
            EnableControls()
            ' Clearing the partnership boxes here does not dirty the form, because Populated is
            ' still False.
            EnableControlsByBusinessType(mcolEmployees.Item(1).BusinessType)

        End If

        Populated = blnOK

        Exit Sub

PopulateForm_Err:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeCIS.PopulateForm"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub

    ''' <summary>
    ''' Handles the option-button array. Only the button that became checked acts, and it passes its
    ''' array index to EnableControlsByBusinessType as the business type.
    ''' </summary>
    Private Sub optBusinessType_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optBusinessType.CheckedChanged
        Dim enmBusinessType As qgBusinessType

        If eventSender.Checked Then
            ' The index is taken from the control that raised the event.
            Dim Index As Short = optBusinessType.GetIndex(eventSender)

            Dirty = True
            enmBusinessType = Index

            EnableControlsByBusinessType(enmBusinessType)
            Index = enmBusinessType

        End If
    End Sub


    Private Sub txtCompanyRegistration_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCompanyRegistration.TextChanged

        ' Each TextChanged handler marks the form dirty. While Populated is False the Dirty setter
        ' discards the value.
        Dirty = True

    End Sub

    Private Sub txtCompanyRegistration_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtCompanyRegistration.KeyPress

        '******************************************************************
        '******************************************************************
        'txtCompanyRegistration KEYPRESS EVENT
        '******************************************************************
        '******************************************************************

        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' A zero result from ValidAlphaNumeric rejects the key. It is then marked handled so the
        ' character is not typed.
        KeyAscii = ValidAlphaNumeric(KeyAscii, True, False)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If


    End Sub

    ''' <summary>
    ''' A blank value passes. Otherwise the text must be all numeric, or have letters in the first
    ''' two places and a numeric last six characters. For example, "ab123456" passes and is stored
    ''' as "AB123456", while "A1234567" fails.
    ''' </summary>
    Private Sub txtCompanyRegistration_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtCompanyRegistration.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim blnResponse As Boolean

        '******************************************************************
        '******************************************************************
        'txtCompanyRegistration VALIDATING EVENT
        '******************************************************************
        '******************************************************************
        '   Add field specific validation here.  If user-input data does not validate, then
        '   set "Cancel" to "True" to indicate that the validation is unsuccessful.
        'A blank entry is allowed.
        If Me.txtCompanyRegistration.Text <> "" Then
            ' The all-numeric form is accepted without any length check.
            blnResponse = IsNumericNet(txtCompanyRegistration.Text)
            If blnResponse = True Then
                Cancel = False
            Else
                ' All three tests must hold. For "AB123456": A is found, B is found, and "123456"
                ' is numeric.
                blnResponse = InStr("ABCDEFGHIJKLMNOPQRSTUVWXYZ", LeftString(UCase(txtCompanyRegistration.Text), 1)) > 0 And InStr("ABCDEFGHIJKLMNOPQRSTUVWXYZ", Mid(UCase(txtCompanyRegistration.Text), 2, 1)) > 0 And IsNumericNet(RightString(txtCompanyRegistration.Text, 6))

                If blnResponse = True Then
                    'OK
                    Cancel = False
                    ' Upper-casing raises TextChanged, which marks the form dirty.
                    txtCompanyRegistration.Text = UCase(txtCompanyRegistration.Text)
                Else
                    DisplayValidationMessage("Invalid characters. Company Registration must be in format of 'AA999999' or '99999999'.")
                    Cancel = True
                End If
            End If
        End If

        ' Cancel set to True keeps focus in the box until the value is corrected.
        eventArgs.Cancel = Cancel

    End Sub

    Private Sub txtPartnershipName_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPartnershipName.TextChanged
        Dirty = True

    End Sub

    Private Sub txtPartnershipUTR_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPartnershipUTR.TextChanged
        Dirty = True

    End Sub

    ''' <summary>
    ''' A blank value passes. Otherwise the text must be numeric, pass CheckCharacter and not start
    ''' with a space. Each failure shows its own message and keeps focus here.
    ''' </summary>
    Private Sub txtPartnershipUTR_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtPartnershipUTR.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        '******************************************************************
        '******************************************************************
        'txtPartnershipUTR VALIDATING EVENT
        '******************************************************************
        '******************************************************************


        If Len(txtPartnershipUTR.Text) > 0 Then
            If IsNumericNet(txtPartnershipUTR.Text) = False Then
                DisplayValidationMessage("A valid Partnership UTR must be entered.")
                Cancel = True
            Else
                If CheckCharacter(txtPartnershipUTR.Text) = False Then
                    DisplayValidationMessage("Invalid character .")
                    Cancel = True
                Else
                    If LeftString(txtPartnershipUTR.Text, 1) = " " Then
                        DisplayValidationMessage("First character in Partnership UTR must not be a space.")
                        Cancel = True
                    End If
                End If
            End If
        End If

        eventArgs.Cancel = Cancel
    End Sub

    Private Sub txtPassword_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPassword.TextChanged
        Dirty = True

    End Sub

    Private Sub txtPassword_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPassword.Enter
        With txtPassword
            SelectText(txtPassword, 0)
        End With

    End Sub

    ''' <summary>
    ''' The password box may not be left empty. A warning is shown and focus stays in the box.
    ''' </summary>
    Private Sub txtPassword_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtPassword.Validating
        Dim Cancel As Boolean = eventArgs.Cancel

        '******************************************************************
        '******************************************************************
        'txtPassword VALIDATING EVENT
        '******************************************************************
        '******************************************************************
        '   Add field specific validation here.  If user-entered data does not validate, then
        '   set "Cancel" to "True" to indicate that the validation is unsuccessful.

        On Error GoTo txtPassword_Validating_Err

        '   A password must be entered
        If Len(txtPassword.Text) = 0 Then
            DisplayWarningMessage("You must enter a value for Password")
            Cancel = True
        End If

        GoTo EventExitSub

txtPassword_Validating_Err:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeCIS.FBILogon"
            End If
            DisplayErrorMessage(Err)
        End With

EventExitSub:
        eventArgs.Cancel = Cancel

    End Sub

    ''' <summary>
    ''' Rejects one key code in the retype box. The box is cleared, the message shown, and the key
    ''' swallowed by turning it into 0 and marking it handled.
    ''' </summary>
    Private Sub txtRetypePassword_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtRetypePassword.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        ' Code 22 is the only value intercepted. Every other key passes through unchanged.
        If KeyAscii = 22 Then
            Me.txtRetypePassword.Text = ""
            DisplayValidationMessage("You can not copy your password into this field.")
            KeyAscii = 0
        End If

        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If


    End Sub

    Private Sub txtSenderID_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSenderID.TextChanged
        Dirty = True
    End Sub

    Private Sub txtSenderID_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSenderID.Enter
        With txtSenderID
            SelectText(txtSenderID, 0)
        End With
    End Sub

    ''' <summary>
    ''' The sender id may not be left empty. A warning is shown and focus stays in the box.
    ''' </summary>
    Private Sub txtSenderID_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtSenderID.Validating
        Dim Cancel As Boolean = eventArgs.Cancel

        '******************************************************************
        '******************************************************************
        'txtSenderID VALIDATING EVENT
        '******************************************************************
        '******************************************************************
        '   Add field specific validation here.  If user-entered data does not validate, then
        '   set "Cancel" to "True" to indicate that the validation is unsuccessful.

        On Error GoTo txtSenderID_Validating_Err

        '   A sender id must be entered
        If Len(txtSenderID.Text) = 0 Then
            DisplayWarningMessage("You must enter a value for Sender ID")
            Cancel = True
        End If

        GoTo EventExitSub

txtSenderID_Validating_Err:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeCIS.FBILogon"
            End If
            DisplayErrorMessage(Err)
        End With

EventExitSub:
        eventArgs.Cancel = Cancel

    End Sub

    Private Sub txtSubcontractorUTR_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSubcontractorUTR.TextChanged
        Dirty = True
    End Sub

    Private Sub txtSubcontractorUTR_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSubcontractorUTR.Enter
        With txtSubcontractorUTR
            SelectText(txtSubcontractorUTR, 0)
        End With
    End Sub

    Private Sub txtSubcontractorUTR_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtSubcontractorUTR.KeyPress
        '******************************************************************
        '******************************************************************
        'txtSubcontractorUTR KEYPRESS EVENT
        '******************************************************************
        '******************************************************************

        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' A zero result from ValidDigit rejects the key, so the box only receives characters that
        ' function allows.
        KeyAscii = ValidDigit(KeyAscii, False, False)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If


    End Sub

    ''' <summary>
    ''' A blank value passes. Otherwise, after the numeric, character and leading-space checks,
    ''' MatchUTR looks for other employees with the same UTR.
    ''' </summary>
    Private Sub txtSubcontractorUTR_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtSubcontractorUTR.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        '******************************************************************
        '******************************************************************
        'txtSubcontractorUTR VALIDATING EVENT
        '******************************************************************
        '******************************************************************

        If Len(txtSubcontractorUTR.Text) > 0 Then
            If IsNumericNet(txtSubcontractorUTR.Text) = False Then
                DisplayValidationMessage("A valid Subcontractor UTR must be entered.")
                Cancel = True
            Else
                If CheckCharacter(txtSubcontractorUTR.Text) = False Then
                    DisplayValidationMessage("Invalid character in Subcontractor UTR.")
                    Cancel = True
                Else
                    If LeftString(txtSubcontractorUTR.Text, 1) = " " Then
                        DisplayValidationMessage("First character in Subcontractor UTR must not be a space.")
                        Cancel = True
                    Else
                        ' Runs only when all three checks pass. The text is converted to Double,
                        ' for example "1234567890" becomes 1234567890.
                        MatchUTR(CDbl(txtSubcontractorUTR.Text))
                    End If
                End If
            End If
        End If

        eventArgs.Cancel = Cancel
    End Sub

    Private Sub txtTradingName_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTradingName.TextChanged
        Dirty = True
    End Sub

    Private Sub txtTradingName_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTradingName.Enter
        With txtTradingName
            SelectText(txtTradingName, 0)
        End With
    End Sub

    ''' <summary>
    ''' Shows a message for invalid characters or a leading space in the trading name.
    ''' </summary>
    Private Sub txtTradingName_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtTradingName.Validating
        Dim Cancel As Boolean = eventArgs.Cancel

        '******************************************************************
        '******************************************************************
        'txtTradingName VALIDATING EVENT
        '******************************************************************
        '******************************************************************
        If Not ValidCharSetA(txtTradingName.Text) Then
            DisplayValidationMessage("Invalid character in Trading Name.")
        Else
            If LeftString(txtTradingName.Text, 1) = " " Then
                DisplayValidationMessage("First character must not be a space in Trading Name.")
            End If
        End If

        ' Cancel is passed back as it was received, so the user can still leave the box after the
        ' message.
        eventArgs.Cancel = Cancel

    End Sub

    Private Sub txtVerificationNo_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtVerificationNo.KeyPress
        '******************************************************************
        '******************************************************************
        'txtVerificationNo KEYPRESS EVENT
        '******************************************************************
        '******************************************************************

        Dim KeyAscii As Short = Asc(e.KeyChar)
        ' Same key filter and arguments as the company registration box.
        KeyAscii = ValidAlphaNumeric(KeyAscii, True, False)
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtVerificationNo_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtVerificationNo.TextChanged
        Dirty = True
    End Sub

    Private Sub txtVerificationNo_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtVerificationNo.Enter
        With txtVerificationNo
            SelectText(txtVerificationNo, 0)
        End With
    End Sub


    '
    'Returns
    '   Nothing
    '
    'Params
    'vlngBusinessType  qgBusinessType     Type
    '
    '
    '  This enables and disables controls based on the business type selection
    Private Sub EnableControlsByBusinessType(ByRef vlngBusinessType As qgBusinessType)

        ' Enables every submit button, then adjusts by type. Only a partnership enables the
        ' partnership boxes. The other types disable and clear them. A limited company also
        ' disables every submit button except Print and Close.
        On Error GoTo EnableControlsByBusinessType_Err

        ' Resetting every button first means that switching away from limited company enables them
        ' again.
        cmdVSIPS.Enabled = True
        cmdTPVS.Enabled = True
        cmdScheduleSubmission.Enabled = True
        cmdPrint.Enabled = True
        cmdFilePreview.Enabled = True
        cmdTransmit.Enabled = True
        cmdClose.Enabled = True

        Select Case vlngBusinessType

            ' Clearing the partnership boxes marks the form dirty once it is populated, so
            ' switching the type leaves something to save.
            Case qgBusinessType.qgBusinessTypeSoleTrader
                txtPartnershipUTR.Enabled = False
                lblPUTR.Enabled = False
                txtPartnershipName.Enabled = False
                lblPName.Enabled = False
                txtPartnershipName.Text = ""
                txtPartnershipUTR.Text = ""

            Case qgBusinessType.qgBusinessTypeCompany
                txtPartnershipUTR.Enabled = False
                lblPUTR.Enabled = False
                txtPartnershipName.Enabled = False
                lblPName.Enabled = False
                txtPartnershipName.Text = ""
                txtPartnershipUTR.Text = ""

            ' The partnership boxes keep their text, so switching to partnership and back clears
            ' them only on the way out.
            Case qgBusinessType.qgBusinessTypePartnership
                txtPartnershipUTR.Enabled = True
                lblPUTR.Enabled = True
                txtPartnershipName.Enabled = True
                lblPName.Enabled = True

            Case qgBusinessType.qgBusinessTypeTrust
                txtPartnershipUTR.Enabled = False
                lblPUTR.Enabled = False
                txtPartnershipName.Enabled = False
                lblPName.Enabled = False
                txtPartnershipName.Text = ""
                txtPartnershipUTR.Text = ""

            ' For this type the only remaining actions are printing and closing.
            Case qgBusinessType.qgBusinessTypeLimitedCompany
                txtPartnershipUTR.Enabled = False
                lblPUTR.Enabled = False
                txtPartnershipName.Enabled = False
                lblPName.Enabled = False
                txtPartnershipName.Text = ""
                txtPartnershipUTR.Text = ""

                cmdVSIPS.Enabled = False
                cmdTPVS.Enabled = False
                cmdScheduleSubmission.Enabled = False
                cmdPrint.Enabled = True
                cmdFilePreview.Enabled = False
                cmdTransmit.Enabled = False
                cmdClose.Enabled = True
        End Select

        ' Save and Undo are refreshed last, after the clearing above may have changed Dirty.
        EnableControls()


        Exit Sub

EnableControlsByBusinessType_Err:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeCIS.EnableControlsByBusinessType"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Sub


    '
    'Returns
    '   Boolean     True if valid
    '
    'Params
    '   None.
    '
    '
    '  We only want to validate the partnership values when the business type is a partnership

    Private Function ValidateForm() As Boolean

        ' Each check that fails shows its own message and clears the result, so the user can see
        ' several messages in one call. The result is True only when no check fails.
        On Error GoTo ValidateForm_Err

        ' Starts as valid. Each check below can only set it to False.
        ValidateForm = True

        'Check the match utr is correct
        If optAction(0).Checked = True Then
            ' For a match, a typed subcontractor UTR must pass CheckCharacter. A blank one is
            ' handled by the next check.
            If txtSubcontractorUTR.Text <> "" Then
                If CheckCharacter(txtSubcontractorUTR.Text) = False Then
                    DisplayValidationMessage("Invalid Subcontractor UTR.")
                    ValidateForm = False
                End If
            End If
        End If


        'Subcontractor UTR must be entered for a match when a sole trader, trust or company.
        'Don't need to check it when a match is requested for a partnership.
        If (_optBusinessType_0.Checked = True Or _optBusinessType_2.Checked = True Or _optBusinessType_3.Checked = True) And _
            (Me.optAction(0).Checked = True) Then
            ' Options 0, 2 and 3 need a subcontractor UTR for a match. Option 1 (partnership) and
            ' option 4 are not checked here.
            If Len(txtSubcontractorUTR.Text) = 0 Then
                DisplayValidationMessage("Subcontractor UTR must be entered when requesting a match.")
                ValidateForm = False
            End If
        End If


        ' The partnership rules apply only when option 1 is selected.
        If _optBusinessType_1.Checked = True Then
            If txtPartnershipUTR.Text <> "" Then
                If CheckCharacter(txtPartnershipUTR.Text) = False Then
                    DisplayValidationMessage("Invalid Partnership UTR.")
                    ValidateForm = False
                End If

            End If

            ' A partnership match needs a partnership UTR, even though the subcontractor UTR may
            ' be blank.
            If optAction(0).Checked = True Then
                If txtPartnershipUTR.Text = "" Then
                    DisplayValidationMessage("Partnership UTR must be entered when requesting a match.")
                    ValidateForm = False
                End If

            End If

        End If


        Exit Function

ValidateForm_Err:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeCIS.ValidateForm"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function


    'Returns
    '   Boolean     True if no validation errors
    '
    'Params
    '   robjEmployee VELRERIX.clsEmployee    Employee object
    '
    'The controls contain data typed in, or selected. These are copied into the relevant employee properties
    '   pending rewriting the record.
    '
    Private Function CopyControlsToEmployeeObject(ByRef robjEmployee As VELRERIX.clsEmployee) As Boolean

        ' Writes the control values into the given employee without saving it. It returns True
        ' unless an error occurs, and any error is re-raised.
        On Error GoTo CopyControlsToEmployeeObject_Err

        With robjEmployee
            ' The business type is the index of the checked option. For example, option 3 stores
            ' 3. If no option is checked, the employee's previous type is kept.
            If _optBusinessType_0.Checked Then
                robjEmployee.BusinessType = 0
            End If
            If _optBusinessType_1.Checked Then
                robjEmployee.BusinessType = 1
            End If
            If _optBusinessType_2.Checked Then
                robjEmployee.BusinessType = 2
            End If
            If _optBusinessType_3.Checked Then
                robjEmployee.BusinessType = 3
            End If
            If _optBusinessType_4.Checked Then
                robjEmployee.BusinessType = 4
            End If

            .TradingName = txtTradingName.Text


            ' A blank box is stored as 0, the same value PopulateForm shows as blank.
            If Len(txtSubcontractorUTR.Text) = 0 Then
                .SubContractorUTR = 0
            Else
                .SubContractorUTR = txtSubcontractorUTR.Text
            End If

            .CompanyRegistrationNumber = txtCompanyRegistration.Text

            If Len(txtPartnershipUTR.Text) = 0 Then
                .PartnershipUTR = 0
            Else
                .PartnershipUTR = txtPartnershipUTR.Text
            End If

            .PartnershipName = txtPartnershipName.Text

            .SubcontractorVerificationNumber = txtVerificationNo.Text
            .VATNumber = Me.txtVATNo.Text

            ' The modification date is stamped on every copy, even when nothing was changed.
            .ModificationDate = Now()
        End With

        CopyControlsToEmployeeObject = True

        Exit Function

CopyControlsToEmployeeObject_Err:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeCIS.CopyControlsToEmployeeObject"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function


    '
    'Returns
    '   Nothing
    '
    'Params
    '   vblnTest    True to transmit in test mode
    '
    '
    'This builds the XML file and transmits it
    Private Sub Transmit(ByVal vblnTest As Boolean)

        ' Sets the global test flag, then runs validate, copy, save and the company check. It
        ' builds the XML and, on success, opens the transmission form modally with the built
        ' document. This form is closed on every outcome after the save.
        On Error GoTo TransmitTest_Err

        Dim blnOK As Boolean
        Dim enmAction As qgAction
        Dim objFBIMain As frmFBIMain
        Dim objGovTalkData As clsGovTalkData = Nothing
        Dim objCISXMLs As clsCISXMLs = Nothing
        Dim xdoc As MSXML2.DOMDocument30 = Nothing
        Dim strFilename As String

        strFilename = ""

        'build xml file
        If vblnTest = True Then
            ' The flag is set before validation, so it stays set even when nothing is sent.
            gobjGlobalData.FBITest = True
        Else
            gobjGlobalData.FBITest = False

        End If

        blnOK = False

        If ValidateForm() Then
            'First copy the data INTO the relevant employee record, then rewrite the employee record
            If CopyControlsToEmployeeObject(mcolEmployees.Item(1)) = True Then
                ' A failed save ends the method with no message from here, and the form stays
                ' open.
                If gobjVELRERIX.TorteTecUpdateEntity("Employee", (CType(mcolEmployees.Item(1), VELRERIX.clsEmployee))) = True Then

                    'OK.  Check the company account
                    If AbortCheckCIS(gobjGlobalData.CurrentCompany.PKCompany) = True Then
                    Else
                        ' AbortCheckCIS returning False ends the transmission and closes the form.
                        ' Unlike the other submit paths, the employee check is not run.
                        Me.Close()
                        Exit Sub
                    End If

                    'test in live flag
                    If Me.chkTestInLive.CheckState = System.Windows.Forms.CheckState.Checked Then
                        gobjGlobalData.TestMessage = "Test"
                    Else
                        gobjGlobalData.TestMessage = "Live"
                    End If

                    'Store the sender id and password.
                    gobjGlobalData.SenderID = Me.txtSenderID.Text
                    ' The typed credentials are put in gobjGlobalData for the build and the send
                    ' to use.
                    gobjGlobalData.Password = Me.txtPassword.Text

                    If Me.optAction(0).Checked = True Then
                        enmAction = qgAction.qgActionMatch
                    Else
                        enmAction = qgAction.qgActionVerify
                    End If


                    'build the XML file and, if that succeeds, transmit it.
                    objCISXMLs = Nothing
                    ' The document and data objects passed into the build are handed to the
                    ' transmission form. The file name is passed as an empty string.
                    If BuildCISXMLFile(xdoc, objGovTalkData, gobjGlobalData.CurrentCompany.PKCompany, mlngPKEmployee, gobjGlobalData.CurrentCompany.CompanyName, strFilename, enmAction, objCISXMLs) = True Then
                        ' This form is closed before the transmission dialog opens, so the dialog
                        ' does not sit over it.
                        Me.Close()

                        objFBIMain = New frmFBIMain
                        With objFBIMain
                            .CompanyName_Renamed = gobjGlobalData.CurrentCompany.CompanyName
                            .PKCompany = gobjGlobalData.CurrentCompany.PKCompany
                            .xdocGovTalk = xdoc
                            .GovTalkData = objGovTalkData

                            .ShowDialog()
                        End With
                        objFBIMain = Nothing
                        Me.Close()
                    Else
                        ' A failed build also closes the form.
                        Me.Close()
                    End If
                End If
            End If
        End If

        Exit Sub

TransmitTest_Err:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeCIS.TransmitTest"
            End If
            ' Errors are shown to the user, under the source name used here.
            DisplayErrorMessage(Err)
        End With
    End Sub

    '
    'Returns
    '   Boolean     True if no validation errors
    '               False if validation errors exist - in this case a message is already displayed.
    '
    'Params
    '   None
    '
    '
    '  This ensures that an NI number has been entered for a partnership when requesting a match
    Private Function AbortCheckCISEmployee() As Boolean

        ' Returns False only when all of these hold: the company extension read succeeds, the
        ' employee has no NI number, partnership is selected, the contractor or subcontractor UTR
        ' is 0, and a match is requested. In that case a message is shown and the company form
        ' opened.
        On Error GoTo AbortCheckCISEmployee_Err

        Dim colClientLicenses As VELRERIX.clsCompanyExtensions
        Dim strMessage As String

        ' Starts as passing, so a failed extension read also passes.
        AbortCheckCISEmployee = True

        'read all the active applications for this client
        colClientLicenses = New VELRERIX.clsCompanyExtensions
        ' Item(1) of the extensions supplies the contractor UTR used below.
        If gobjVELRERIX.TorteTecSelectEntity("CompanyExtension", gobjGlobalData.CurrentCompany.PKCompany, colClientLicenses) = True Then
            ' Uses the NI number stored in mcolEmployees, not anything typed on this form.
            If Len(mcolEmployees.Item(1).NINumber) = 0 And Me._optBusinessType_1.Checked Then
                If colClientLicenses.Item(1).ContractorUTR = 0 Or mcolEmployees.Item(1).SubContractorUTR = 0 Then

                    If Me.optAction(0).Checked = True Then
                        strMessage = "You must enter a NI Number."
                        DisplayValidationMessage(strMessage)
                        ' Tab 1 is set before LoadCompanyFrm is called. The value is reset to 0
                        ' below once that call returns.
                        gobjGlobalData.CompanyTab = 1
                        AbortCheckCISEmployee = False
                        LoadCompanyFrm()
                    End If

                End If
            End If
            ' Runs whenever the extension read succeeded, so the tab value is 0 after every
            ' successful read.
            gobjGlobalData.CompanyTab = 0
        End If

        Exit Function

AbortCheckCISEmployee_Err:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeCIS.AbortCheckCISEmployee"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function


    '
    'Returns
    '   Boolean     True unless updating the employee fails
    '
    'Params
    '   vdblSubcontractorUTR     Subcontractor UTR entered
    '
    '
    '  This checks whether the subcontractor utr is already used by another employee.
    '  If it is, the user may copy that employee's subcontractor values.
    Private Function MatchUTR(ByVal vdblSubcontractorUTR As Double) As Boolean

        ' Finds every employee stored with this UTR. For the first other employee the user
        ' accepts, it copies five values into the current record, saves it and reloads the form.
        ' Returns False only when that save fails.
        On Error GoTo MatchUTR_Err

        Dim objEmployees As VELRERIX.clsEmployees
        Dim objEmployee As VELRERIX.clsEmployee
        Dim intAns As Integer
        Dim strMessage As String

        MatchUTR = True

        objEmployees = New VELRERIX.clsEmployees
        ' Employees are matched on the numeric UTR, so text such as "01234" and "1234" give the
        ' same value.
        If gobjVELRERIX.TorteTecSelectEmployeeByUTR(vdblSubcontractorUTR, objEmployees) = True Then
            For Each objEmployee In objEmployees.CollectionObj

                With objEmployee
                    ' The global current employee is skipped, so a record is never offered to
                    ' itself.
                    If .PKEmployee <> gobjGlobalData.CurrentEmployee.PKEmployee Then
                        strMessage = "Subcontractor UTR already used for employee " & .Forenames & " " & .Surname & " " & .StaffNo & "." & vbCrLf & "Do you wish to use this employees subcontractor values?"

                        ' Each other employee is offered in turn. Answering No moves on to the
                        ' next one.
                        intAns = MsgBox(strMessage, MsgBoxStyle.Question + MsgBoxStyle.YesNo, gobjGlobalData.CurrentVariant.ApplicationTitle)

                        If intAns = vbYes Then

                            'Populate the employee that has just been selected with the company registration number,
                            'current tax code, trading name and verification number associated with the account, providing the UTR is the same.
                            mcolEmployees.Item(1).CompanyRegistrationNumber = .CompanyRegistrationNumber
                            mcolEmployees.Item(1).CurTaxCode = .CurTaxCode
                            mcolEmployees.Item(1).TradingName = .TradingName
                            mcolEmployees.Item(1).SubcontractorVerificationNumber = .SubcontractorVerificationNumber
                            mcolEmployees.Item(1).TaxTreatment = .TaxTreatment
                            ' The result of this save becomes the return value.
                            MatchUTR = gobjVELRERIX.TorteTecUpdateEntity("Employee", (CType(mcolEmployees.Item(1), VELRERIX.clsEmployee)))

                            ' PopulateForm reloads the saved record, and its stored UTR is not
                            ' among the copied values. So the typed UTR is written back
                            ' afterwards, which marks the form dirty.
                            PopulateForm()
                            txtSubcontractorUTR.Text = vdblSubcontractorUTR
                            ' Only the first accepted employee is copied.
                            Exit For
                        End If
                    End If
                End With
            Next
        End If

        Exit Function

MatchUTR_Err:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeCIS.MatchUTR"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function


    ''Comment: Fill the employee and staff number combos with the company's subcontractor employees.
    Private Sub PopulateEmployeeCombo()

        ' Fills the employee combo sorted by name and the staff-number combo sorted by staff
        ' number. Both lists come from separate reads of the company's subcontractor employees.
        ' Each item carries the employee key, so the two combos can be kept in step by key.
        On Error GoTo PopulateForm_Err

        Dim blnOK As Boolean
        Dim objEmployees As VELRERIX.clsEmployees
        Dim objEmployeesForCompanys As VELRERIX.clsEmployeesForCompanys
        Dim objEmployeesSNum As VELRERIX.clsEmployeesForCompanys
        Dim objLocalEmployeeForCompany As VELRERIX.clsEmployeesForCompany
        Dim objEmployee As VELRERIX.clsEmployee

        Dim cboThis As Windows.Forms.ComboBox
        Dim polyDataItem As DataItem
        Dim lngDataItem As Long
        Dim lngIndex As Integer
        Dim intIndex As Integer
        Dim lngLoop As Integer

        'default cursor
        Dim defaultCursor As System.Windows.Forms.Cursor


        'Set cursor to hourglass
        defaultCursor = System.Windows.Forms.Cursor.Current
        ' The hourglass is shown during both reads and restored at the end.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor


        objEmployeesForCompanys = New VELRERIX.clsEmployeesForCompanys

        'Only the company's subcontractor employees are shown.
        blnOK = gobjVELRERIX.TorteTecSelectEmployeesForCompany(gobjGlobalData.CurrentCompany.PKCompany, gobjGlobalData.CurrentUser.QPayMode, objEmployeesForCompanys, 0, VELRERIX.clsQTACBL.TorteTecSortEmployeeField.qgSortByName, True, VELRERIX.clsQTACBL.TorteTecSearchField.qgSearchByNone, VELRERIX.clsQTACBL.TorteTecSearchComparison.qgSearchContains, "", VELRERIX.clsQTACBL.qgDisplayLevelsEnum.qgDisplayLevelNotSet, -1, VELRERIX.clsQTACBL.qgDisplayLevelsEnum.qgDisplayLevelNotSet, -1, VELRERIX.clsQTACBL.qgDisplayLevelsEnum.qgDisplayLevelNotSet, -1, VELRERIX.clsQTACBL.qgDisplayLevelsEnum.qgDisplayLevelNotSet, 0, VELRERIX.clsQTACBL.enmEmployeeTypeSelection.qgSubcontractorEmployeeSelection)
        ' If the name list cannot be read, neither combo is rebuilt and a message is shown.
        If blnOK = True Then
            cboThis = cboEmployee
            cboThis.Items.Clear()

            For Each objLocalEmployeeForCompany In objEmployeesForCompanys.CollectionObj
                With objLocalEmployeeForCompany
                    If .Forenames <> "" Then
                        ' Items show "Surname, Forenames", or just the surname when there are no
                        ' forenames.
                        cboThis.Items.Add(New DataItem(.PKEmployee, .Surname & ", " & .Forenames))
                    Else
                        cboThis.Items.Add(New DataItem(.PKEmployee, .Surname))
                    End If
                End With
            Next objLocalEmployeeForCompany


            objEmployeesSNum = New VELRERIX.clsEmployeesForCompanys

            ' The result of this second read is not tested. If it fails, the staff combo is filled
            ' from whatever objEmployeesSNum holds.
            blnOK = gobjVELRERIX.TorteTecSelectEmployeesForCompany(gobjGlobalData.CurrentCompany.PKCompany, gobjGlobalData.CurrentUser.QPayMode, objEmployeesSNum, 0, VELRERIX.clsQTACBL.TorteTecSortEmployeeField.qgSortByStaffNumber, True, VELRERIX.clsQTACBL.TorteTecSearchField.qgSearchByNone, VELRERIX.clsQTACBL.TorteTecSearchComparison.qgSearchContains, "", VELRERIX.clsQTACBL.qgDisplayLevelsEnum.qgDisplayLevelNotSet, -1, VELRERIX.clsQTACBL.qgDisplayLevelsEnum.qgDisplayLevelNotSet, -1, VELRERIX.clsQTACBL.qgDisplayLevelsEnum.qgDisplayLevelNotSet, -1, VELRERIX.clsQTACBL.qgDisplayLevelsEnum.qgDisplayLevelNotSet, 0, VELRERIX.clsQTACBL.enmEmployeeTypeSelection.qgSubcontractorEmployeeSelection)

            With cboStaffNumber

                .Items.Clear()

                For Each objLocalEmployeeForCompany In objEmployeesSNum.CollectionObj
                    .Items.Add(New DataItem(objLocalEmployeeForCompany.PKEmployee, objLocalEmployeeForCompany.StaffNo))
                Next objLocalEmployeeForCompany


            End With

            ' Selections are cleared and then set to the current employee. Any result that is not
            ' above 0 selects the first name, so index 0 and a missing key both select the first
            ' name.
            If cboThis.Items.Count > 0 Then
                cboThis.SelectedIndex = -1
                cboStaffNumber.SelectedIndex = -1
                lngIndex = GetListIndexFromItemDataCbo(cboEmployee, mlngPKEmployee)
                If lngIndex > 0 Then
                    cboThis.SelectedIndex = lngIndex
                Else
                    cboThis.SelectedIndex = 0
                End If
            End If

            ' Iterate through cboStaffNumber object to get List Index location for itemdata (position)
            If cboStaffNumber.Items.Count > 0 Then
                ' Searches the staff combo for the current key. If it is not found, intIndex stays
                ' -1, which leaves the staff combo with no selection.
                intIndex = -1
                For lngLoop = 0 To cboStaffNumber.Items.Count - 1
                    polyDataItem = cboStaffNumber.Items.Item(lngLoop)
                    lngDataItem = polyDataItem.ID
                    If lngDataItem = mlngPKEmployee Then
                        intIndex = lngLoop
                        Exit For
                    End If
                Next

                cboStaffNumber.SelectedIndex = intIndex
            End If

            cboThis = Nothing
        Else
            DisplayInformationMessage("Could not obtain list of subcontractor Employees.")
        End If

        ' The count is read even when the name query failed. With no subcontractors, every editing
        ' frame and action button is disabled.
        If objEmployeesForCompanys.Count = 0 Then
            DisplayWarningMessage("There are no subcontractor Employees.")
            cboEmployee.Enabled = False
            cboStaffNumber.Enabled = False
            fraBusinessType.Enabled = False
            fraInfo.Enabled = False
            fraPartnership.Enabled = False
            fraID.Enabled = False
            fraAction.Enabled = False
            cmdScheduleSubmission.Enabled = False
            cmdPrint.Enabled = False
            cmdFilePreview.Enabled = False
            cmdTransmit.Enabled = False
            cmdUndo.Enabled = False
            cmdSave.Enabled = False

        End If

        objLocalEmployeeForCompany = Nothing
        objEmployee = Nothing
        objEmployees = Nothing
        ' The saved cursor is put back. This is skipped when an error jumps to the handler.
        System.Windows.Forms.Cursor.Current = defaultCursor

        Exit Sub

PopulateForm_Err:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeCIS.PopulateEmployeeCombo"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub

    ''' <summary>
    ''' Switching employee reloads the form for the chosen key and moves the staff combo to the same
    ''' employee. Unsaved edits to the previous employee are dropped.
    ''' </summary>
    Private Sub cboEmployee_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboEmployee.SelectedIndexChanged

        On Error GoTo PopulateForm_Err

        Dim polyDataItem As DataItem
        Dim lngSelected As Long

        ' Ignored during Initialise and PopulateForm, when Populated is False.
        If Populated = True Then

            If cboEmployee.SelectedIndex >= 0 Then
                polyDataItem = cboEmployee.Items.Item(cboEmployee.SelectedIndex)
                lngSelected = polyDataItem.ID

                mlngPKEmployee = lngSelected

                PopulateForm()

                ' Keeps the staff combo on the same employee key as the name combo.
                cboStaffNumber.SelectedIndex = GetListIndexFromItemDataCbo(cboStaffNumber, mlngPKEmployee)

            End If
        End If
        Exit Sub
PopulateForm_Err:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeCIS.cboEmployee_Click"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub

    ''' <summary>
    ''' Moves the name combo to the employee whose key the chosen staff number carries, so the name
    ''' handler loads that employee.
    ''' </summary>
    Private Sub cboStaffNumber_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboStaffNumber.SelectedIndexChanged
        On Error GoTo cboWorkPattern_Err

        Dim polyDataItem As DataItem
        Dim lngSelected As Long

        With cboStaffNumber
            polyDataItem = cboStaffNumber.Items.Item(cboStaffNumber.SelectedIndex)
            lngSelected = polyDataItem.ID
            ' An error here, such as an invalid selected index, is displayed instead of raised.
            cboEmployee.SelectedIndex = GetListIndexFromItemDataCbo(cboEmployee, lngSelected)
        End With

        Exit Sub

cboWorkPattern_Err:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeCIS.cboStaffNumber_click"
            End If
            DisplayErrorMessage(Err)
        End With

    End Sub

    ''' <summary>
    ''' After trimming, a non-blank value must start with V, be 11 to 13 characters long and have 10
    ''' digits after the V. A 12-character value must end in a letter, and a 13-character value must
    ''' end in two letters. For example, V1234567890 and V1234567890AB pass, and V1234567890A1
    ''' fails.
    ''' </summary>
    Private Sub txtVerificationNo_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtVerificationNo.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        '******************************************************************
        '******************************************************************
        'txtVerificationNo VALIDATING EVENT
        '******************************************************************
        '******************************************************************
        Dim blnAlpha As Boolean
        Dim strCISVerificationNumber As String

        On Error GoTo cboTransferOption_Click_Err

        If Len(Trim(txtVerificationNo.Text)) > 0 Then
            strCISVerificationNumber = Trim(txtVerificationNo.Text)
            ' The first character must be V, in upper case.
            If LeftString(Trim(strCISVerificationNumber), 1) <> "V" Then
                DisplayValidationMessage("Invalid Verification Number for employee")
                Cancel = True
            Else
                ' Under 11 characters fails. For example, "V123" is too short.
                If Len(Trim(strCISVerificationNumber)) < 11 Then
                    DisplayValidationMessage("Invalid Verification Number for employee")
                    Cancel = True
                Else
                    If Len(Trim(strCISVerificationNumber)) > 13 Then
                        DisplayValidationMessage("Invalid Verification Number for employee")
                        Cancel = True
                    Else
                        ' Characters 2 to 11 must be numeric. For example, "V12345X7890" fails.
                        If IsNumericNet(Mid(Trim(strCISVerificationNumber), 2, 10)) = False Then
                            DisplayValidationMessage("Invalid Verification Number for employee")
                            Cancel = True
                        Else
                            ' With 12 characters the one suffix letter may be either case, since
                            ' it is upper-cased before the test.
                            If Len(Trim(strCISVerificationNumber)) = 12 Then
                                If InStr("ABCDEFGHIJKLMNOPQRSTUVWXYZ", UCase(RightString(Trim(strCISVerificationNumber), 1))) = 0 Then
                                    DisplayValidationMessage("Invalid Verification Number for employee")
                                    Cancel = True
                                End If
                            Else
                                ' Reached for 11 and 13 characters. The untrimmed text is tested
                                ' here, so a leading space gives its own message.
                                If LeftString(txtVerificationNo.Text, 1) = " " Then
                                    DisplayValidationMessage("Verification Number has a blank space at the beginning.")
                                    blnAlpha = False
                                    Cancel = True
                                Else
                                    ' With 13 characters the last two characters must both be
                                    ' letters. For example, "V1234567890A1" fails on the last one.
                                    If Len(Trim(strCISVerificationNumber)) = 13 Then
                                        If InStr("ABCDEFGHIJKLMNOPQRSTUVWXYZ", UCase(RightString(Trim(strCISVerificationNumber), 1))) > 0 Then
                                            If InStr("ABCDEFGHIJKLMNOPQRSTUVWXYZ", UCase(Mid(Trim(strCISVerificationNumber), Len(Trim(strCISVerificationNumber)) - 1, 1))) = 0 Then
                                                DisplayValidationMessage("Invalid Verification Number for employee")
                                                Cancel = True
                                            End If
                                        Else
                                            DisplayValidationMessage("Invalid Verification Number for employee")
                                            Cancel = True
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If

        GoTo EventExitSub

cboTransferOption_Click_Err:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeCIS.cboStaffNumber_click"
            End If
            DisplayErrorMessage(Err)
        End With

EventExitSub:
        eventArgs.Cancel = Cancel
    End Sub

    ''' <summary>
    ''' Each option button also has its own handler, which passes its fixed business type. Option 0
    ''' is sole trader, 1 partnership, 2 trust, 3 company and 4 limited company.
    ''' </summary>
    Private Sub _optBusinessType_0_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _optBusinessType_0.CheckedChanged
        Dirty = True
        EnableControlsByBusinessType(qgBusinessType.qgBusinessTypeSoleTrader)
    End Sub

    Private Sub _optBusinessType_1_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _optBusinessType_1.CheckedChanged
        Dirty = True
        EnableControlsByBusinessType(qgBusinessType.qgBusinessTypePartnership)
    End Sub

    Private Sub _optBusinessType_2_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _optBusinessType_2.CheckedChanged
        Dirty = True
        EnableControlsByBusinessType(qgBusinessType.qgBusinessTypeTrust)
    End Sub

    Private Sub _optBusinessType_3_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _optBusinessType_3.CheckedChanged
        Dirty = True
        EnableControlsByBusinessType(qgBusinessType.qgBusinessTypeCompany)
    End Sub

    Private Sub _optBusinessType_4_CheckedChanged(sender As Object, e As EventArgs) Handles _optBusinessType_4.CheckedChanged
        Dirty = True
        EnableControlsByBusinessType(qgBusinessType.qgBusinessTypeLimitedCompany)
    End Sub

    ''' <summary>
    ''' A VAT number edit marks the form dirty. The box has no validation of its own.
    ''' </summary>
    Private Sub txtVATNo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtVATNo.TextChanged
        Dirty = True
    End Sub
End Class
