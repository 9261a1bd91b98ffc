' Edits the current variant's link settings held on gobjGlobalData.CurrentVariant: an enable
' checkbox, a destination folder, an import-lock flag and a cutoff date for pruning a history
' file. Load calls Initialise, which fills the controls through PopulateForm while Populated is
' False, so change events raised during filling do not mark the form dirty. After that, the Dirty
' setter switches the Save button through EnableControls. Save runs ValidateControl, then
' ModificationActions, which calls ModificationSave to copy control values back to the variant; it
' then sets two MDI menu items and hides the form.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Friend Class frmVPLink
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Chooses which buttons EnableControls enables.
	''' </summary>
	Private Enum qgFormStateEnum
		qgFormStateDefault = 0
		qgFormStateModification
	End Enum
	
	''' <summary>
	''' Set to update mode whenever Dirty is cleared on a populated form.
	''' </summary>
	Private mlngModificationMode As modEnums.qgModificationModeEnum
	Private mblnDirty As Boolean
	Private mblnPopulated As Boolean
	
	'-------------------------------------------------------------------------------
	Private Const mstr_MODULE_NAME As String = "frmVPLink"
	'-------------------------------------------------------------------------------
	
	Public Property ModificationMode() As modEnums.qgModificationModeEnum
		Get
			
			ModificationMode = mlngModificationMode
			
		End Get
		Set(ByVal Value As modEnums.qgModificationModeEnum)
			
			mlngModificationMode = Value
			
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
	
	Public Property Dirty() As Boolean
		Get
			
			Dirty = mblnDirty
			
		End Get
		Set(ByVal Value As Boolean)
			' Ignored until Populated is True, so Dirty changes raised while PopulateForm fills
			' controls leave mblnDirty and the buttons untouched.
			On Error GoTo ErrLabel
			
			Dim lngState As qgFormStateEnum
			
			If Me.Populated Then
				
				' True enables Save. False disables it and puts the form back into update mode.
				If Value Then
					lngState = qgFormStateEnum.qgFormStateModification
				Else
					lngState = qgFormStateEnum.qgFormStateDefault
					Me.ModificationMode = modEnums.qgModificationModeEnum.qgModificationModeUpdate
				End If
				
				mblnDirty = Value
				Call EnableControls(lngState)
				
			End If
			
			Exit Property
			
ErrLabel: 
			With VB.Err
				' Only a source still equal to the project default gets replaced with this
				' location; the error is then re-raised to the caller rather than shown here.
				If VB.UCase(.Source) = "NORSAVEL" Then .Source = "frmVPLink.Dirty (Property Let)"
				.Raise(VB.Err.Number, .Source, VB.Err.Description)
			End With
			
		End Set
	End Property
	
	
	Private Sub chkActivate_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkActivate.CheckStateChanged
		' Runs during PopulateForm too, but the Dirty setter discards it until Populated is set.
		Dirty = True
		
		If Me.Populated Then
			' Unchecking blanks both the label and the variant's location at once, not at save, so
			' re-checking needs a new folder from Search before ValidateControl will accept it.
			If Me.chkActivate.CheckState = System.Windows.Forms.CheckState.Unchecked Then
				Me.lblDestination.Text = ""
				gobjGlobalData.CurrentVariant.VPFileLocation = ""
			End If
		End If
		
	End Sub
	
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		On Error GoTo ErrLabel
		
		Me.ModificationActions(modEnums.qgModificationActionEnum.qgModificationActionClose)
		
		Exit Sub
		
ErrLabel: 
		With VB.Err
			If VB.UCase(.Source) = "NORSAVEL" Then .Source = "frmVPLink.cmdCancel_Click"
			Call DisplayErrorMessage(VB.Err)
		End With
		
	End Sub
	
	Private Sub cmdClear_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClear.Click
		On Error GoTo ErrLabel
		
		' Only marks the form dirty if a lock was actually set. The lock is cleared and persisted
		' at once through SaveVariantDetails, independent of the Save button.
		If gobjGlobalData.CurrentVariant.VPImportLocked Then
			Me.Dirty = True
		End If
		
		gobjGlobalData.CurrentVariant.VPImportLocked = False
		Call SaveVariantDetails()
		Me.lblLockStatus.Text = "Idle"
		
		Exit Sub
		
