' Schedules XML submission files from the application's XML folder to be sent automatically at a
' chosen date and time. The user picks files in filSelection and enters a date and time, and
' SaveSubmission stores one Submission record per file and renames each file with a "Scheduled "
' prefix. ActivateSchedule starts tmrSchedule, whose ticks load every Submission record, drop
' records whose file has gone, and pass due files to RunSubmission. RunSubmission fills shared
' gobjGlobalData fields and shows the sending form modally, and DeleteSubmission then removes the
' record and moves the file aside. The Populated flag keeps the Dirty setter idle while code
' rather than the user fills the edit controls.
Imports VB = Microsoft.VisualBasic
Imports MSXML2
Imports GovGateway
Imports System.Xml
Imports System.Linq
Imports System.IO
Imports System.Security.Cryptography
Imports ADODB
Imports VELRERIX
Friend Class frmSubmission
    Inherits System.Windows.Forms.Form
	'*----------------------------------------------------------------------------------------------------------------*
	'| Constants                                                                                                      |
	'*----------------------------------------------------------------------------------------------------------------*

	'Module constants
	Const mstr_MODULE_NAME As String = "frmSubmission"
    ''' <summary>
    ''' Pattern passed to FormatString by SaveSubmission and UpdateSubmission, which join date text,
    ''' a space and time text into one string for CDate; the pattern itself is interpreted by
    ''' FormatString, not here.
    ''' </summary>
    Const mstr_DATE_TIME_FORMAT As String = "dd/mm/yyyy hh:mm"

	'*----------------------------------------------------------------------------------------------------------------*
	'| Enumerations                                                                                                   |
	'*----------------------------------------------------------------------------------------------------------------*

	'Form state enumeration
    Private Enum qgFormStateEnum
        ''' <summary>
        ''' EnableControls tells only these two states apart: Default disables cmdUpdate and
        ''' Modification enables it. The Dirty setter casts a qgModificationModeEnum value into this
        ''' type, so the numeric values of the two enums decide which state an edit produces.
        ''' </summary>
        qgFormStateDefault = 0
        qgFormStateModification = 1
    End Enum

	'*----------------------------------------------------------------------------------------------------------------*
	'| Properties                                                                                                     |
	'*----------------------------------------------------------------------------------------------------------------*

	'Define internal (private properties)
	Private mblnDirty As Boolean
	''' <summary>
	''' False while code is loading values into controls, so the TextChanged handlers that assign
	''' Dirty change nothing; Initialise and PopulateCurrentSubmission switch it off and back on
	''' around their work.
	''' </summary>
	Private mblnPopulated As Boolean
	''' <summary>
	''' Changed only by the Dirty setter in this form and passed to EnableControls, which reads it
	''' as a qgFormStateEnum.
	''' </summary>
	Private mlngModificationMode As qgModificationModeEnum

	Private mcolSections As clsSections
    ''' <summary>
    ''' Company id parsed from the name of the selected file by filSelection_SelectedIndexChanged;
    ''' -1 when the name carries no numeric id.
    ''' </summary>
    Private mlngPKCompany As Integer
    ''' <summary>
    ''' Global current company captured in Initialise; cmdCancel_Click writes it back into
    ''' gobjGlobalData before the form closes.
    ''' </summary>
    Private mobjCurrentCompany As clsCompany
    ''' <summary>
    ''' Set by RunSubmission only for file names containing "RTI" and handed to the sending form;
    ''' for other files the previous value is passed on unchanged.
    ''' </summary>
    Private mlngPKTRILog As Integer

    Public Property PKTRILog() As Integer
        Get
            PKTRILog = mlngPKTRILog
        End Get
        Set(value As Integer)
            mlngPKTRILog = value
        End Set
    End Property
    '*----------------------------------------------------------------------------------------------------------------*
	'| Procedure Name:           ModificationMode (Property Let)                                                      |
	'|-----------------------------------------------------------------------------------------------------------------
	'| Overview:                                                                                                      |
	'|   Set modification mode (this determined whether the user is creating a new instance of be entity or updating a pre-existing entity)                                              |
	'*----------------------------------------------------------------------------------------------------------------*
	Public Property ModificationMode() As qgModificationModeEnum
		Get
			'Set return value
            ModificationMode = mlngModificationMode
		End Get
		Set(ByVal Value As qgModificationModeEnum)
			'Set return value
            mlngModificationMode = Value
		End Set
	End Property

	'*----------------------------------------------------------------------------------------------------------------*
	'| Procedure Name:           Populated (Property Let)                                                             |
	'|-----------------------------------------------------------------------------------------------------------------
	'| Overview:                                                                                                      |
	'|   Set internal flag used to determine if the form is populated.                                                |
	'|                                                                                                                |
	'|   The property procedures for this property will ensure that the appropriate events do not occur whilst        |
	'|   this internal flag is not set to True.                                                                       |
	'*----------------------------------------------------------------------------------------------------------------*
	Public Property Populated() As Boolean
		Get
			'Set return value
            Populated = mblnPopulated
		End Get
		Set(ByVal Value As Boolean)
			'Set return value
            mblnPopulated = Value
		End Set
	End Property

	'*----------------------------------------------------------------------------------------------------------------*
	'| Procedure Name:           Dirty (Property Let)                                                                 |
	'|-----------------------------------------------------------------------------------------------------------------
	'| Overview:                                                                                                      |
	'|   Set dirty flag for this form instance.                                                                       |
	'*----------------------------------------------------------------------------------------------------------------*
	Public Property Dirty() As Boolean
		Get
			'Set return value
            Dirty = mblnDirty
		End Get
		Set(ByVal Value As Boolean)
			'Set error handler
			On Error GoTo ErrLabel

			'Check if the form has been populated
            If Populated Then

				'Set dirty flag
                If Value Then
                    ' True selects the Insert mode and False the Update mode; EnableControls then
                    ' receives that mode cast to qgFormStateEnum, which is what toggles cmdUpdate
                    ' when the user edits the date or time.
                    ModificationMode = qgModificationModeEnum.qgModificationModeInsert
                Else
                    ModificationMode = qgModificationModeEnum.qgModificationModeUpdate
                End If
                ' The flag is stored only while Populated is True, so assignments made during
                ' loading leave both the flag and the mode as they were.
                mblnDirty = Value

				'Enable form controls
                Me.EnableControls(CType(ModificationMode, qgFormStateEnum))

			End If

			'Exit on success
			Exit Property

			'Error handler
ErrLabel:
            ' Each handler in this form follows the same pattern: tag the error with the procedure
            ' name and the Erl value, then let DisplayErrorMessage report it instead of raising it
            ' further.
            Err.Source = mstr_MODULE_NAME & "." & "Dirty (Property Let)"
            Err.Description = Err.Description & ", Line: " & Err.Erl
            Call DisplayErrorMessage(Err)
		End Set
	End Property

	'*****************************************************************************************************************
	'* Button event handlers for this form.............................................................................
	'*****************************************************************************************************************
	Private Sub cmdActivate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdActivate.Click
		'Set error handler
        On Error GoTo ErrLabel
        ' Starts the schedule without touching FBITest or TestWebsite, unlike cmdTPVS_Click and
        ' cmdVSIPS_Click.
        ActivateSchedule()

ExitProc:
        Exit Sub
ErrLabel:
        Err.Source = mstr_MODULE_NAME & "." & "cmdActivate_Click"
        Err.Description = Err.Description & ", Line: " & Err.Erl
        Call DisplayErrorMessage(Err)

    End Sub

    '*****************************************************************************************************************
    'Method Name:           cmdCancel_Click
    '-----------------------------------------------------------------------------------------------------------------
    'Overview:              Save changes (if any) and exit
    '*****************************************************************************************************************
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click

		Dim frmMain As frmMain
		Dim FormColl As System.Windows.Forms.FormCollection
        
        'Set error handler
		On Error GoTo ErrLabel
        ' Stop the schedule first so no send starts while the form closes; DeactivateTimer also
        ' disposes any open sending form.
        DeactivateTimer()

		' Restore the company that was current when the form opened.
		gobjGlobalData.CurrentCompany = mobjCurrentCompany

		'GLOB030 - Re-populate treeview
        If gobjGlobalData.CurrentConfiguration.RTIEnabled Then
            ' The main form is looked up by name among open forms, and its tree view is rebuilt
            ' with the restored company name only when RTI is enabled in the configuration.
            FormColl = Application.OpenForms
            frmMain = FormColl("frmMain")
            frmMain.PopulateTreeView(gobjGlobalData.CurrentCompany.CompanyName)
        End If
        ' Only the local references are cleared; the main form stays open.
        frmMain = Nothing
        FormColl = Nothing

        'Exit module
        Me.Close()
ExitProc:
        Exit Sub
ErrLabel:
        Err.Source = mstr_MODULE_NAME & "." & "cmdCancel_Click"
        Err.Description = Err.Description & ", Line: " & Err.Erl
        Call DisplayErrorMessage(Err)

    End Sub

	Private Sub cmdDeactivate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDeactivate.Click

		'Set error handler
		On Error GoTo ErrLabel

		DeactivateTimer()

ExitProc:
		Exit Sub
ErrLabel:
		Err.Source = mstr_MODULE_NAME & "." & "cmdDeactivate_Click"
		Err.Description = Err.Description & ", Line: " & Err.Erl
		Call DisplayErrorMessage(Err)

	End Sub

	Private Sub cmdDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDelete.Click

		'Set error handler
		On Error GoTo ErrLabel

		' DeleteSubmissionRecord removes the selected scheduled items and refreshes the list; the
		' edit fields and cmdActivate then follow whether any scheduled item remains, the same
		' rule EnableControls ends with.
		DeleteSubmissionRecord()

		' An empty list leaves nothing to edit or activate, so these controls are disabled.
		If Me.lvwSubmissions.Items.Count > 0 Then
			mecEditDate.Enabled = True
			mecEditTime.Enabled = True
			cmdActivate.Enabled = True
		Else
			mecEditDate.Enabled = False
			mecEditTime.Enabled = False
			cmdActivate.Enabled = False
		End If

ExitProc:
		Exit Sub
ErrLabel:
		Err.Source = mstr_MODULE_NAME & "." & "cmdDelete_Click"
		Err.Description = Err.Description & ", Line: " & Err.Erl
		Call DisplayErrorMessage(Err)

    End Sub

	Private Sub cmdInverseSelection_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdInverseSelection.Click

		Dim vintCount As Integer

		'Set error handler
		On Error GoTo ErrLabel
        ' Save is switched off first and switched back on only when at least one file turns from
        ' unselected to selected; unlike EnableControls and cmdSelectAll_Click, the scheduled time
        ' is not checked here.
        Me.cmdSave.Enabled = False
		For vintCount = 0 To Me.filSelection.Items.Count - 1
            ' Each item's selection is flipped: selected becomes unselected and the reverse.
            If Not Me.filSelection.GetSelected(vintCount) Then
                Me.filSelection.SetSelected(vintCount, True)
                Me.cmdSave.Enabled = True
            Else
                Me.filSelection.SetSelected(vintCount, False)
            End If
		Next

ExitProc:
		Exit Sub
ErrLabel:
		Err.Source = mstr_MODULE_NAME & "." & "cmdInverseSelection_Click"
		Err.Description = Err.Description & ", Line: " & Err.Erl
		Call DisplayErrorMessage(Err)

    End Sub

	Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click

		'Set error handler
		On Error GoTo ErrLabel

		' SaveSubmission validates the inputs and schedules each selected file; afterwards the
		' edit controls follow whether the scheduled list has items.
		SaveSubmission()

		If Me.lvwSubmissions.Items.Count > 0 Then
			mecEditDate.Enabled = True
			mecEditTime.Enabled = True
			cmdActivate.Enabled = True
		Else
			mecEditDate.Enabled = False
			mecEditTime.Enabled = False
			cmdActivate.Enabled = False
		End If

ExitProc:
		Exit Sub
ErrLabel:
		Err.Source = mstr_MODULE_NAME & "." & "cmdSave_Click"
		Err.Description = Err.Description & ", Line: " & Err.Erl
		Call DisplayErrorMessage(Err)

    End Sub

	Private Sub cmdSelectAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSelectAll.Click

		Dim vintCount As Integer

		'Set error handler
		On Error GoTo ErrLabel

		' Every file in the list is selected before the save rule is applied.
		For vintCount = 0 To Me.filSelection.Items.Count - 1
            Me.filSelection.SetSelected(vintCount, True)
		Next

        ' Same rule as EnableControls: save needs a selected file and a five-character time, e.g.
        ' "14:30" enables it while "14:3" leaves it disabled and shows the activation message.
        If filSelection.SelectedItems.Count > 0 And mecScheduledTime.Text.Length = 5 Then
            cmdSave.Enabled = True
            lblActivateMsg.Visible = False
        Else
            cmdSave.Enabled = False
            lblActivateMsg.Visible = True
        End If

ExitProc:
		Exit Sub
ErrLabel:
		Err.Source = mstr_MODULE_NAME & "." & "cmdSelectAll_Click"
		Err.Description = Err.Description & ", Line: " & Err.Erl
		Call DisplayErrorMessage(Err)

    End Sub
    '*****************************************************************************************************************
    'Method Name:           cmdTPVS_Click
    '-----------------------------------------------------------------------------------------------------------------
    'Overview:              Activate the schedule against the TPVS test service
    '*****************************************************************************************************************

    Private Sub cmdTPVS_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdTPVS.Click

		'Set error handler
		On Error GoTo ErrLabel
        ' Sets the shared test flag and a fixed test URL before starting the schedule; nothing in
        ' this form clears them again, so they stay set for later activations.
        gobjGlobalData.FBITest = True
        gobjGlobalData.TestWebsite = "https://www.tpvs.hmrc.gov.uk/EOY/post.slt"
        ActivateSchedule()

ExitProc:
		Exit Sub
ErrLabel:
		Err.Source = mstr_MODULE_NAME & "." & "cmdTPVS_Click"
		Err.Description = Err.Description & ", Line: " & Err.Erl
		Call DisplayErrorMessage(Err)

	End Sub
    '*****************************************************************************************************************
    'Method Name:           cmdUpdate_Click
    '-----------------------------------------------------------------------------------------------------------------
    'Overview:              Update the scheduled date and time of the selected submission
    '*****************************************************************************************************************
    Private Sub cmdUpdate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUpdate.Click
        'Set error handler
		On Error GoTo ErrLabel
		' UpdateSubmission rewrites the date and time of the focused scheduled item from the two
		' edit fields.
		UpdateSubmission()

ExitProc:
        Exit Sub
ErrLabel:
		Err.Source = mstr_MODULE_NAME & "." & "cmdUpdate_Click"
        Err.Description = Err.Description & ", Line: " & Err.Erl
        Call DisplayErrorMessage(Err)

    End Sub
    '*****************************************************************************************************************
    'Method Name:           cmdVSIPS_Click
    '-----------------------------------------------------------------------------------------------------------------
    'Overview:              Activate the schedule against the VSIPS test service
    '*****************************************************************************************************************

    Private Sub cmdVSIPS_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdVSIPS.Click

		'Set error handler
		On Error GoTo ErrLabel
        ' Same as cmdTPVS_Click but with a different fixed test URL.
        gobjGlobalData.FBITest = True
        gobjGlobalData.TestWebsite = "https://test-transaction-engine.tax.service.gov.uk/submission"
		ActivateSchedule()

ExitProc:
		Exit Sub
ErrLabel:
		Err.Source = mstr_MODULE_NAME & "." & "cmdVSIPS_Click"
		Err.Description = Err.Description & ", Line: " & Err.Erl
		Call DisplayErrorMessage(Err)

    End Sub
    '*****************************************************************************************************************
    '* File list event handlers for this form..........................................................................
    '*****************************************************************************************************************

    Private Sub filSelection_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles filSelection.SelectedIndexChanged

        Dim strFilename As String

        'Set error handler
        On Error GoTo ErrLabel

        ' The company id is read only when something is selected; the file at SelectedIndex
        ' supplies it, and names without a numeric id store -1.
        If filSelection.SelectedItems.Count > 0 Then
            strFilename = filSelection.Items(filSelection.SelectedIndex)
            mlngPKCompany = ReturnPKCompanyFromXML(strFilename)
        End If

        ' Refreshes save, delete-selection and the other control states for the new selection.
        EnableControls(ModificationMode)

        'Exit module
ExitProc:
        Exit Sub
ErrLabel:
        Err.Source = mstr_MODULE_NAME & "." & "Form_Load"
        Err.Description = Err.Description & ", Line: " & Err.Erl
        Call DisplayErrorMessage(Err)

    End Sub
    '*****************************************************************************************************************
    '*****************************************************************************************************************
    Private Sub filSelection_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles filSelection.DoubleClick

            Dim strInputFile As String

            On Error GoTo ErrLabel

            ' Opens the selected file from the XML folder through Process.Start, so the program
            ' the shell associates with the file type shows it.
            strInputFile = filSelection.Items(filSelection.SelectedIndex)
            Call Process.Start(My.Application.Info.DirectoryPath & "\XML\" & strInputFile)

ExitProc:
        Exit Sub
ErrLabel:
        Err.Source = mstr_MODULE_NAME & "." & "filSelection_DblClick"
        Err.Description = Err.Description & ", Line: " & Err.Erl
            Call DisplayErrorMessage(Err)

        End Sub

    '*****************************************************************************************************************
    'Method Name:           Initialise
    '-----------------------------------------------------------------------------------------------------------------
    'Overview:              initialisation code to set form state and default control configuration
    '*****************************************************************************************************************
    Private Function Initialise() As Boolean

        'Set error handler
        On Error GoTo ErrLabel
        ' Loading is in progress, so TextChanged events raised while fields are filled must not
        ' mark the form dirty.
        Me.Populated = False

        'Set icon for this form
        DisplayFormIcon(Me)

        ' SetDefaults fills the file list and the date fields before EnableControls reads them.
        SetDefaults()

        EnableControls(ModificationMode)

        cmdDeactivate.Enabled = False

        ' Columns must exist before rows are added, and the list must be filled before
        ' PopulateCurrentSubmission copies the focused item into the edit fields.
        SetUplvwSubmissions()
        PopulatelvwSubmissions()

        PopulateCurrentSubmission()

        ' Forced off after the calls above, which may have enabled them; the user must change the
        ' file selection or time before saving, and cmdActivate stays off even when items are
        ' already scheduled.
        cmdSave.Enabled = False
        cmdActivate.Enabled = False

		' Kept so cmdCancel_Click can put this company back into the global data.
		mobjCurrentCompany = gobjGlobalData.CurrentCompany

        ' From here on, user edits of the edit date or time go through the Dirty setter.
        Me.Populated = True

        'Exit module
ExitProc:
        Exit Function
ErrLabel:
        Err.Source = mstr_MODULE_NAME & "." & "Initialise"
        Err.Description = Err.Description & ", Line: " & Err.Erl
        Call DisplayErrorMessage(Err)

    End Function

    '*****************************************************************************************************************
    'Method Name:           SetDefaults
    '-----------------------------------------------------------------------------------------------------------------
    'Overview:              Sets the defaults for the user controls.
    '*****************************************************************************************************************
    Function SetDefaults() As Object

        Dim dtDate, dtTime As Date
        Dim blnErrorRaised As Boolean

        'Set error handler
        On Error GoTo ErrLabel

        ' Today's date and time are read once so every field below shows the same moment.
        dtDate = VB.Today
        dtTime = VB.TimeOfDay
        blnErrorRaised = False

        ' The list shows only files matching these semicolon-separated patterns, so files renamed
        ' with the "Scheduled ", "Pending " or "Sent " prefixes do not appear; a scheduled file
        ' returns only when it is renamed back.
        filSelection.Path = My.Application.Info.DirectoryPath & "\XML\"
        filSelection.Pattern = "EOY*.xml;P45*.xml;P46*.xml;WNU*.xml;CIS*.xml;P14*.xml;P35*.xml;RTI*.xml"
        ' The first file is preselected when the folder has any match.
        If filSelection.Items.Count > 0 Then
            filSelection.SelectedIndex = 0
        End If
        ' The scheduled date defaults to today; the scheduled time is not set here, so save stays
        ' disabled until a five-character time is entered.
        mecCurrentDate.Text = FormatString(dtDate, "dd/mm/yyyy")
        mecCurrentTime.Text = FormatString(dtTime, "hh:mm")
        mecScheduledDate.Text = FormatString(dtDate, "dd/mm/yyyy")

        lblInfo.Text = "Submisson Schedule Active"
        prgSubmission.Visible = False

        ' Only the initial checkbox state comes from the configuration; ActivateSchedule,
        ' tmrSchedule_Tick and RunSubmission read the checkbox itself, so the user can change it
        ' before activating.
        If gobjGlobalData.CurrentConfiguration.FBINoDelay Then
            chkNoDelay.Checked = True
        Else
            chkNoDelay.Checked = False
        End If

        'Exit function on success
        SetDefaults = blnErrorRaised
ExitProc:
        Exit Function
ErrLabel:
        Err.Source = mstr_MODULE_NAME & "." & "SetDefaults"
        Err.Description = Err.Description & ", Line: " & Err.Erl
        Call DisplayErrorMessage(Err)

    End Function
    '*****************************************************************************************************************
    '*****************************************************************************************************************
    Private Sub frmSubmission_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' F1 opens help for this form.
        If e.KeyCode = Keys.F1 Then ShowHelp(Me)
    End Sub
    '*****************************************************************************************************************
    '*****************************************************************************************************************
    Private Sub frmSubmission_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        'Set error handler
        On Error GoTo ErrLabel

        'Perform form initialisation
        Call Initialise()

ExitProc:
        Exit Sub
ErrLabel:
        Err.Source = mstr_MODULE_NAME & "." & "Form_Load"
        Err.Description = Err.Description & ", Line: " & Err.Erl
        Call DisplayErrorMessage(Err)

    End Sub
    '*****************************************************************************************************************
    Private Sub lvwSubmissions_ColumnClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ColumnClickEventArgs) Handles lvwSubmissions.ColumnClick

        Dim vobjColumnHeader As System.Windows.Forms.ColumnHeader
        vobjColumnHeader = Me.lvwSubmissions.Columns.Item(eventArgs.Column)

        ' Shows the clicked column's width, converted by TwipsPerPixelXNET, in a message box.
        Call MsgBox(TwipsPerPixelXNET(vobjColumnHeader.Width))
    End Sub
    '*****************************************************************************************************************
    '*****************************************************************************************************************
    Private Sub lvwSubmissions_ItemClick(ByVal item As System.Windows.Forms.ListViewItem)
        ' Copies the focused list item's date and time into the edit fields.
        Call PopulateCurrentSubmission()
    End Sub

    Private Sub lvwSubmissions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwSubmissions.Click
        ' The click is routed through FocusedItem, the same item PopulateCurrentSubmission and
        ' UpdateSubmission read.
        lvwSubmissions_ItemClick(Me.lvwSubmissions.FocusedItem)
    End Sub
    '*****************************************************************************************************************
    '*****************************************************************************************************************
    Private Sub mecEditDate_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecEditDate.TextChanged
            ' Has an effect only after Populated is True, and then enables cmdUpdate through
            ' EnableControls.
            Dirty = True
        End Sub

    '*****************************************************************************************************************
    '*****************************************************************************************************************
    Private Sub mecEditDate_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles mecEditDate.Validating

            ' Setting Cancel keeps focus in the field until ValidateControl accepts the date.
            Dim Cancel As Boolean = eventArgs.Cancel
            If Not ValidateControl("mecEditDate") Then
                Cancel = True
            End If
            eventArgs.Cancel = Cancel

        End Sub
    Private Sub mecEditTime_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecEditTime.TextChanged
        Dirty = True
    End Sub

    '*****************************************************************************************************************
    '*****************************************************************************************************************
    Private Sub mecEditTime_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles mecEditTime.Validating

        Dim Cancel As Boolean = eventArgs.Cancel
        ' Same pattern for the edit time field.
        If Not ValidateControl("mecEditTime") Then
            Cancel = True
        End If
        eventArgs.Cancel = Cancel

    End Sub
    '*****************************************************************************************************************
    '* Masked Edit Box event handlers for this form....................................................................
    '*****************************************************************************************************************

    Private Sub mecScheduledDate_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecScheduledDate.Enter

        ' Puts the cursor at the start of the masked date text when the field is entered.
        SelectMaskedEditText(Me.mecScheduledDate, 0)

    End Sub

    '*****************************************************************************************************************
    '*****************************************************************************************************************
    Private Sub mecScheduledDate_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles mecScheduledDate.Validating

        Dim Cancel As Boolean = eventArgs.Cancel
        If Not ValidateControl("mecScheduledDate") Then
            Cancel = True
        End If
        eventArgs.Cancel = Cancel

    End Sub
    '*****************************************************************************************************************
    '*****************************************************************************************************************
    Private Sub mecScheduledTime_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles mecScheduledTime.KeyUp

        Dim KeyState As Short = e.KeyCode
        ' Shift is derived from the modifier bits of KeyData, which hold the upper 16 bits of the
        ' key value.
        Dim Shift As Short = e.KeyData \ &H10000
        Dim dtTime As Date

        dtTime = VB.TimeOfDay

        ' F2 fills in the time one minute from now, e.g. at 14:29:40 it writes "14:30", which
        ' passes the future-time checks in ValidateControl and SaveSubmission.
        If KeyState = CShort(System.Windows.Forms.Keys.F2) Then
            Me.mecScheduledTime.Text = FormatString(dtTime.AddMinutes(1), "hh:mm")
        End If

    End Sub
    '*****************************************************************************************************************
    '*****************************************************************************************************************
    Private Sub mecScheduledTime_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecScheduledTime.TextChanged

        ' Reselects the masked text each time the time changes.
        SelectMaskedEditText(Me.mecScheduledTime, 0)

    End Sub
    '*****************************************************************************************************************
    '*****************************************************************************************************************
    Private Sub mecScheduledTime_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles mecScheduledTime.Validating

        Dim Cancel As Boolean = eventArgs.Cancel
        ' EnableControls runs whether or not validation passed, so the save button always reflects
        ' the current time text.
        If Not ValidateControl("mecScheduledTime") Then
            Cancel = True
        End If
        EnableControls(ModificationMode)
        eventArgs.Cancel = Cancel

    End Sub
    '*****************************************************************************************************************
    '* Timer event handlers for this form..............................................................................
    '*****************************************************************************************************************

    Private Sub tmrSchedule_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tmrSchedule.Tick
        Dim objSubmissions As clsSubmissions
        Dim objSubmission As clsSubmission
        Dim strSub As String = ""
        Dim intSub As Integer
        Dim dtDate As Date

        'Set error handler
        On Error GoTo ErrLabel

        ' Every Submission record is loaded afresh on each tick, so records added or removed since
        ' the last tick are included.
        dtDate = VB.Today
        objSubmissions = New clsSubmissions
        '****************************************************************************************************************
        '* Select all Submission records
        '*
        '* NOTE: We execute a generic "Select all" call and extract all required records from the returned collection
        '****************************************************************************************************************

        If gobjVELRERIX.TorteTecSelectEntities("Submission", clsQTACBL.TorteTecFieldSelectionEnum.qgAll, objSubmissions) = True Then
            For Each objSubmission In objSubmissions.CollectionObj
                ' A record whose scheduled file is missing from the XML folder is deleted and the
                ' lists refreshed; this keeps the database in step with the folder, e.g. after a
                ' file is removed by hand.
                If Not File.Exists(My.Application.Info.DirectoryPath & "\XML\" & objSubmission.EOYFileName) Then
                    DeleteSubmission(objSubmission.PKSubmission)
                    filSelection.Refresh()
                    PopulatelvwSubmissions()
                    PopulateCurrentSubmission()

                Else

                    'BUG087
                    If objSubmission.EOYFileName.Substring(0, 13) = "Scheduled RTI" And gobjGlobalData.SendNextSubmission Then
                        ' For an RTI file whose send is allowed, the unique id is taken from the
                        ' braces after the first sixteen characters: "Scheduled RTIFPS {AB12}
                        ' 7.xml" gives " {AB12} 7.xml", the closing brace sits at index 5, and
                        ' Substring(0, 6) trimmed stores "{AB12}" in gobjGlobalData.UniqueID.
                        strSub = objSubmission.EOYFileName.Substring(16)
                        intSub = strSub.IndexOf("}")
                        ' A name without a closing brace leaves UniqueID as it was.
                        If Not intSub < 0 Then
                            strSub = strSub.Substring(0, intSub + 1)
                            gobjGlobalData.UniqueID = strSub.Trim
                        End If
                    End If

                    ' In no-delay mode every due record is sent within this one tick, with the
                    ' timer switched off during each send so the modal send dialog cannot start a
                    ' nested tick.
                    If chkNoDelay.Checked Then
                        ' The right-hand side is a string of today's date plus unpadded hour and
                        ' minute, e.g. "... 14:5" at 14:05, which VB converts to a date for the
                        ' comparison, so anything scheduled at or before the current minute is
                        ' due.
                        If objSubmission.FBIScheduleDateTime <= dtDate & " " & VB.DateAndTime.Hour(VB.DateAndTime.Now) & ":" & VB.DateAndTime.Minute(VB.DateAndTime.Now) Then
                            tmrSchedule.Enabled = False
                            ' RunSubmission's result is not checked; the record is deleted after
                            ' the attempt either way.
                            RunSubmission(objSubmission.EOYFileName)
                            DeleteSubmission(objSubmission.PKSubmission)
                            tmrSchedule.Enabled = True
                        End If

                    Else
                        ' With a delay, at most one due record is sent per tick, and only while
                        ' SendNextSubmission is True; within this form only ActivateSchedule sets
                        ' it back to True.
                        If objSubmission.FBIScheduleDateTime <= dtDate & " " & VB.DateAndTime.Hour(VB.DateAndTime.Now) & ":" & VB.DateAndTime.Minute(VB.DateAndTime.Now) And gobjGlobalData.SendNextSubmission Then
                            ' Cleared before the send because the modal dialog keeps processing
                            ' messages, so further ticks can arrive while it is open and must not
                            ' start a second send.
                            gobjGlobalData.SendNextSubmission = False
                            RunSubmission(objSubmission.EOYFileName)
                            DeleteSubmission(objSubmission.PKSubmission)
                            ' Ends the tick after one send; the next due record waits for a later
                            ' tick.
                            Exit For
                        End If
                    End If
                End If
            Next objSubmission
        End If

        ' Once the scheduled list is empty the timer stops and the activate and deactivate buttons
        ' swap back.
        If lvwSubmissions.Items.Count = 0 Then
            DeactivateTimer()
        End If

        objSubmissions = Nothing

ExitProc:
        Exit Sub
ErrLabel:
        Err.Source = mstr_MODULE_NAME & "." & "tmrSchedule_Timer"
        Err.Description = Err.Description & ", Line: " & Err.Erl
        Call DisplayErrorMessage(Err)

    End Sub
    Private Sub tmrTime_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tmrTime.Tick

        Dim dtDate As Date
        Dim dtTime As Date

        'Set error handler
        On Error GoTo ErrLabel

        dtDate = VB.Today
        dtTime = VB.TimeOfDay
        ' The current date and time fields are refreshed on every tick.
        mecCurrentDate.Text = FormatString(dtDate, "dd/mm/yyyy")
        mecCurrentTime.Text = FormatString(dtTime, "hh:mm")

        ' The bar shows the seconds within the current minute; ActivateSchedule sets its Maximum
        ' to 60, so at 45 seconds it is three quarters full.
        prgSubmission.Value = CInt(CSng(FormatString(dtTime, "ss")))

ExitProc:
        Exit Sub
ErrLabel:
        Err.Source = mstr_MODULE_NAME & "." & "tmrTime_Timer"
        Err.Description = Err.Description & ", Line: " & Err.Erl
        Call DisplayErrorMessage(Err)

    End Sub

    '*****************************************************************************************************************
    'Method Name:           EnableControls (Private Method)                                                         *
    '-----------------------------------------------------------------------------------------------------------------
    'Overview:              Enable or disable form controls dependent on record state.                              *
    '*------------------------------------------------------------------------------------------------*
    'Return Value           | Data Type     | Parameters
    '-----------------------+---------------+--------------------------------------------------------*
    '                       |               | (Required) State - Enumerated type qgFormStateEnum:     *
    '                       |               |   qgFormStateDefault, qgFormStateModification           *
    '*------------------------------------------------------------------------------------------------*
    Private Sub EnableControls(ByVal vlngState As qgFormStateEnum)

        '***********************************************************************************************************
        '* Set error handler
        '***********************************************************************************************************
        On Error GoTo ErrLabel

        '***********************************************************************************************************
        'Set control states for this form
        '***********************************************************************************************************

        'Command buttons
        Select Case vlngState
            ' Only cmdUpdate depends on the state passed in; everything below depends on the
            ' current contents of the controls.
            Case qgFormStateEnum.qgFormStateDefault
                Me.cmdUpdate.Enabled = False
            Case qgFormStateEnum.qgFormStateModification
                Me.cmdUpdate.Enabled = True
        End Select


        ' The current date and time fields are coloured as display-only controls.
        ShowControlColourControl(Me.mecCurrentDate, qgControlTypeEnum.qgControlTypedisplay)

        ShowControlColourControl(Me.mecCurrentTime, qgControlTypeEnum.qgControlTypedisplay)

        ' Saving needs at least one selected file and a five-character time such as "09:30";
        ' otherwise the activation message is shown instead.
        If Me.filSelection.SelectedItems.Count > 0 And Me.mecScheduledTime.Text.Length = 5 Then
            Me.lblActivateMsg.Visible = False
            Me.cmdSave.Enabled = True
        Else
            Me.lblActivateMsg.Visible = True
            Me.cmdSave.Enabled = False
        End If

		' Deleting a scheduled item needs a selection in the scheduled list.
		If Me.lvwSubmissions.SelectedItems.Count > 0 Then
			cmdDelete.Enabled = True
		Else
			cmdDelete.Enabled = False
		End If

        ' Deleting files from disk needs a selection in the file list.
        If Me.filSelection.SelectedItems.Count > 0 Then
            cmdDeleteSelection.Enabled = True
        Else
            cmdDeleteSelection.Enabled = False
        End If

        ' The two test-service buttons are shown only when a fixed developer directory exists on
        ' the machine.
        If Directory.Exists("C:\TALMEVIK Developer") Then
            cmdTPVS.Visible = True
            cmdVSIPS.Visible = True
        Else
            cmdTPVS.Visible = False
            cmdVSIPS.Visible = False
        End If

        ' Editing and activation are possible only while at least one submission is scheduled.
        If Me.lvwSubmissions.Items.Count > 0 Then
            Me.mecEditDate.Enabled = True
            Me.mecEditTime.Enabled = True
            Me.cmdActivate.Enabled = True
        Else
            Me.mecEditDate.Enabled = False
            Me.mecEditTime.Enabled = False
            Me.cmdActivate.Enabled = False
        End If

        ' The label is hidden on every call, including the "schedule active" label that
        ' ActivateSchedule shows, so any later call while the schedule runs hides it.
        lblInfo.Visible = False

ExitProc:
        Exit Sub
ErrLabel:
        Err.Source = mstr_MODULE_NAME & "." & "EnableControls"
        Err.Description = Err.Description & ", Line: " & Err.Erl
        Call DisplayErrorMessage(Err)

    End Sub

    ''' <summary>
    ''' Returns True when the named field passes its checks; blnErrorRaised starts True and is set
    ''' False by each failed check, and names not listed below pass unchecked. A runtime error skips
    ''' ExitProc, so the function then returns False and the Validating handler cancels.
    ''' </summary>
    Private Overloads Function ValidateControl(Optional ByVal vstrControlName As String = "") As Boolean
        'Declare variables
        Dim dtToday As Date
        Dim blnErrorRaised As Boolean
        Dim Control As Control
        Dim Value As String

        'Set error handler
        On Error GoTo ErrLabel

        dtToday = VB.Today
        blnErrorRaised = True

        ' ActiveControl is used only when no name is passed; every caller in this form passes one.
        Control = Me.ActiveControl

        If vstrControlName <> "" Then
            Value = vstrControlName
        Else
            Value = Control.Name
        End If

        'BUG077
        Select Case Value
            Case "mecScheduledDate"
                ' The check is skipped when the field holds only the empty mask.
                If Me.mecScheduledDate.Text <> DateEmpty() Then
                    Value = Me.mecScheduledDate.Text
                    ' Rebuilds day, month and year with the system separator, e.g. "05/03/2024"
                    ' becomes "05-03-2024" when DateSeparator returns "-", so IsDate parses it
                    ' under the current culture.
                    Value = LeftString(Value, 2) & DateSeparator() & VB.Mid(Value, 4, 2) & DateSeparator() & RightString(Value, 4)

                    'Check if the date is valid
                    If Not IsDate(Value) Then
                        Call DisplayValidationMessage("Invalid Date")
                        SelectMaskedEditText(Me.mecScheduledDate, 0)
                        blnErrorRaised = False
                    ElseIf CDate2Julian(CDate(FormatString(Value, "dd/MM/yyyy"))) > CDate2Julian(CDate(FormatString(VB.DateAdd(Microsoft.VisualBasic.DateInterval.Day, 3, dtToday), "dd/MM/yyyy"))) Then
                        Call DisplayValidationMessage("Date can not be more than 2 days in the future.")
                        SelectMaskedEditText(Me.mecScheduledDate, 0)
                        blnErrorRaised = False
                    ElseIf CDate2Julian(CDate(FormatString(Value, "dd/MM/yyyy"))) < CDate2Julian(CDate(FormatString(dtToday, "dd/MM/yyyy"))) Then
                        Call DisplayValidationMessage("Date  can not be in the past.")
                        SelectMaskedEditText(Me.mecScheduledDate, 0)
                        blnErrorRaised = False
                    End If
                End If

            Case "mecEditDate"

                If Me.mecEditDate.Text <> DateEmpty() Then
                    Value = Me.mecEditDate.Text
                    ' The edit date is rebuilt year first, e.g. "05/03/2024" becomes "2024/03/05"
                    ' with a "/" separator, before the same range checks as the scheduled date.
                    Value = RightString(Value, 4) & DateSeparator() & VB.Mid(Value, 4, 2) & DateSeparator() & LeftString(Value, 2)

                    'Check if the date is valid
                    If Not IsDate(Value) Then
                        Call DisplayValidationMessage("Invalid Date")
                        SelectMaskedEditText(Me.mecEditDate, 0)
                        blnErrorRaised = False
                    ElseIf CDate2Julian(CDate(FormatString(Value, "dd/MM/yyyy"))) > CDate2Julian(CDate(FormatString(VB.DateAdd(Microsoft.VisualBasic.DateInterval.Day, 3, dtToday), "dd/MM/yyyy"))) Then
                        Call DisplayValidationMessage("Date can not be more than 2 days in the future.")
                        SelectMaskedEditText(Me.mecEditDate, 0)
                        blnErrorRaised = False
                    ElseIf CDate2Julian(CDate(FormatString(Value, "dd/MM/yyyy"))) < CDate2Julian(CDate(FormatString(dtToday, "dd/MM/yyyy"))) Then
                        Call DisplayValidationMessage("Date  can not be in the past.")
                        SelectMaskedEditText(Me.mecEditDate, 0)
                        blnErrorRaised = False
                    End If
                End If

            Case "mecScheduledTime"
                ' A blank or one-character entry skips the checks entirely.
                If Me.mecScheduledTime.Text <> DateEmpty() And Len(Trim(Me.mecScheduledTime.Text)) > 1 Then
                    If Me.mecScheduledTime.Text.Length = 4 Then
                        ' A four-character entry gets a trailing zero, e.g. "14:3" becomes
                        ' "14:30".
                        Me.mecScheduledTime.Text = Me.mecScheduledTime.Text & "0"
                    End If
                    ' Anything still shorter than five characters is rejected before the hour and
                    ' minute are parsed.
                    If Me.mecScheduledTime.Text.Length < 5 Then
                        Call DisplayValidationMessage("Invalid Time")
                        SelectMaskedEditText(Me.mecScheduledTime, 0)
                        blnErrorRaised = False
                    ElseIf (CDbl(Me.mecScheduledTime.Text.Substring(0, 2)) > 23) Then
                        Call DisplayValidationMessage("Invalid Time")
                        SelectMaskedEditText(Me.mecScheduledTime, 0)
                        blnErrorRaised = False
                    ElseIf (CDbl(Me.mecScheduledTime.Text.Substring(Me.mecScheduledTime.Text.Length - 2, 2)) > 59) Then
                        Call DisplayValidationMessage("Invalid Time")
                        SelectMaskedEditText(Me.mecScheduledTime, 0)
                        blnErrorRaised = False
                    ElseIf CDate2Julian(CDate(FormatString(Me.mecScheduledDate.Text, "dd/MM/yyyy"))) = CDate2Julian(CDate(FormatString(VB.Now, "dd/MM/yyyy"))) Then
                        ' Times are compared as formatted strings, which orders correctly only
                        ' while both sides are fixed-width, e.g. "09:15" < "10:00".
                        If FormatString(Me.mecScheduledTime.Text, "hh:mm") < FormatString(VB.DateAndTime.Now, "hh:mm") Then
                            Call DisplayValidationMessage("Time must be in the future")
                            SelectMaskedEditText(Me.mecScheduledTime, 0)
                            blnErrorRaised = False
                        End If
                    End If
                End If
            Case "mecEditTime"
                If Me.mecEditTime.Text <> DateEmpty() Then
                    ' The edit time gets no trailing-zero fix, so its checks run on the text
                    ' exactly as typed.
                    If (CDbl(Me.mecEditTime.Text.Substring(0, 2)) > 23) Then
                        Call DisplayValidationMessage("Invalid Time")
                        SelectMaskedEditText(Me.mecEditTime, 0)
                        blnErrorRaised = False
                    ElseIf (CDbl(Me.mecEditTime.Text.Substring(Me.mecEditTime.Text.Length - 2, 2)) > 59) Then
                        Call DisplayValidationMessage("Invalid Time")
                        SelectMaskedEditText(Me.mecEditTime, 0)
                        blnErrorRaised = False
                    ElseIf CDate2Julian(CDate(FormatString(Me.mecEditDate.Text, "dd/MM/yyyy"))) = CDate2Julian(CDate(FormatString(VB.Now, "dd/MM/yyyy"))) Then
                        If FormatString(Me.mecEditTime.Text, "hh:mm") < FormatString(VB.DateAndTime.Now, "hh:mm") Then
                            Call DisplayValidationMessage("Time must be in the future")
                            SelectMaskedEditText(Me.mecEditTime, 0)
                            blnErrorRaised = False
                        End If
                    End If
                End If
        End Select