ErrLabel: 
		With VB.Err
			If VB.UCase(.Source) = "NORSAVEL" Then .Source = "frmVPLink.cmdClear_Click"
			Call DisplayErrorMessage(VB.Err)
		End With
		
	End Sub
	
	Private Sub cmdClearHistory_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClearHistory.Click
		On Error GoTo ErrLabel
		
		Call ClearHistory()
		
		Exit Sub
		
ErrLabel: 
		' ClearHistory sets a wait cursor and may fail before restoring it.
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
		With VB.Err
			If VB.UCase(.Source) = "NORSAVEL" Then .Source = "frmVPLink.cmdClearHistory_Click"
			Call DisplayErrorMessage(VB.Err)
		End With
		
	End Sub
	
	Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click
		On Error GoTo ErrLabel
		
		' ValidateControl may uncheck the box and clear EnableVPLink; the Save action then copies
		' the resulting checkbox state into the variant.
		If Me.ValidateControl Then
			Me.ModificationActions(modEnums.qgModificationActionEnum.qgModificationActionSave)
		End If
		
		' Menu items 2 and 3 follow the variant's EnableVPLink flag, and the form is hidden in
		' either case.
		If gobjGlobalData.CurrentVariant.EnableVPLink Then
			frmMDI.mnuAdminPersonnelManager.Item(2).Enabled = True
			frmMDI.mnuAdminPersonnelManager.Item(3).Enabled = True
		Else
			frmMDI.mnuAdminPersonnelManager.Item(2).Enabled = False
			frmMDI.mnuAdminPersonnelManager.Item(3).Enabled = False
		End If
		
		Me.Hide()
		
		Exit Sub
		
ErrLabel: 
		With VB.Err
			If VB.UCase(.Source) = "NORSAVEL" Then .Source = "frmVPLink.cmdSave_Click"
			Call DisplayErrorMessage(VB.Err)
		End With
		
	End Sub
	
	Private Sub cmdSearch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSearch.Click
		On Error GoTo ErrLabel
		
		' Seeds the shared FilePath with the current location before the folder dialog opens;
		' FileName is set to a single space and the file-name box is disabled.
		gobjGlobalData.FilePath = gobjGlobalData.CurrentVariant.VPFileLocation
		gobjGlobalData.FileName = " "
		
		With New frmSelectFolder
			.txtFileName.Enabled = False
			.lblFileName.Enabled = False
			
			.Text = "Select File location for Personnel Manager files"
			
			.ShowDialog()
		End With
		
		' Reads the chosen folder back from the shared FilePath after the modal dialog returns.
		gobjGlobalData.CurrentVariant.VPFileLocation = gobjGlobalData.FilePath
		Me.lblDestination.Text = gobjGlobalData.CurrentVariant.VPFileLocation
		
		Me.Dirty = True
		
		Exit Sub
		
ErrLabel: 
		
		With VB.Err
			If VB.UCase(.Source) = "NORSAVEL" Then .Source = "frmVPLink.cmdSearch_Click"
			Call DisplayErrorMessage(VB.Err)
		End With
		
	End Sub
	
	Private Sub frmVPLink_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
		If e.KeyCode = Keys.F1 Then ShowHelp(Me)
	End Sub
	
	Private Sub frmVPLink_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		On Error GoTo ErrLabel
		
		Call Me.Initialise()
		
		Exit Sub
		