ExitProc:
        Control = Nothing
        ValidateControl = blnErrorRaised
        Exit Function
ErrLabel:
        Err.Source = mstr_MODULE_NAME & "." & "ValidateControl"
        Err.Description = Err.Description & ", Line: " & Err.Erl
        Call DisplayErrorMessage(Err)

    End Function
    ''' <summary>
    ''' Schedules every selected file after checking, in order, that a file is selected, the date is
    ''' valid, the time has five characters, the date and time lie in the future and the hour and
    ''' minute are in range. The result reflects the last selected file processed: a duplicate or
    ''' bad company id sets False and a later successful insert sets True again.
    ''' </summary>
    Private Function SaveSubmission() As Boolean
        Dim blnErrorRaised As Boolean
        Dim vintLoop As Integer
        Dim objSubmission As New clsSubmission
        Dim strFile As String
        Dim strNewFile As String
        Dim vlngPK As Long


        '*****************************************************************************************************************
        'Set error handler
        '*****************************************************************************************************************
        On Error GoTo ErrLabel

        blnErrorRaised = True

        If Me.filSelection.SelectedIndex <> -1 Then
            If IsDate(Me.mecScheduledDate.Text) Then
                    If Len(Me.mecScheduledTime.Text) = 5 Then
                        'BUG164 - Check if the date is in the future.
                        If CDate(FormatString(Me.mecScheduledDate.Text & " " & Me.mecScheduledTime.Text, mstr_DATE_TIME_FORMAT)) > CDate(FormatString(Now, mstr_DATE_TIME_FORMAT)) Then
                            ' The two-character hour and minute strings are compared with numbers,
                            ' so VB converts them, e.g. "23" and "59" pass while "24" fails.
                            If LeftString(Me.mecScheduledTime.Text, 2) < 24 And RightString(Me.mecScheduledTime.Text, 2) < 60 Then
                                ' One object is reused for every file; each pass overwrites all
                                ' three fields before the insert.
                                objSubmission = New clsSubmission
                                For vintLoop = 0 To Me.filSelection.Items.Count - 1
                                    If Me.filSelection.GetSelected(vintLoop) Then
                                        strFile = Me.filSelection.Items(vintLoop)
                                        ' List items hold file names without the "Scheduled "
                                        ' prefix, so a file already scheduled under the same name
                                        ' is caught here.
                                        If FileExistsInList(strFile) Then
                                            Call modGeneric.DisplayValidationMessage("File is already scheduled to be sent.")
                                            blnErrorRaised = False

                                        ElseIf ReturnPKCompanyFromXML(strFile) = -1 Then
                                            ' The company id is -1 when the file name has
                                            ' no numeric company id.
                                            Call modGeneric.DisplayValidationMessage("Company Id in XMl filename is not valid.")
                                            blnErrorRaised = False
                                        Else
                                            With objSubmission
                                                ' FKCompany is read from strFile, so every file
                                                ' saved in this pass gets its own company id.
                                                .FKCompany = ReturnPKCompanyFromXML(strFile)
                                                .EOYFileName = "Scheduled " & strFile
                                                .FBIScheduleDateTime = CDate(FormatString(Me.mecScheduledDate.Text & " " & Me.mecScheduledTime.Text, mstr_DATE_TIME_FORMAT))
                                            End With

                                            ' Reset before each insert; TorteTecInsertEntity
                                            ' receives it ByRef.
                                            vlngPK = -1
                                            If gobjVELRERIX.TorteTecInsertEntity("Submission", objSubmission, vlngPK) Then
                                                'Rename the file.
                                                strNewFile = "Scheduled " & strFile
                                                ' The rename happens only after the record is
                                                ' stored, by copying with overwrite and deleting the
                                                ' original; if the file is missing the record
                                                ' remains, and the next tmrSchedule_Tick deletes it
                                                ' because its "Scheduled " file does not exist.
                                                If File.Exists(My.Application.Info.DirectoryPath & "/XML/" & strFile) Then
                                                    File.Copy(My.Application.Info.DirectoryPath & "/XML/" & strFile, My.Application.Info.DirectoryPath & "/XML/" & strNewFile, True)
                                                    File.Delete(My.Application.Info.DirectoryPath & "/XML/" & strFile)
                                                End If
                                                ' A success after an earlier failure turns the
                                                ' result back to True.
                                                blnErrorRaised = True
                                            End If
                                        End If
                                    End If

                                Next

                                ' Renamed files leave filSelection on refresh because the list
                                ' pattern does not match the "Scheduled " prefix.
                                PopulatelvwSubmissions()
                                Me.filSelection.Refresh()

                                If Me.lvwSubmissions.Items.Count > 0 Then
                                    ' Focusing the first row gives PopulateCurrentSubmission and
                                    ' UpdateSubmission an item to read.
                                    Me.lvwSubmissions.FocusedItem = Me.lvwSubmissions.Items.Item(0)
                                End If

                            Else
                                Call modGeneric.DisplayValidationMessage("Invalid Date Time")
                                SelectMaskedEditText(Me.mecScheduledTime, 0)
                                blnErrorRaised = False
                            End If
                        Else
                            ' The date and time are valid but not after the current minute.
                            Call modGeneric.DisplayValidationMessage("You must choose a time in the future.")
                            SelectMaskedEditText(Me.mecScheduledTime, 0)
                            blnErrorRaised = False
                        End If
                    Else
                        Call modGeneric.DisplayValidationMessage("Invalid Time")
                    SelectMaskedEditText(Me.mecScheduledTime, 0)
                    blnErrorRaised = False
                    End If
            Else
                Call modGeneric.DisplayValidationMessage("Invalid Date")
                SelectMaskedEditText(Me.mecScheduledDate, 0)
                blnErrorRaised = False
            End If

        Else
            Call modGeneric.DisplayValidationMessage("There is no Xml file selected.")

        End If


ExitProc:
        ' The reused submission object is released on every exit through ExitProc.
        If Not objSubmission Is Nothing Then
            objSubmission = Nothing
        End If

        Return blnErrorRaised
ErrLabel:
        Err.Source = mstr_MODULE_NAME & "." & "SaveSubmission"
        Err.Description = Err.Description & ", Line: " & Err.Erl
        Call DisplayErrorMessage(Err)

    End Function
    ''' <summary>
    ''' Reads the company id from the end of a file name: "RTIFPS Acme 12.xml" loses its extension
    ''' to "RTIFPS Acme 12", the scan from the right stops at the space before "12", and 12 is
    ''' returned. Names with no numeric tail after any space return -1.
    ''' </summary>
    Private Function ReturnPKCompanyFromXML(ByVal vstrFileName As String) As Integer
        On Error GoTo ErrLabel
        Dim intLoop As Integer
        Dim strTemp As String
        Dim intPKCompany As Integer = -1
        ' The last four characters are dropped as the extension, e.g. ".xml".
        strTemp = LeftString(vstrFileName, Len(vstrFileName) - 4)

        ' The scan runs right to left, so the rightmost space whose following text IsNumericNet
        ' accepts decides the id.
        For intLoop = Len(strTemp) To 1 Step -1
            If (Mid(strTemp, intLoop, 1) = " ") Then
                If IsNumericNet(RightString(strTemp, Len(strTemp) - intLoop)) Then
                    intPKCompany = CInt(RightString(strTemp, Len(strTemp) - intLoop))
                    Exit For
                End If
            End If
        Next intLoop

        Return intPKCompany
ErrLabel:
        Err.Source = mstr_MODULE_NAME & "." & "ReturnPKCompanyFromXML"
        Err.Description = Err.Description & ", Line: " & Err.Erl
        Call DisplayErrorMessage(Err)

    End Function
    '*****************************************************************************************************************
    'Method Name:           SetUplvwSubmissions
    '-----------------------------------------------------------------------------------------------------------------
    'Overview:              Sets up the lvwSubmissions listview control
    '*****************************************************************************************************************
    Private Function SetUplvwSubmissions() As Boolean

        Dim objColumnHeader As System.Windows.Forms.ColumnHeader
        Dim objListViewItem As System.Windows.Forms.ListViewItem

        On Error GoTo ErrLabel

        ' Details view with grid lines and no header; the three columns hold file name, date and
        ' time, and PopulateCurrentSubmission reads sub items 1 and 2 by position.
        With Me.lvwSubmissions
            .View = System.Windows.Forms.View.Details
            .GridLines = True
            .HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None

            objColumnHeader = .Columns.Add("")
            'BUG296 - Increase the size of the columns.
            objColumnHeader.Width = TwipsPerPixelXNET(2250)
            objColumnHeader = .Columns.Add("")
            objColumnHeader.Width = TwipsPerPixelXNET(1060)
            objColumnHeader = .Columns.Add("")
            objColumnHeader.Width = TwipsPerPixelXNET(700)
        End With
        objListViewItem = Nothing
        objColumnHeader = Nothing

        Return True

ErrLabel:
        Err.Source = mstr_MODULE_NAME & "." & "SetUplvwSubmissions"
        Err.Description = Err.Description & ", Line: " & Err.Erl
        Call DisplayErrorMessage(Err)

    End Function
    '*****************************************************************************************************************
    'Method Name:           PopulatelvwSubmissions
    '-----------------------------------------------------------------------------------------------------------------
    'Overview:              Populate listview control
    '*****************************************************************************************************************
    Private Function PopulatelvwSubmissions() As Boolean
        Dim objSubmissions As clsSubmissions
        Dim lngCount As Integer
        Dim vobjListViewItem As System.Windows.Forms.ListViewItem
        Dim vobjListViewSubItem As System.Windows.Forms.ListViewItem.ListViewSubItem
        Dim blnErrorRaised As Boolean
        Dim vstrTime1 As String
        Dim vstrTime2 As String
        Dim dtToday As Date
        Dim vcurCursor As System.Windows.Forms.Cursor

        On Error GoTo ErrLabel

        dtToday = VB.Today

        vcurCursor = System.Windows.Forms.Cursors.WaitCursor
        blnErrorRaised = False

        ' Cleared first so repeated calls after saves, deletes and updates do not duplicate rows.
        Call Me.lvwSubmissions.Items.Clear()

        objSubmissions = New clsSubmissions
        '****************************************************************************************************************
        '* Select all Submission records
        '*
        '* NOTE: We execute a generic "Select all" call and extract all required records from the returned collection
        '****************************************************************************************************************
        If gobjVELRERIX.TorteTecSelectEntities("Submission", clsQTACBL.TorteTecFieldSelectionEnum.qgAll, objSubmissions) = True Then
            ' The current cursor is saved and the wait cursor shown only when records were
            ' returned.
            vcurCursor = Cursor.Current
            Cursor.Current = Cursors.WaitCursor

            With Me.lvwSubmissions
                ' The list is hidden while rows are added so it is not redrawn for every row.
                .Visible = False
                .FullRowSelect = True
                For lngCount = 1 To objSubmissions.Count
                    ' The row text is the stored name without its ten-character "Scheduled "
                    ' prefix, which is what FileExistsInList compares against.
                    vobjListViewItem = New System.Windows.Forms.ListViewItem((Trim(objSubmissions.Item(lngCount).EOYFileName.Substring("Scheduled ".Length))))
                    ' The primary key is kept as a string in Tag; DeleteSubmissionRecord and
                    ' UpdateSubmission convert it back with CInt.
                    vobjListViewItem.Tag = CStr(objSubmissions.Item(lngCount).PKSubmission)

                    vobjListViewSubItem = vobjListViewItem.SubItems.Add("")
                    If IsDate(CStr(DatePart(DateInterval.Day, objSubmissions.Item(lngCount).FBIScheduleDateTime) & "/" & Month(objSubmissions.Item(lngCount).FBIScheduleDateTime) & "/" & Year(objSubmissions.Item(lngCount).FBIScheduleDateTime))) Then
                        ' A scheduled date earlier than today is shown as today's date, e.g.
                        ' yesterday's record shows today; the stored value is unchanged and
                        ' tmrSchedule_Tick still treats it as due.
                        If CDate(objSubmissions.Item(lngCount).FBIScheduleDateTime).Date < dtToday Then
                            vobjListViewSubItem.Text = FormatString(CStr(DatePart(DateInterval.Day, dtToday, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)), "00") & "/" & FormatString(CStr(Month(dtToday)), "00") & "/" & Year(dtToday)
                        Else
                            ' Day and month are zero-padded, giving text such as "05/03/2024".
                            vobjListViewSubItem.Text = FormatString(CStr(DatePart(DateInterval.Day, objSubmissions.Item(lngCount).FBIScheduleDateTime, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)), "00") & "/" & FormatString(CStr(Month(objSubmissions.Item(lngCount).FBIScheduleDateTime)), "00") & "/" & Year(objSubmissions.Item(lngCount).FBIScheduleDateTime)
                        End If
                    End If


                    vobjListViewSubItem = vobjListViewItem.SubItems.Add("")
                    vstrTime1 = CStr(Hour(objSubmissions.Item(lngCount).FBIScheduleDateTime))
                    vstrTime2 = CStr(Minute(objSubmissions.Item(lngCount).FBIScheduleDateTime))
                    ' Hour and minute are zero-padded, so 9 and 5 become "09:05".
                    If Len(vstrTime1) = 1 Then
                        vstrTime1 = "0" & vstrTime1
                    End If
                    If Len(vstrTime2) = 1 Then
                        vstrTime2 = "0" & vstrTime2
                    End If
                    vobjListViewSubItem.Text = vstrTime1 & ":" & vstrTime2

                    .Items.Add(vobjListViewItem)

                Next lngCount

                .Visible = True

                ' The first row gets focus so later reads of FocusedItem have an item.
                If Me.lvwSubmissions.Items.Count > 0 Then
                    .FocusedItem = Me.lvwSubmissions.Items.Item(0)
                End If

            End With
        End If

        'Reset cursor
        Cursor.Current = vcurCursor

        objSubmissions = Nothing
        vobjListViewItem = Nothing
        vobjListViewSubItem = Nothing

        'Exit module
        blnErrorRaised = True

ExitProc:
        ' On success True is returned; after an error the function result stays at its default of
        ' False.
        Return blnErrorRaised
ErrLabel:
        Err.Source = mstr_MODULE_NAME & "." & "PopulatelvwSubmissions"
        Err.Description = Err.Description & ", Line: " & Err.Erl
        Call DisplayErrorMessage(Err)

    End Function
    '*****************************************************************************************************************
    'Method Name:           PopulateCurrentSubmission
    '-----------------------------------------------------------------------------------------------------------------
    'Overview:              populate the edit date and time from the focused submission
    '*----------------------------------------------------------------------------------------------------------------
    'Return Value           | Data Type     | Parameters
    '-----------------------+---------------+--------------------------------------------------------*
    '                       |               |
    '*****************************************************************************************************************
    Private Function PopulateCurrentSubmission() As Boolean
    '*****************************************************************************************************************
    'Declare local variables
    '*****************************************************************************************************************

        Dim blnPopulated As Boolean
        Dim vobjListViewItem As System.Windows.Forms.ListViewItem
        Dim vobjListViewSubItem As System.Windows.Forms.ListViewItem.ListViewSubItem
        Dim vstrTime1 As String
        Dim vstrTime2 As String

    '*****************************************************************************************************************
    'Set error handler
    '*****************************************************************************************************************
    On Error GoTo ErrLabel

        ' The caller's Populated value is saved and cleared so the edit fields can be filled
        ' without the TextChanged handlers marking the form dirty.
        blnPopulated = Me.Populated
        Me.Populated = False



        With Me.lvwSubmissions
            If .Items.Count > 0 Then
                ' Sub item 1 holds the date text written by PopulatelvwSubmissions.
                vobjListViewSubItem = .FocusedItem.SubItems(1)

                If vobjListViewSubItem.Text = "" Then
                    ' The mask is removed before clearing so the text is emptied completely, then
                    ' restored for the next entry.
                    Me.mecEditDate.Mask = ""
                    Me.mecEditDate.Text = ""
                    Me.mecEditDate.Mask = DateMask()
                Else
                    ' A non-empty date is formatted with DateFormat before it goes into the masked
                    ' field.
                    Me.mecEditDate.Text = FormatString(vobjListViewSubItem.Text, DateFormat())
                End If
                vobjListViewSubItem = .FocusedItem.SubItems(2)

                If vobjListViewSubItem.Text = "" Then
                    Me.mecEditTime.Mask = ""
                    Me.mecEditTime.Text = ""
                    Me.mecEditTime.Mask = DateMask()
                Else
                    ' The "HH:mm" text is parsed back into a date to read hour and minute, then
                    ' zero-padded again, e.g. "9:05" gives "09:05".
                    vstrTime1 = CStr(Hour(CDate(vobjListViewSubItem.Text)))
                    vstrTime2 = CStr(Minute(CDate(vobjListViewSubItem.Text)))
                    If Len(vstrTime1) = 1 Then
                        vstrTime1 = "0" & vstrTime1
                    End If
                    If Len(vstrTime2) = 1 Then
                        vstrTime2 = "0" & vstrTime2
                    End If
                    Me.mecEditTime.Text = vstrTime1 & ":" & vstrTime2
                End If
            Else
                ' With no scheduled items both edit fields are emptied with the same mask trick;
                ' the time mask becomes "##:##".
                Me.mecEditDate.Mask = ""
                Me.mecEditDate.Text = ""
                Me.mecEditDate.Mask = DateMask()

                Me.mecEditTime.Mask = ""
                Me.mecEditTime.Text = ""
                Me.mecEditTime.Mask = "##:##"
            End If
        End With
        ' EnableControls runs while Populated is still False, then the saved value is put back.
        vobjListViewItem = Nothing
        vobjListViewSubItem = Nothing

        'Enable form controls
        Call Me.EnableControls(ModificationMode)

        'Restore populated flag
        Me.Populated = blnPopulated

        'Exit module
        PopulateCurrentSubmission = True
        Exit Function

ExitProc:
        Exit Function
ErrLabel:
        Err.Source = mstr_MODULE_NAME & "." & "PopulateCurrentSubmission"
        Err.Description = Err.Description & ", Line: " & Err.Erl
        Call DisplayErrorMessage(Err)

    End Function
    '*****************************************************************************************************************
    'Method Name:           DeleteSubmissionRecord
    '-----------------------------------------------------------------------------------------------------------------
    'Overview:              Permantly Deletes the selected Submissions from the database.
    '*****************************************************************************************************************
    Private Function DeleteSubmissionRecord() As Boolean

        Dim objSubmissions As clsSubmissions
        Dim vintLoop As Integer
        Dim vlngPK As Integer
        Dim strFilename As String
        Dim strNewFilename As String

        'Set error handler
        On Error GoTo ErrLabel
        ' Each selected row's Tag gives the primary key; the record is loaded, deleted, and its
        ' file renamed back by removing the "Scheduled " prefix, e.g. "Scheduled P46 12.xml"
        ' becomes "P46 12.xml". The result reflects the last row whose record was found.
        If Me.lvwSubmissions.SelectedItems.Count > 0 Then
            For vintLoop = 0 To Me.lvwSubmissions.SelectedItems.Count - 1
                vlngPK = CInt(Me.lvwSubmissions.SelectedItems.Item(vintLoop).Tag)
                    DeleteSubmissionRecord = False
                    objSubmissions = New clsSubmissions
                    '****************************************************************************************************************
                    '* Select Submission record (by passing Key to Submission)
                    '****************************************************************************************************************
                    If gobjVELRERIX.TorteTecSelectEntity("Submission", vlngPK, objSubmissions) Then
                        '****************************************************************************************************************
                        '* NOTE: Calling a database DELETE procedure with just the ENTITY name will delete the ENTITY and all of it's
                        '*       associated SECTION records from the database.
                        '****************************************************************************************************************
                    DeleteSubmissionRecord = gobjVELRERIX.TorteTecDeleteEntity("Submission", objSubmissions(1))

                    'Rename the file.
                    strFilename = objSubmissions(1).EOYFileName
                    ' The prefix length is subtracted from the right, so only the ten leading
                    ' characters are removed.
                    strNewFilename = RightString(strFilename, Len(strFilename) - Len("Scheduled "))
                    If File.Exists(My.Application.Info.DirectoryPath & "/XML/" & strFilename) Then
                        ' Rename is done as copy with overwrite then delete, so an existing file
                        ' of the plain name is replaced.
                        File.Copy(My.Application.Info.DirectoryPath & "/XML/" & strFilename, My.Application.Info.DirectoryPath & "/XML/" & strNewFilename, True)
                        File.Delete(My.Application.Info.DirectoryPath & "/XML/" & strFilename)
                    End If

                        DeleteSubmissionRecord = True
                    End If

            Next
        End If

        ' Refreshing afterwards lets the renamed files reappear in filSelection, whose pattern
        ' matches names without the prefix.
        PopulatelvwSubmissions()
        PopulateCurrentSubmission()
        Me.filSelection.Refresh()

        objSubmissions = Nothing

ExitProc:
        Exit Function

ErrLabel:
        Err.Source = mstr_MODULE_NAME & "." & "DeleteSubmissionRecord"
        Err.Description = Err.Description & ", Line: " & Err.Erl
        Call DisplayErrorMessage(Err)

    End Function
    Private Function DeactivateTimer() As Boolean

        'Set error handler
        On Error GoTo ErrLabel

        ' Stops the schedule, swaps the activate and deactivate buttons and hides the progress
        ' display.
        cmdDeactivate.Enabled = False
        cmdActivate.Enabled = True
        tmrSchedule.Enabled = False
        lblInfo.Visible = False
        prgSubmission.Visible = False
        Dim frm As Form
        ' The open forms are copied into a list first because disposing a form removes it from
        ' Application.OpenForms while the loop runs; the name check ignores case.
        For Each frm In Application.OpenForms.Cast(Of Form)().ToList()
            If frm.Name.ToLower = "frmfbimain" Then
                frm.Dispose()
            End If
        Next

ExitProc:
        Exit Function
ErrLabel:
        Err.Source = mstr_MODULE_NAME & "." & "DeactivateTimer"
        Err.Description = Err.Description & ", Line: " & Err.Erl
        Call DisplayErrorMessage(Err)

    End Function

    Private Function ActivateSchedule() As Boolean

        'Set error handler
        On Error GoTo ErrLabel

        ' Swaps the buttons and shows the progress bar, whose maximum of 60 matches the seconds
        ' value set by tmrTime_Tick.
        cmdDeactivate.Enabled = True
        cmdActivate.Enabled = False
        lblInfo.Visible = True
        prgSubmission.Maximum = 60
        prgSubmission.Visible = True

        If chkNoDelay.Checked Then
            ' No-delay mode checks for due records every second.
            tmrSchedule.Interval = 1000
            gobjGlobalData.SendNextSubmission = True
        Else
            If gobjGlobalData.RTISubDelay > 0 Then
                ' Otherwise the interval is RTISubDelay seconds, e.g. 30 gives 30000 ms; zero or a
                ' negative value falls back to one second.
                tmrSchedule.Interval = gobjGlobalData.RTISubDelay * 1000
            Else
                tmrSchedule.Interval = 1000
            End If
            ' Set in both branches so the first due record can be sent; in delay mode
            ' tmrSchedule_Tick clears it before each send.
            gobjGlobalData.SendNextSubmission = True

        End If
        tmrSchedule.Enabled = True

ExitProc:
        Exit Function
ErrLabel:
        Err.Source = mstr_MODULE_NAME & "." & "ActivateSchedule"
        Err.Description = Err.Description & ", Line: " & Err.Erl
        Call DisplayErrorMessage(Err)

    End Function
    Private Function UpdateSubmission() As Boolean
        Dim lngPK As Integer
        Dim objSubmission As New clsSubmissions

        'Set error handler
        On Error GoTo ErrLabel

        ' The focused row supplies the key; the new value is built from the edit fields, which
        ' their Validating handlers have already checked.
        lngPK = CInt(Me.lvwSubmissions.FocusedItem.Tag)
            UpdateSubmission = False
            objSubmission = New clsSubmissions
            '****************************************************************************************************************
            '* Select Submission record (by passing Key to Submission)
            '****************************************************************************************************************
            If gobjVELRERIX.TorteTecSelectEntity("Submission", lngPK, objSubmission) Then
                ' Only the first record returned by the select is changed and written back.
                objSubmission(1).FBIScheduleDateTime = CDate(FormatString(Me.mecEditDate.Text & " " & Me.mecEditTime.Text, mstr_DATE_TIME_FORMAT))

                ' The list and edit fields are refreshed only after a successful update.
                If gobjVELRERIX.TorteTecUpdateEntity("Submission", objSubmission(1)) Then
                    Call PopulatelvwSubmissions()
                    Call PopulateCurrentSubmission()
                    UpdateSubmission = True
                End If
            End If

        objSubmission = Nothing

ExitProc:
        Exit Function
ErrLabel:
        Err.Source = mstr_MODULE_NAME & "." & "UpdateSubmission"
        Err.Description = Err.Description & ", Line: " & Err.Erl
        Call DisplayErrorMessage(Err)

    End Function
    ''' <summary>
    ''' Prepares and shows the sending form for one scheduled file: the submission type and employee
    ''' list come from the file name, the header from the first registration record and the company
    ''' from the id in the name. The call blocks until the sending form closes, and returns False
    ''' only when no company matches the id.
    ''' </summary>
    Private Function RunSubmission(ByVal vstrXMLFileName As String) As Boolean
        Dim objCompanys As clsCompanys
        Dim objRegistration As clsFBIRegistrations
        Dim DOMDoc As MSXML2.DOMDocument30 = Nothing
        Dim GDDoc As clsGovTalkData = Nothing
        Dim I As Short
        Dim lngPKCompany As Integer
        Dim FoundNI As Boolean
        Dim element As IXMLDOMElement = Nothing
        Dim strCompanyName As String
        Dim strFindChars As String
        Dim frmFBIMain As frmFBIMain
        Dim vfrmFBIMain As New frmFBIMain
        Dim vobjGovTalkMessage As GovGateway.clsGovTalkMessage
        Dim frmColl As FormCollection


        strCompanyName = ""
        'Set error handler
        On Error GoTo ErrLabel

        'Find the form to display
        frmColl = Application.OpenForms
        ' Indexing OpenForms by a name that is not open returns Nothing, and the new instance
        ' created above is used instead.
        frmFBIMain = frmColl("frmFBIMain")
        If frmFBIMain Is Nothing Then
            frmFBIMain = vfrmFBIMain
        End If

        ' The first match in this order wins, e.g. "Scheduled P45(1) 12.xml" is typed as P45(1)
        ' even if a later token also appears.
        If VB.InStr(vstrXMLFileName, "P45(1)") <> 0 Then
            gobjGlobalData.FBIType = qgFBIType.qgFBIP451
            gobjGlobalData.EmployeeList = ReturnUniqueIDFromFileName(vstrXMLFileName, "P45(1) ")
            ' The employee list is wrapped in commas, e.g. "12,15" becomes ",12,15,".
            gobjGlobalData.EmployeeList = "," & gobjGlobalData.EmployeeList & ","
        ElseIf VB.InStr(vstrXMLFileName, "P45(3)") <> 0 Then
            gobjGlobalData.FBIType = qgFBIType.qgFBIP453
            gobjGlobalData.EmployeeList = ReturnUniqueIDFromFileName(vstrXMLFileName, "P45(3) ")
            gobjGlobalData.EmployeeList = "," & gobjGlobalData.EmployeeList & ","
        ElseIf VB.InStr(vstrXMLFileName, "P46") <> 0 Then
            gobjGlobalData.FBIType = qgFBIType.qgFBIP46
            gobjGlobalData.EmployeeList = ReturnUniqueIDFromFileName(vstrXMLFileName, "P46 ")
            gobjGlobalData.EmployeeList = "," & gobjGlobalData.EmployeeList & ","
        ElseIf VB.InStr(vstrXMLFileName, "WNU") <> 0 Then
            gobjGlobalData.FBIType = qgFBIType.qgFBIWNU
            gobjGlobalData.EmployeeList = ReturnUniqueIDFromFileName(vstrXMLFileName, "WNU ")
            gobjGlobalData.EmployeeList = "," & gobjGlobalData.EmployeeList & ","
        ElseIf VB.InStr(vstrXMLFileName, "Verification") <> 0 Then
            gobjGlobalData.FBIType = qgFBIType.qgFBICISVerification
            gobjGlobalData.EmployeeList = ReturnUniqueIDFromFileName(vstrXMLFileName, "CIS Verification ")
            gobjGlobalData.EmployeeList = "," & gobjGlobalData.EmployeeList & ","
        ElseIf VB.InStr(vstrXMLFileName, "Monthly Return") <> 0 Then
            ' Monthly returns, P35, P14 and the RTI types set only the type; EmployeeList keeps
            ' whatever value it already had.
            gobjGlobalData.FBIType = qgFBIType.qgFBICISMonthly
        ElseIf VB.InStr(vstrXMLFileName, "P35 ") <> 0 Then
            gobjGlobalData.FBIType = qgFBIType.qgFBIP35Part
        ElseIf VB.InStr(vstrXMLFileName, "P14 ") <> 0 Then
            gobjGlobalData.FBIType = qgFBIType.qgFBIP14Part
        ElseIf VB.InStr(vstrXMLFileName, "RTIFPS ") <> 0 Then
            gobjGlobalData.FBIType = qgFBIType.qgFBI_RTI_FPS
        ElseIf VB.InStr(vstrXMLFileName, "RTIEPS ") <> 0 Then
            gobjGlobalData.FBIType = qgFBIType.qgFBI_RTI_EPS
        ElseIf VB.InStr(vstrXMLFileName, "RTINVR ") <> 0 Then
            gobjGlobalData.FBIType = qgFBIType.qgFBI_RTI_NVR
        ElseIf VB.InStr(vstrXMLFileName, "RTIEYU ") <> 0 Then
            gobjGlobalData.FBIType = qgFBIType.qgFBI_RTI_EYU
        Else
            ' Any name matching none of the tokens is sent as a full and complete submission.
            gobjGlobalData.FBIType = qgFBIType.qgFBIFullandComplete
        End If

        If vstrXMLFileName.Contains("RTI") Then
            ' Only RTI file names update PKTRILog; others pass the earlier value on to the sending
            ' form.
            PKTRILog = GetPKRTILogFromFilename(vstrXMLFileName)
        End If

        objRegistration = New clsFBIRegistrations
        ' Nothing is sent when the registration select fails; the function still returns True.
        If gobjVELRERIX.TorteTecSelectEntities("FBIRegistration", clsQTACBL.TorteTecFieldSelectionEnum.qgAll, objRegistration) Then
            GDDoc = New clsGovTalkData
            lngPKCompany = ReturnPKCompanyFromXML(vstrXMLFileName)
            ' The header is built from the first registration record and the company id parsed
            ' from the file name.
            Call PrepHeader(GDDoc, objRegistration(1), gobjGlobalData.FBIType, lngPKCompany)

            vobjGovTalkMessage = New GovGateway.clsGovTalkMessage
            Call vobjGovTalkMessage.Initialise(GDDoc, element, DOMDoc)

            DOMDoc = New DOMDocument30Class

            ' The scheduled file is loaded from the XML folder under its "Scheduled " name.
            DOMDoc.load(My.Application.Info.DirectoryPath & "\XML\" & vstrXMLFileName)

            'Find the company for the given ID
            objCompanys = New clsCompanys

            FoundNI = gobjVELRERIX.TorteTecSelectEntity("Company", lngPKCompany, objCompanys)
            ' No company for the id means a warning and False; tmrSchedule_Tick still deletes the
            ' record afterwards.
            If objCompanys.Count = 0 Then
                Call DisplayWarningMessage("Company does not exist for this XMl file.")
                Return False
            End If
            strCompanyName = objCompanys(1).CompanyName
            ' The characters listed in strFindChars are removed everywhere they occur in the
            ' company name before it is handed to the sending form.
            strFindChars = Chr(63) & Chr(92) & Chr(47) & Chr(58) & Chr(42) & Chr(60) & Chr(62) & Chr(124)
            'Remove all invalid filename characters from the company name
            For I = 1 To Len(strFindChars)
                If InStr(1, strCompanyName, Mid(strFindChars, I, 1)) > 0 Then
                    strCompanyName = Replace(strCompanyName, Mid(strFindChars, I, 1), "")
                End If
            Next I

            With frmFBIMain
                .xdocGovTalk = DOMDoc
                ' The sending form receives the current checkbox state, not the configuration
                ' value.
                If chkNoDelay.Checked = True Then
                    .NoDelay = True
                Else
                    .NoDelay = False
                End If
                .GovTalkData = GDDoc
                .PKCompany = lngPKCompany
                .CompanyName_Renamed = strCompanyName
                .Schedule = True
                .PKTRILog = PKTRILog
                ' The sending form's timer is enabled before ShowDialog so its work begins once
                ' the dialog is running; DoEvents first processes pending messages.
                .tmrRunSubmission.Enabled = True
                Call Application.DoEvents()
                ' ShowDialog blocks this call, and so the tick that called it, until the sending
                ' form closes.
                .ShowDialog()
            End With
            objCompanys = Nothing
            If Not frmFBIMain Is Nothing Then
                ' Both the form that was shown and the spare new instance are disposed after the
                ' dialog closes.
                frmFBIMain.Dispose()
            End If
            If vfrmFBIMain IsNot Nothing Then
                vfrmFBIMain.Dispose()
            End If
        End If
        If Not objRegistration Is Nothing Then
            objRegistration = Nothing
        End If

ExitProc:
        ' Success path; after an error the handler runs and the function returns its default
        ' False.
        Return True
ErrLabel:
        Err.Source = mstr_MODULE_NAME & "." & "RunSubmission"
        Err.Description = Err.Description & ", Line: " & Err.Erl
        Call DisplayErrorMessage(Err)

    End Function
    ''' <summary>
    ''' Removes a Submission record after its send, or when its file is missing, and moves the file
    ''' out of the schedule. The database row is deleted only when the select by key succeeds, and
    ''' the lists are refreshed afterwards.
    ''' </summary>
    Private Function DeleteSubmission(ByVal vlngPKSubmission As Integer) As Boolean

        Dim objSubmissions As clsSubmissions
        Dim strFilename As String
        Dim strNewFilename As String

        'Set error handler
        On Error GoTo ErrLabel

            '****************************************************************************************************************
            '* Select Submission record (by passing Key to Submission)
            '****************************************************************************************************************
        objSubmissions = New clsSubmissions
        If gobjVELRERIX.TorteTecSelectEntity("Submission", vlngPKSubmission, objSubmissions) Then


            '****************************************************************************************************************
            '* NOTE: Calling a database DELETE procedure with just the ENTITY name will delete the ENTITY and all of it's
            '*       associated SECTION records from the database.
            '****************************************************************************************************************
            'Rename the file.
            strFilename = objSubmissions(1).EOYFileName
            ' Strips the ten-character "Scheduled " prefix, e.g. "Scheduled RTIFPS 12.xml" gives
            ' "RTIFPS 12.xml".
            strNewFilename = RightString(strFilename, Len(strFilename) - Len("Scheduled "))
            If File.Exists(My.Application.Info.DirectoryPath & "/XML/" & strFilename) Then
                'If the file has not been sent then
                If Not File.Exists(My.Application.Info.DirectoryPath & "/XML/Sent " & strNewFilename) Then
                    'BUG164
                    If gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = "8666" Or gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = "8966" Then
                    Else
                        'BUG152
                        File.Copy(My.Application.Info.DirectoryPath & "/XML/" & strFilename, My.Application.Info.DirectoryPath & "/XML/Pending " & strNewFilename, True)
                    End If
                End If
                File.Delete(My.Application.Info.DirectoryPath & "/XML/" & strFilename)
            End If


            ' The record is deleted even when no file was found.
            DeleteSubmission = gobjVELRERIX.TorteTecDeleteEntity("Submission", objSubmissions(1))
            filSelection.Refresh()
            PopulatelvwSubmissions()
            PopulateCurrentSubmission()
        End If

        objSubmissions = Nothing