ErrLabel: 
		With VB.Err
			If VB.UCase(.Source) = "NORSAVEL" Then .Source = "frmVPLink.Form_Load"
			Call DisplayErrorMessage(VB.Err)
		End With
		
	End Sub
	
	Private Function Initialise() As Boolean
		On Error GoTo ErrLabel
		
		' Kept False while filling, which suppresses Dirty changes from control events.
		Me.Populated = False
		
		Call DisplayFormIcon(Me)
		Call Me.PopulateForm()
		
		Me.Populated = True
		
Completed: 
		
Exit_Renamed: 
		
		Exit Function
		
ErrLabel: 
		With VB.Err
			If VB.UCase(.Source) = "NORSAVEL" Then .Source = "frmVPLink.Initialise"
			.Raise(VB.Err.Number, .Source, VB.Err.Description)
		End With
		
	End Function
	
	Private Sub PopulateForm()
		On Error GoTo ErrLabel
		
		Dim dtToday As Date
		
		dtToday = Today
		
		
		' A True Boolean converts to -1, and Abs gives 1, which is Checked; False gives 0, which
		' is Unchecked.
		Me.chkActivate.CheckState = System.Math.Abs(CInt(gobjGlobalData.CurrentVariant.EnableVPLink))
		' The history cutoff defaults to today.
		Me.dtpClearLink.Value = dtToday
		
		' Dir with the Directory attribute returns an empty result when the folder does not exist.
		' The label is then blanked while the variant location falls back to the application
		' folder, so saving from this state copies the blank label back.
		If VB.Dir(gobjGlobalData.CurrentVariant.VPFileLocation, FileAttribute.Directory) = "" Then
			Me.lblDestination.Text = ""
			gobjGlobalData.FilePath = My.Application.Info.DirectoryPath
			gobjGlobalData.CurrentVariant.VPFileLocation = My.Application.Info.DirectoryPath
		Else
			Me.lblDestination.Text = gobjGlobalData.CurrentVariant.VPFileLocation
		End If
		
		If gobjGlobalData.CurrentVariant.VPImportLocked Then
			Me.lblLockStatus.Text = "Locked"
		Else
			Me.lblLockStatus.Text = "Idle"
		End If
		
		Exit Sub
		
ErrLabel: 
		With VB.Err
			If VB.UCase(.Source) = "NORSAVEL" Then .Source = "frmVPLink.PopulateForm"
			.Raise(VB.Err.Number, .Source, VB.Err.Description)
		End With
		
	End Sub
	
	Private Function ValidateControl() As Boolean
		
		On Error GoTo ErrLabel
		
		Dim strError As String
		
		ValidateControl = True
		
		' A checked box with a blank destination is rejected: the box is unchecked, EnableVPLink
		' is cleared and a warning is shown. Every other case, including an unchecked box, goes on
		' to the INI check.
		If Me.chkActivate.CheckState = System.Windows.Forms.CheckState.Checked And VB.Trim(Me.lblDestination.Text) = "" Then
			
			strError = "Personnel Manager Link cannot be activated without valid link file paths"
			Me.chkActivate.CheckState = System.Windows.Forms.CheckState.Unchecked
			gobjGlobalData.CurrentVariant.EnableVPLink = False
			
			Call DisplayWarningMessage(strError)
			
			Exit Function
			
		Else
			' Same rejection when the INI file is absent from the Windows directory.
			If Not IniFileExists() Then
				strError = "VP32QPAY.INI file missing from the Windows directory"
				Me.chkActivate.CheckState = System.Windows.Forms.CheckState.Unchecked
				gobjGlobalData.CurrentVariant.EnableVPLink = False
				
				Call DisplayWarningMessage(strError)
				Exit Function
			End If
		End If
		
Completed: 
		
Exit_Renamed: 
		
		Exit Function
		
ErrLabel: 
		With VB.Err
			If VB.UCase(.Source) = "NORSAVEL" Then .Source = "frmVPLink.ValidateControl"
			.Raise(VB.Err.Number, .Source, VB.Err.Description)
		End With
		
	End Function
	
	Private Sub ModificationActions(ByVal vlngAction As modEnums.qgModificationActionEnum)
		On Error GoTo ErrLabel
		
		
		Select Case vlngAction
			
			Case modEnums.qgModificationActionEnum.qgModificationActionSave
				' ModificationSave returns True as written, so Save always clears Dirty and
				' disables the Save button.
				If Me.ModificationSave() = True Then
					Me.Dirty = False
				End If
			Case modEnums.qgModificationActionEnum.qgModificationActionClose
				' Cancel closes the form without copying any control values.
				Me.Close()
			Case Else
		End Select
		
Completed: 
		
Exit_Renamed: 
		
		Exit Sub
		
ErrLabel: 
		With VB.Err
			If VB.UCase(.Source) = "NORSAVEL" Then .Source = "frmVPLink.ModificationActions"
			.Raise(VB.Err.Number, .Source, VB.Err.Description)
		End With
		
	End Sub
	
	Public Function ModificationSave()
		
		' Purpose : Button to save information entered on the forms
		
		Dim mbooSave As Boolean = True
		
		' Copies the label rather than the variant field, so a label blanked by PopulateForm or by
		' unchecking saves an empty location. CheckState Checked (1) becomes True and Unchecked
		' (0) becomes False.
		gobjGlobalData.CurrentVariant.VPFileLocation = Me.lblDestination.Text
		gobjGlobalData.CurrentVariant.EnableVPLink = CBool(System.Math.Abs(CInt(Me.chkActivate.CheckState)))
		
		Return mbooSave
		
	End Function
	
	Private Sub EnableControls(ByVal vlngState As qgFormStateEnum)
		On Error GoTo ErrLabel
		
		Select Case vlngState
			
			Case qgFormStateEnum.qgFormStateDefault
				' Cancel stays enabled in both states; only Save tracks dirtiness.
				Me.cmdSave.Enabled = False
				Me.cmdCancel.Enabled = True
			Case qgFormStateEnum.qgFormStateModification
				Me.cmdSave.Enabled = True
				Me.cmdCancel.Enabled = True
			Case Else
		End Select
		
Completed: 
		
Exit_Renamed: 
		
		Exit Sub
		
ErrLabel: 
		With VB.Err
			If VB.UCase(.Source) = "NORSAVEL" Then .Source = "frmVPLink.EnableControls"
			.Raise(VB.Err.Number, .Source, VB.Err.Description)
		End With
		
	End Sub
	
	Private Function IniFileExists() As Boolean
		On Error GoTo ErrLabel
		
		IniFileExists = True
		
		Dim sFile As String
		Dim i As Short
		
		' retrieve Windows directory
		sFile = New String(" ", 255)
		' GetWindowsDirectory fills the 255-character space buffer with the directory path.
		i = GetWindowsDirectory(sFile, Len(sFile))
		
		' remove null chars from directory string
		sFile = LeftString(Trim(sFile), Len(Trim(sFile)) - 1)
		' Adds a separator only if one is missing, e.g. C:\Windows becomes
		' C:\Windows\VP32QPAY.INI.
		If RightString(sFile, 1) = "\" Then
			sFile = sFile & "VP32QPAY.INI"
		Else
			sFile = sFile & "\" & "VP32QPAY.INI"
		End If
		
		' does file exist
		If Len(Dir(sFile)) = 0 Then IniFileExists = False
		
Completed: 
		
Exit_Renamed: 
		
		Exit Function
		