ExitProc:
        Exit Function

ErrLabel:
        Err.Source = mstr_MODULE_NAME & "." & "DeleteSubmission"
        Err.Description = Err.Description & ", Line: " & Err.Erl
        Call DisplayErrorMessage(Err)

    End Function
    '*****************************************************************************************************************
    'Method Name:           FileExistsInList
    '-----------------------------------------------------------------------------------------------------------------
    'Overview:              Checks if a filename already exists in the scheduled listview.
    '*****************************************************************************************************************
    Private Function FileExistsInList(ByVal vstrFileName As String) As Boolean
        Dim vintLoop As Integer

        On Error GoTo ErrLabel

        FileExistsInList = False

        ' An exact comparison with each row's text, which PopulatelvwSubmissions sets to the name
        ' without the "Scheduled " prefix.
        For vintLoop = 0 To Me.lvwSubmissions.Items.Count - 1
            If Me.lvwSubmissions.Items(vintLoop).Text = vstrFileName Then
                FileExistsInList = True
                Exit For
            End If
        Next

ExitProc:
        Exit Function
ErrLabel:
        Err.Source = mstr_MODULE_NAME & "." & "FileExistsInList"
        Err.Description = Err.Description & ", Line: " & Err.Erl
        Call DisplayErrorMessage(Err)

    End Function
    '*****************************************************************************************************************
    'Method Name:           cmdDeselectAll_Click
    '-----------------------------------------------------------------------------------------------------------------
    'Overview:              Deselect all files in the list
    '*****************************************************************************************************************
    Private Sub cmdDeselectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDeselectAll.Click

        Dim vintCount As Integer

        'Set error handler
        On Error GoTo ErrLabel
        ' Nothing remains selected, so save is disabled.
        Me.cmdSave.Enabled = False
        For vintCount = 0 To Me.filSelection.Items.Count - 1
            Me.filSelection.SetSelected(vintCount, False)
        Next vintCount

ExitProc:
        'Exit function on success
        Exit Sub
ErrLabel:
        Err.Source = mstr_MODULE_NAME & "."
        Err.Description = Err.Description & ", Line: " & Err.Erl
        Call DisplayErrorMessage(Err)
    End Sub

    Private Sub lvwSubmissions_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwSubmissions.SelectedIndexChanged
        ' Keeps the delete button in step with the scheduled-list selection.
        If Me.lvwSubmissions.SelectedItems.Count > 0 Then
            cmdDelete.Enabled = True
        Else
            cmdDelete.Enabled = False
        End If
    End Sub

    Private Sub lvwSubmissions_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles lvwSubmissions.Validating

		'Set error handler
		On Error GoTo ErrLabel

		Exit Sub

ExitProc:
		Exit Sub

ErrLabel:

		Err.Source = mstr_MODULE_NAME & "." & "lvwSubmissions_Validating"
		Err.Description = Err.Description & ", Line: " & Err.Erl
		Call DisplayErrorMessage(Err)

	End Sub

    Private Sub cmdDeleteSelection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDeleteSelection.Click
        ' Deletes the selected files from disk, not scheduled records.
        DeleteSelection()
    End Sub
    Private Function DeleteSelection() As Boolean

        Dim lngLoop As Long
        Dim strFilename As String

        'Set error handler
        On Error GoTo ErrLabel

        If filSelection.SelectedItems.Count > 0 Then
            ' Files are deleted but list items are not removed until the refresh after the loop,
            ' so SelectedItems stays stable while it is iterated.
            For lngLoop = 0 To filSelection.SelectedItems.Count - 1
                strFilename = filSelection.SelectedItems.Item(lngLoop)
                If File.Exists(My.Application.Info.DirectoryPath & "/XML/" & strFilename) Then
                    File.Delete(My.Application.Info.DirectoryPath & "/XML/" & strFilename)
                End If
                ' The companion text file is named by replacing ".xml", e.g. "P46 12.xml" gives
                ' "P46 12Emp List XML .txt"; String.Replace is case-sensitive, so a name ending
                ' ".XML" keeps its companion file.
                strFilename = strFilename.Replace(".xml", "Emp List XML .txt")
                If File.Exists(My.Application.Info.DirectoryPath & "/XML/" & strFilename) Then
                    File.Delete(My.Application.Info.DirectoryPath & "/XML/" & strFilename)
                End If
            Next
        End If
        ' Refreshing drops the deleted files from the list.
        filSelection.Refresh()

ExitProc:
        Exit Function

ErrLabel:
        Err.Source = mstr_MODULE_NAME & "." & "DeleteSubmission"
        Err.Description = Err.Description & ", Line: " & Err.Erl
        Call DisplayErrorMessage(Err)

    End Function

    Private Sub mecScheduledTime_MaskInputRejected(ByVal sender As Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles mecScheduledTime.MaskInputRejected

    End Sub

End Class