ErrLabel: 
		With VB.Err
			If VB.UCase(.Source) = "NORSAVEL" Then .Source = "frmVPLink.IniFileExists"
			.Raise(VB.Err.Number, .Source, VB.Err.Description)
		End With
		
	End Function
	
	''' <summary>
	''' Prunes VP32xfer.bak in the link folder. It renames the file to VP32xfer.bkt, reads it line
	''' by line, appends the lines to keep to a new .bak, and deletes the .bkt. Returns True on
	''' completion and the default False when there is no history file.
	''' </summary>
	Private Function ClearHistory() As Boolean
		On Error GoTo ErrLabel
		
		Dim lngBKT As Integer
		Dim lngBAK As Integer
		Dim strRec As String
		Dim strLine As String
		Dim strData As String
		Dim dtCleardate As Date
		Dim dtXferDate As Date
		Dim i As Integer
		Dim strMsg As String
		Dim blnExists As Boolean
		Dim strQPayDir As String

        strQPayDir = gobjGlobalData.CurrentVariant.VPFileLocation
        dtCleardate = Me.dtpClearLink.Value
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' Removes a leftover temporary file so the Rename below does not collide with it.
        If Len(Dir(strQPayDir & "\VP32xfer.bkt", FileAttribute.Normal)) > 0 Then
            Kill(strQPayDir & "\VP32xfer.bkt")
        End If
		
		' With no history file there is nothing to rename, so the method exits with the cursor
		' restored.
		If Len(Dir(strQPayDir & "\VP32xfer.bak", FileAttribute.Normal)) = 0 Then
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
			strMsg = "Link History file Doesn't exist at this location"
			Call DisplayInformationMessage(strMsg)
			
			Exit Function
		End If
		
		Rename(strQPayDir & "\VP32xfer.bak", strQPayDir & "\VP32xfer.bkt")
		
		' FreeFile returns the same number until a file is opened with it, hence the +1 for the
		' second handle.
		lngBAK = FreeFile
		lngBKT = FreeFile + 1
        FileOpen(lngBKT, strQPayDir & "\VP32xfer.bkt", OpenMode.Input, OpenAccess.Default, OpenShare.Default, -1)
        ' The .bak name was just renamed away, so Append starts a new, empty file.
        FileOpen(lngBAK, strQPayDir & "\VP32xfer.bak", OpenMode.Append, OpenAccess.Default, OpenShare.Default, -1)

        Do Until EOF(lngBKT)

            strLine = LineInput(lngBKT)
            strData = strLine

            i = 0

            ' The loop ends only when strData is empty, so it depends on GetNextStr removing each
            ' returned field from strData.
            Do While Len(strData) <> 0

                ' Set by any non-empty line, so the "already cleared" message appears only when
                ' the temporary file has no non-empty lines.
                blnExists = True
                i = i + 1
                strRec = GetNextStr(strData, ",")

                ' Only the 43rd comma-separated field is tested. Surrounding quotes are stripped,
                ' e.g. a 12-character quoted field keeps its middle 10 characters.
                If i = 43 Then
                    If LeftString(strRec, 1) = """" Then
                        strRec = Mid(strRec, 2, Len(strRec) - 2)

                    End If
                    If IsDate(strRec) Then
                        dtXferDate = CDate(strRec)

                        ' Only strictly later dates survive. Lines dated on or before the cutoff,
                        ' lines without a valid date in field 43 and lines with fewer than 43
                        ' fields are all dropped.
                        If dtXferDate > dtCleardate Then
                            PrintLine(lngBAK, strLine)
                        End If

                    End If

                End If

            Loop
        Loop

        FileClose(lngBAK)
        FileClose(lngBKT)

        ' The temporary copy is deleted once both files are closed.
        Kill(strQPayDir & "\VP32xfer.bkt")

		Cursor.Current = System.Windows.Forms.Cursors.Default
		
		If blnExists = False Then
			strMsg = "Link History file has already been cleared"
			Call DisplayInformationMessage(strMsg)
		Else
			strMsg = "Link History file has been cleared to the requested date"
			Call DisplayInformationMessage(strMsg)
		End If
		
		ClearHistory = True
		
		Exit Function
		
ErrLabel: 
		
		With VB.Err
			If VB.UCase(.Source) = "NORSAVEL" Then .Source = "frmVPLink.ClearHistory"
			.Raise(VB.Err.Number, .Source, VB.Err.Description)
		End With
		
	End Function
End Class
