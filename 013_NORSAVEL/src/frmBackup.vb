Option Strict Off
Option Explicit On

Friend Class frmBackup
	Inherits System.Windows.Forms.Form
	' ** Module Name: frmBackup
	' **
	' ** Description: Form to call external Backup & Restore application
	' **
	' ** Created:
	' ** Modified:

	Private Const mstr_MODULE_NAME As String = "frmBackup"
	
	Public Property BackupTaken As Boolean
		Get
			BackupTaken = mblnBackupTaken
		End Get
		Set(value As Boolean)
			mblnBackupTaken = value
		End Set
	End Property
	
	Public Property ForceBackup As Boolean
		Get
			ForceBackup = mblnForceBackup
		End Get
		Set(Value As Boolean)
			mblnForceBackup = Value
		End Set
	End Property	
	
	Public Property Cancel As Boolean
		Get
			Return mblnCancel
		End Get
		Set(ByVal Value As Boolean)
			
			' ** Function: Cancel (Property Let)
			' **
			' ** Description: The cancel flag cannot be set from outside; raises an error
			' **
			' ** Parameters: Value
			' **
			' ** Returns: n/a
			' **
			' ** Created:
			' ** Modified:
			
			On Error GoTo PROC_ERR
			
			'*** ERROR HANDLER **************************************************
PROC_ERR: 
			If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmBackup.Cancel (Property Let)"
			Err.Raise(Err.Number, Err.Source, Err.Description)
		End Set
	End Property

	Public Property Working As Boolean
		Get
			Return mblnWorking
		End Get
		Set(ByVal Value As Boolean)
			
			' ** Function: Working (Property Let)
			' **
			' ** Description: The working flag cannot be set from outside; raises an error
			' **
			' ** Parameters: Value
			' **
			' ** Returns: n/a
			' **
			' ** Created:
			' ** Modified:
			
			On Error GoTo PROC_ERR
			
			'*** ERROR HANDLER **************************************************
PROC_ERR: 
			If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmBackup.Working (Property Let)"
			Err.Raise(Err.Number, Err.Source, Err.Description)
		End Set
	End Property
	
	Public Property EncryptCode As String
		Get
			EncryptCode = mstrEncryptCode
		End Get
		Set(ByVal Value As String)
			mstrEncryptCode = Value
		End Set
	End Property

	Public Property MultipleMedia As Boolean
		Get
			MultipleMedia = mblnMultipleMedia
		End Get
		Set(ByVal Value As Boolean)
			mblnMultipleMedia = Value
		End Set
	End Property

	Public Property EndOfApp As Boolean
		Get
			EndOfApp = mblnEndOfApp
		End Get
		Set(ByVal Value As Boolean)
			mblnEndOfApp = Value
		End Set
	End Property

	Public Property OtherUsersLoggedOn As Boolean
		Get
			OtherUsersLoggedOn = mblnOtherUsersLoggedOn
		End Get
		Set(ByVal Value As Boolean)
			mblnOtherUsersLoggedOn = Value
		End Set
	End Property
	
	
	''' <summary>
	''' As a Short, &amp;H8000S is -32768, with only the top bit set.
	''' </summary>
	Private Const mlng_ATTR_ENCRYPT As Short = &H8000s
	
	' ** Zip Move Files Wildcard options
	Private Const mlng_MV_FORMAT As Short = 1
	''' <summary>
	''' Bit values that combine with Or, for example MV_WIPE Or MV_SUBDIR = 768.
	''' </summary>
	Private Const mlng_MV_LOWDENSE As Short = 2
	Private Const mlng_MV_WIPE As Short = 256
	Private Const mlng_MV_SUBDIR As Short = 512
	Private Const mlng_MV_SYSHIDE As Short = 1024
	Private Const mlng_MV_CDFIRST As Short = 4096
	''' <summary>
	''' The same bit as mlng_ATTR_ENCRYPT, also -32768 as a Short.
	''' </summary>
	Private Const mlng_MV_USEMULTI As Short = &H8000S
	
	' ** ZS_OPTS bits for ZipStartOpt
	Private Const mlng_ZSO_RELATIVEPATHFLAG As Short = 1
	''' <summary>
	''' Single-bit flags that combine with Or, for example MINORCANCEL Or EXTERNALPROG = 6.
	''' </summary>
	Private Const mlng_ZSO_MINORCANCEL As Short = 2
	Private Const mlng_ZSO_EXTERNALPROG As Short = 4
	Private Const mlng_ZSO_EXTPROGCANCEL As Short = 8
	Private Const mlng_ZSO_IGNORELONGNAMES As Short = 16
	Private Const mlng_ZSO_MANGLELONGNAMES As Short = 32
	Private Const mlng_ZSO_SKIPLOCKEDFILES As Short = 64
	Private Const mlng_ZSO_FORCEREMOVEABLE As Short = 128
	Private Const mlng_ZSO_LOGZIPRESULTS As Short = 256
	Private Const mlng_ZSO_JUST_ARCHIVED As Short = 512 'Backup
	Private Const mlng_ZSO_RESET_ARCHIVED As Short = 1024 'Backup
	' ** US_OPTS bits for UnzipStartOpt
	Private Const mlng_USO_OVERWRITE_RO As Short = 1
	''' <summary>
	''' Single-bit flags like the ZSO set; 64 is not defined here.
	''' </summary>
	Private Const mlng_USO_MINORCANCEL As Short = 2
	Private Const mlng_USO_EXTERNALPROG As Short = 4
	Private Const mlng_USO_EXTPROGCANCEL As Short = 8
	Private Const mlng_USO_IGNORELONGNAMES As Short = 16
	Private Const mlng_USO_MANGLELONGNAMES As Short = 32
	Private Const mlng_USO_FORCEREMOVEABLE As Short = 128
	Private Const mlng_USO_LOGZIPRESULTS As Short = 256
	
	' ** ShowMessage message id's
	' ** use these to assign values for ShowMessage parameter MSGID
	Private Const mlng_MSGID_DISK As Short = 0
	Private Const mlng_MSGID_DISKOFDISK As Short = 1
	Private Const mlng_MSGID_ZOPEN As Short = 2
	Private Const mlng_MSGID_ZREAD As Short = 3
	Private Const mlng_MSGID_ZWRITE As Short = 4
	Private Const mlng_MSGID_NOREMOVE As Short = 5
	Private Const mlng_MSGID_SAMEVOL As Short = 6
	Private Const mlng_MSGID_ZFORMAT As Short = 7
	Private Const mlng_MSGID_OVERWRT As Short = 8
	Private Const mlng_MSGID_CODEERR As Short = 9
	Private Const mlng_MSGID_MVBADFIRSTDISK As Short = 10
	Private Const mlng_MSGID_ERROR As Short = 11
	Private Const mlng_MSGID_WARN As Short = 12
	Private Const mlng_MSGID_CHANGE As Short = 13
	
	' ************** set zAction to indicate the action ***************
	' * 0 - none used to initialize this field
	' * 1 - count all files in each dir and each occurance of zSpec in the zip file
	' * 2 - return info about next file on disk or next file in zspec'd in the zip file
	' *     set frSpan to traverse #2 for a spanned zip
	' * 3 - count all files in each dir that match the UZFNSpec passed in the UZFNSpec field
	' *     this action does not return any information
	' *     it sets the various zip file counters
	' * 4 - same as # 2 but uses the UZFNSpec specified in # 3 or just the first matched
	' *     if zSPec currently specifies multiple files
	' * 5 - get zip file comment length; no data filled in
	' * 6 - like #5 but return comment also
	' ***************** following not implemented
	' * 7 - get info by index; zip file must already be scanned by zfn and zname.name specified
	' * 8 - extract the file specified by zFn to the dir in ExtractDir, it must be terminated with a
	' *     directory delimiter '\'; if nothing in ExtractDir, uses directory of zip file
	' *     to accomplish this, a mini-file spec can be assigned to zDate (FFNAME mini-field)
	' *     before calling to indicate the filename for the extracted file, overriding the filename
	' *     indicated in the zip file.  It can't change the name of the extracted file at all.
	' *     File will be set to storage date except if hash data is in zip file FFNAME mini-field
	' *     in which case the attributes will be restored.  This FFNAME mini-field will be
	' *     forced for all files for any file so marked in a -# package.  If zFN is blank,
	' *     then processes the files specified in zSpec as read from the zip file, handling
	' *     wildcards and "Extract Except" (!filespec wildcard in UNZIP.EXE from PKZIP)
	' * 9 - if the file is an archive file, pass its name in zArchive and
	' *     it's entire contents will get EXTRACTed with all options
	' *     as passed in the Options.xx fields.  No zFN or ExtractDir is needed.
	' ******* NOTES ******
	' Many options feilds are reserved for future use or not yet implemented in UNZIP.DLL.  Some
	' (particularly the flags, functions, and Ext*** fields may not even be in this release.  INIT
	' them to zero and don't expect anything they may appear to do to happen.
	
	Private Const mlng_NO_ACTION As Short = 0
	''' <summary>
	''' Action codes are plain numbers matching the numbered list above, not bits, so they cannot be
	''' combined.
	''' </summary>
	Private Const mlng_UNZIP_COUNTALLZIPMEMBERS As Short = 1
	Private Const mlng_UNZIP_GETNEXTZIPINFO As Short = 2
	Private Const mlng_UNZIP_COUNTNAMEDZIPMEMBERS As Short = 3
	Private Const mlng_UNZIP_GETNEXTNAMEDZIPINFO As Short = 4
	Private Const mlng_UNZIP_GETCOMMENTSIZE As Short = 5
	Private Const mlng_UNZIP_GETCOMMENT As Short = 6
	Private Const mlng_UNZIP_GETINDEXEDZIPINFO As Short = 7
	Private Const mlng_UNZIP_EXTRACT As Short = 8
	Private Const mlng_UNZIP_FILETOMEM As Short = 9
	
	' UnzipError return values
	Private Const mlng_UE_OK As Short = 0
	' ZE_EOF  And UE_EOF  are not errors just inform you when they are returned
	Private Const mlng_UE_EOF As Short = 2
	Private Const mlng_UE_STRUCT As Short = 3
	Private Const mlng_UE_MEM1 As Short = 4
	Private Const mlng_UE_MEM2 As Short = 5
	Private Const mlng_UE_NOFILE As Short = 9
	Private Const mlng_UE_BORED As Short = 11
	Private Const mlng_UE_SAMEVOL As Short = 12
	Private Const mlng_UE_INDEX As Short = 25
	Private Const mlng_UE_OUTPUT As Short = 28
	Private Const mlng_UE_OPEN As Short = 29
	Private Const mlng_UE_BADCRC As Short = 39
	Private Const mlng_UE_ABORT As Short = 40
	Private Const mlng_UE_ENCRYPT As Short = 41
	Private Const mlng_UE_UNKNOWN As Short = 42
	Private Const mlng_UE_BADKEY As Short = 44
	Private Const mlng_UE_BUSY As Short = 45
	Private Const mlng_UE_NOVOL As Short = 46
	Private Const mlng_UE_CMDERR As Short = 47
	Private Const mlng_UE_CANCEL As Short = 48
	Private Const mlng_UE_SKIP As Short = 49
	Private Const mlng_UE_DISKFULL As Short = 50
	
	' ** ZIP command codes
	Private Const mlng_ZIP_FRESHEN As Short = 1
	Private Const mlng_ZIP_DELETE As Short = 2
	Private Const mlng_ZIP_UPDATE As Short = 3
	Private Const mlng_ZIP_ADD As Short = 4
	Private Const mlng_ZIP_MEMTOFILE As Short = 5
	
	' ************* error return values *************
	Private Const mlng_ZE_MISS As Short = -1
	Private Const mlng_ZE_OK As Short = 0
	' ZE_EOF And UE_EOF are no longer errors, they're just information
	Private Const mlng_ZE_EOF As Short = 2
	Private Const mlng_ZE_FORM As Short = 3
	Private Const mlng_ZE_MEM As Short = 4
	Private Const mlng_ZE_LOGIC As Short = 5
	Private Const mlng_ZE_BIG As Short = 6
	Private Const mlng_ZE_NOTE As Short = 7
	Private Const mlng_ZE_TEST As Short = 8
	Private Const mlng_ZE_ABORT As Short = 9
	Private Const mlng_ZE_TEMP As Short = 10
	Private Const mlng_ZE_READ As Short = 11
	Private Const mlng_ZE_NONE As Short = 12
	Private Const mlng_ZE_NAME As Short = 13
	Private Const mlng_ZE_WRITE As Short = 14
	Private Const mlng_ZE_CREAT As Short = 15
	Private Const mlng_ZE_PARMS As Short = 16
	Private Const mlng_ZE_INCOMPLETE As Short = 17
	Private Const mlng_ZE_OPEN As Short = 18
	Private Const mlng_ZE_MEDIA As Short = 19
	Private Const mlng_ZE_MVPARMS As Short = 20
	Private Const mlng_ZE_MVUSAGE As Short = 21
	
	' ************** Multi-Media flag bits *************
	' ** these are bits in the flags field in the ZIPNAMEST flag fields
	Private Const mlng_MULTI_MEDIA_YES As Integer = &H8000
	Private Const mlng_MULTI_MEDIA_NO As Short = 0
	
	Private mblnCancel As Boolean
	Private mblnWorking As Boolean
	Private mstrEncryptCode As String
  Private mblnMultipleMedia As Boolean
  Private mblnEndOfApp As Boolean
  Private mblnOtherUsersLoggedOn As Boolean
  Private mcolUsers As VELRERIX.clsUsers
  Private mcolUserLockValues As Microsoft.VisualBasic.Collection

  Private mblnDatabaseArchived As Boolean
  Private mdtmArchiveDateTime As Date
  Private mstrArchiveFileName As String
  Private mstrRestoreFileName As String
	
	Private mblnForceBackup As Boolean
	Private mblnBackupTaken As Boolean
	
	''' <summary>
	''' Run from Load. Any error here is re-raised to frmBackup_Load, which reports it and ends the
	''' application.
	''' </summary>
	Private Function Initialise() As Boolean
		
		' ** Function: Initialise
		' **
		' ** Description:
		' **
		' ** Parameters:
		' **
		' ** Returns:
		' **
		' ** Created:
		' ** Modified:
		
		On Error GoTo PROC_ERR
		
		DisplayFormIcon(Me)
		
		' Replaces the designer caption "Backup and Restore".
		Text = "Archive and Restore"
		
		' Ensure form has focus before processing Key events.
		KeyPreview = True

		DisplayFormIcon(Me)
		
		' Disable the restore button if not a SV User

		mcolUsers = New VELRERIX.clsUsers
		' Loads every user with all fields and no sort order. LockOtherUsers and UnlockOtherUsers
		' work from this list and use its count.
		gobjVELRERIX.TorteTecSelectEntities("User", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.qgFieldSelectionAll, mcolUsers, Nothing, VELRERIX.clsQTACBL.TorteTecSortOrderEnum.qgSortOrderNone)
		If Not gobjGlobalData.CurrentUser.Supervisor Then
			cmdRestore.Enabled = False
		End If
		
		Exit Function
		
PROC_ERR: 
		If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmBackup.Initialise"
		Err.Raise(Err.Number, Err.Source, Err.Description)
	End Function
	
  Private Sub cmdArchive_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdArchive.Click
    Dim objBackupAndRestoreUtils As BackupAndRestore1718.clsBackupAndRestore
    Dim dtCurrentDate As Date
    Dim strMessage As String
    Dim strBackupPath As String = ""
    objBackupAndRestoreUtils = New BackupAndRestore1718.clsBackupAndRestore
		
    ' ** Function: cmdArchive_Click
    ' **
    ' ** Description: Runs the backup and records the backup path and date
    ' **
    ' ** Parameters:
    ' **
    ' ** Returns:
    ' **
    ' ** Created:
    ' ** Modified:

    On Error GoTo PROC_ERR

    ' Get Today's Date
    dtCurrentDate = Today
    objBackupAndRestoreUtils.Mode = "B"
    objBackupAndRestoreUtils.Initialise()
    objBackupAndRestoreUtils = Nothing
    GetBackupPath(strBackupPath)
    ' The path, date and archived flag are recorded only when payroll.ini names a backup path.
    If Trim(strBackupPath) <> "" Then
      gobjGlobalData.CurrentUser.DefaultArchivePath = strBackupPath
      gobjGlobalData.CurrentConfiguration.DateLastArchived = dtCurrentDate
      ' Today has no time part, so this holds midnight of the backup day; a backup run at 14:30
      ' stores 00:00.
      mdtmArchiveDateTime = dtCurrentDate
      mblnDatabaseArchived = True
    End If

    ' Set even when no backup path is configured and nothing was recorded above, so a forced
    ' backup counts as taken once Initialise returns without error.
    BackupTaken = True
	
    ' BackupTaken is set before Close, so FormClosing does not refuse this close when ForceBackup
    ' is on.
    If EndOfApp Then Me.Close()
	
    Exit Sub
	
PROC_ERR: 
    ' Only errors whose source is the default project name are renamed to this routine, so errors
    ' from other components keep their own source.
    If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmBackup.cmdArchive_Click"
    DisplayErrorMessage(Err)
    ' Tidyup runs and then End stops the whole application, so control never returns to the form
    ' after an error.
    Tidyup()
    End
  End Sub
  Sub ClearMinorStatus()
    ' This used to be called on the ctlArchive_OnMinorStatus event in the Upgrade.DLL
    ' In this version these events are in the zip.DLL

    ' ** Function: ClearMinorStatus
    ' **
    ' ** Description: Cleared the minor status label
    ' **
    ' ** Parameters: n/a
    ' **
    ' ** Returns: n/a
    ' **
    ' ** Created:
    ' ** Modified:

    On Error GoTo PROC_ERR


    Exit Sub

PROC_ERR:
    If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmBackup.ClearMinorStatus"
    Err.Raise(Err.Number, Err.Source, Err.Description)
    ' ** End of Error Handler

  End Sub

  Sub InitialiseArchiveProperties()
    ' This used to be called in the ArchiveFiles function in the Upgrade.DLL
    ' In this version this function is in the zip.DLL
    ' ** Function: InitialiseArchiveProperties
    ' **
    ' ** Description: Initialised the Archive property set
    ' **
    ' ** Parameters: n/a
    ' **
    ' ** Returns: n/a
    ' **
    ' ** Created:
    ' ** Modified:

    On Error GoTo PROC_ERR


    Exit Sub

PROC_ERR:
    If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmBackup.InitialiseArchiveProperties"
    Err.Raise(Err.Number, Err.Source, Err.Description)
    ' ** End of Error Handler

  End Sub

  Sub InitialiseRestoreProperties()
    ' This used to be called in the RestoreFiles function in the Upgrade.DLL
    ' In this version this function is in the zip.DLL

    ' ** Function: InitialiseRestoreProperties
    ' **
    ' ** Description: Initialised the Restore property set
    ' **
    ' ** Parameters: n/a
    ' **
    ' ** Returns: n/a
    ' **
    ' ** Created:
    ' ** Modified:

    On Error GoTo PROC_ERR

    Exit Sub

PROC_ERR:
    If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmBackup.InitialiseRestoreProperties"
    Err.Raise(Err.Number, Err.Source, Err.Description)
    ' ** End of Error Handler

  End Sub

  Function ArchiveFiles() As Boolean

    ' ** Function: ArchiveFiles()
    ' **
    ' **
    ' ** Description: Will be used to Archive the existing files and database to the specified directory
    ' **
    ' ** Parameters:
    ' **
    ' ** Returns:
    ' **
    ' ** Created:
    ' ** Modified:

    On Error GoTo PROC_ERR

PROC_EXIT:
    Exit Function

PROC_ERR:
    Select Case Err.Number
      ' Error 32755 ends the function with False. Any other error is re-raised with its source
      ' set.
      Case 32755
        ArchiveFiles = False
        Resume PROC_EXIT
    End Select
    If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmBackup.ArchiveFiles"
    Err.Raise(Err.Number, Err.Source, Err.Description)
  End Function
  Function RestoreFiles() As Boolean

    ' ** Function: RestoreFiles()
    ' **
    ' **
    ' ** Description: Will be used to Restore the existing files and database from the specified directory
    ' **
    ' ** Parameters:
    ' **
    ' ** Returns:
    ' **
    ' ** Created:
    ' ** Modified:


    On Error GoTo PROC_ERR

PROC_EXIT:
    Exit Function

PROC_ERR:
    Select Case Err.Number
      ' Error 32755 ends the function with False. Any other error is re-raised with its source
      ' set.
      Case 32755
        RestoreFiles = False
        Resume PROC_EXIT
    End Select
    If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmBackup.RestoreFiles"
    Err.Raise(Err.Number, Err.Source, Err.Description)
  End Function
  Private Sub cmdCancel_Click()
    
    ' ** Function: cmdCancel_Click
    ' **
    ' ** Description: Sets the cancel flag (calls property set/get routine in this class)
    ' **
    ' ** Parameters:
    ' **
    ' ** Returns:
    ' **
    ' ** Created:
    ' ** Modified:
		
    On Error GoTo PROC_ERR
		
    Cancel = True
		
    Exit Sub
		
PROC_ERR: 
    If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmBackup.cmdCancel_Click"
    DisplayErrorMessage(Err)
    Tidyup()
    End
  End Sub
	
	Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
		
		' ** Function: cmdClose_Click
		' **
		' ** Description: Closes the form
		' **
		' ** Parameters:
		' **
		' ** Returns:
		' **
		' ** Created:
		' ** Modified:
		
		On Error GoTo PROC_ERR
		
		Me.Close()
		
		Exit Sub
		
PROC_ERR: 
		If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmBackup.cmdClose_Click"
		DisplayErrorMessage(Err)
		Tidyup()
		End
	End Sub
	
  Private Sub cmdRestore_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRestore.Click
    Dim objBackupAndRestoreUtils As BackupAndRestore1718.clsBackupAndRestore
    Dim objProcess As System.Diagnostics.Process
    Dim strPath As String
    Dim strExecutable As String
    Dim strMessage As String

    objBackupAndRestoreUtils = New BackupAndRestore1718.clsBackupAndRestore
    objProcess = New System.Diagnostics.Process
    ' ** Function: cmdRestore_Click
    ' **
    ' ** Description: Starts the external Restore application after confirmation
    ' **
    ' ** Parameters:
    ' **
    ' ** Returns:
    ' **
    ' ** Created:
    ' ** Modified:

    On Error GoTo PROC_ERR

    strPath = My.Application.Info.DirectoryPath
    strExecutable = strPath & "\BackupAndRestore1718.exe"

    strMessage = ("To restore the database from a backup all users must be logged out of TALMEVIK.") & vbNewLine & vbNewLine & _
                 "Do you wish to continue performing a Restore ?"
    ' After a Yes answer the application always ends through End, whether or not the restore
    ' program was found or started. End stops the process without running any further Visual Basic
    ' code, so FormClosing and FormClosed do not run: other users are not unlocked here and the
    ' forced-backup check is skipped.
    If MsgBox(strMessage, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Restore Database") = MsgBoxResult.Yes Then
      If System.IO.File.Exists(My.Application.Info.DirectoryPath & "\BackupAndRestore1718EXE.exe") Then
        objProcess = System.Diagnostics.Process.Start(My.Application.Info.DirectoryPath & "\BackupAndRestore1718EXE.exe")
        If Not objProcess.Responding Then
          strMessage = "BackupAndRestore" & gobjGlobalData.TaxYear & "EXE.exe could not be run"
          DisplayWarningMessage(strMessage)
        End If
      Else
        strMessage = "BackupAndRestore" & gobjGlobalData.TaxYear & "EXE.exe"
        DisplayWarningMessage(strMessage)
      End If
      End
    End If
    Exit Sub

PROC_ERR:
    If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmBackup.cmdRestore_Click"
    DisplayErrorMessage(Err)
    Tidyup()
    End
  End Sub

  Private Sub frmBackup_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
		
		' ** Function: Form_Activate
		' **
		' ** Description: Form Activate event
		' **
		' ** Parameters:
		' **
		' ** Returns:
		' **
		' ** Created:
		' ** Modified:
		
		On Error GoTo PROC_ERR
		
		Exit Sub
		
PROC_ERR: 
		If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmBackup.Form_Activate"
		DisplayErrorMessage(Err)
		Tidyup()
		End
	End Sub
	
	Private Sub frmBackup_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		
		' ** Function: Form_KeyPress
		' **
		' ** Description: Cancels the working process if esc is hit whilst working
		' **
		' ** Parameters:
		' **
		' ** Returns:
		' **
		' ** Created:
		' ** Modified:
		
		On Error GoTo PROC_ERR
		
		' Keys.Escape is 27, the same as the Esc character code, so comparing it with the Asc
		' value works. Escape only has an effect while Working is True.
		If (KeyAscii = System.Windows.Forms.Keys.Escape) And Working Then
			Cancel = True
		End If
		
		GoTo EventExitSub
		
PROC_ERR: 
		If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmBackup.Form_KeyPress"
		DisplayErrorMessage(Err)
		Tidyup()
		End
EventExitSub: 
		eventArgs.KeyChar = Chr(KeyAscii)
		' Writing 0 to KeyAscii marks the key handled so the focused control does not receive it.
		' Any other value is passed on unchanged.
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
  Private Sub frmBackup_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

    ' ** Function: Form_Load
    ' **
    ' ** Description: Form Load event, calls Initialise function
    ' **
    ' ** Parameters:
    ' **
    ' ** Returns:
    ' **
    ' ** Created:
    ' ** Modified:

    On Error GoTo PROC_ERR

    Initialise()

    Exit Sub

PROC_ERR:
    If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmBackup.Form_Load"
    DisplayErrorMessage(Err)
    Tidyup()
    End
  End Sub
	
  Private Sub frmBackup_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
    Dim blnConnected As Boolean


    ' ** Function: Form_Unload
    ' **
    ' ** Description: Form Unload event; sets all global references to nothing
    ' **
    ' ** Parameters:
    ' **
    ' ** Returns:
    ' **
    ' ** Created:
    ' ** Modified:

    On Error GoTo PROC_ERR

    ' Reconnects before unlocking or auditing. If the connection fails, user locks stay as they
    ' are and nothing is audited.
    blnConnected = modMain.ConnectToDatabase()
    If blnConnected Then
      ' After a restore the unlock is skipped and the restore is audited instead. An archive is
      ' audited in either case when a file name is held.
      If Not gobjGlobalData.DatabaseRestored Then
        Call UnlockOtherUsers()
      Else
        If mstrRestoreFileName <> "" Then modMain.WriteAuditArchiveOrRestore(mstrRestoreFileName, "RESTORE")
      End If
      If mblnDatabaseArchived Then
        If mstrArchiveFileName <> "" Then modMain.WriteAuditArchiveOrRestore(mstrArchiveFileName, "ARCHIVE")
      End If
    End If

    mcolUsers = Nothing
    mcolUserLockValues = Nothing

    Exit Sub

PROC_ERR:
    If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmBackup.Form_Unload"
    DisplayErrorMessage(Err)
    Tidyup()
    End
  End Sub

  Private Sub ctlRestore_UnZipMinorStatus(ByRef ItemName As String, ByRef Percent As Integer, ByRef Cancel As Integer)

    ' ** Function: ctlRestore_UnZipMinorStatus
    ' **
    ' ** Description: Passes the cancel flag back to the unzip routine
    ' **
    ' ** Parameters:
    ' **
    ' ** Returns:
    ' **
    ' ** Created:
    ' ** Modified:

    On Error GoTo PROC_ERR

    ' CInt(True) is -1 and CInt(False) is 0, so the zip routine sees -1 when a cancel has been
    ' requested.
    Cancel = CInt(mblnCancel)

    Exit Sub

PROC_ERR:
    If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmBackup.ctlRestore_UnZipMinorStatus"
    Err.Raise(Err.Number, Err.Source, Err.Description)

  End Sub

  Private Sub ctlArchive_ZipMinorStatus(ByRef ItemName As String, ByRef Percent As Integer, ByRef Cancel As Integer)

    ' ** Function: ctlArchive_ZipMinorStatus
    ' **
    ' ** Description: Passes the cancel flag back to the zip routine
    ' **
    ' ** Parameters:
    ' **
    ' ** Returns:
    ' **
    ' ** Created:
    ' ** Modified:

    On Error GoTo PROC_ERR

    ' As in ctlRestore_UnZipMinorStatus, -1 requests a cancel and 0 lets the zip continue.
    Cancel = CInt(mblnCancel)

    Exit Sub

PROC_ERR:
    If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmBackup.ctlArchive_ZipMinorStatus"
    Err.Raise(Err.Number, Err.Source, Err.Description)

  End Sub
  Private Function LockOtherUsers() As Boolean
    Dim objUser As VELRERIX.clsUser
    Dim strMessage As String
    Dim strCurrentUser As String
    Dim blnLocked As Boolean

    ' ** Function: LockOtherUsers
    ' **
    ' ** Description: Locks other Users whilst performing an Archive/Restore operation
    ' **
    ' ** Parameters:
    ' **
    ' ** Returns:
    ' **
    ' ** Created:
    ' ** Modified:

    On Error GoTo PROC_ERR
    ' Lock all other users whilst an Archive/Restore
    If mcolUsers.Count > 1 Then
      If gobjGlobalData.CurrentUser Is Nothing Then
        strCurrentUser = ""
      Else
        strCurrentUser = UCase(gobjGlobalData.CurrentUser.UserName)
      End If
      strMessage = ""
      ' Created afresh on each call, so states from an earlier lock are discarded. With one user
      ' or fewer it is never created and the routine returns True without changing anyone.
      mcolUserLockValues = New Microsoft.VisualBasic.Collection

      For Each objUser In mcolUsers.CollectionObj
        With objUser
          ' Every user's original lock state is recorded, keyed by upper-case name, including the
          ' current user and users already locked. Two user names that differ only in case give a
          ' duplicate key, which raises an error and leaves the routine through PROC_ERR.
          mcolUserLockValues.Add(.Locked, UCase(.UserName))
          ' The current user is never locked. With no current user, strCurrentUser is empty and
          ' nobody is locked, yet the states are still recorded and the routine returns True.
          If Not .Locked And UCase(.UserName) <> strCurrentUser And strCurrentUser <> "" Then
            .Locked = True
            If Not gobjVELRERIX.TorteTecUpdateEntity("User", objUser) Then
              strMessage = strMessage & "*  " & .UserName & vbNewLine
            End If
          End If
        End With
      Next objUser

      If strMessage <> "" Then
        strMessage = "The following Users could not be locked:" & vbNewLine & vbNewLine & _
                     strMessage & vbNewLine & _
                     "Archive or Restore can therefore not be performed."
        MsgBox(strMessage, MsgBoxStyle.Exclamation, gobjGlobalData.CurrentVariant.ApplicationTitle)
        LockOtherUsers = False
      Else
        LockOtherUsers = True
      End If
    Else
      LockOtherUsers = True
    End If

    Exit Function

PROC_ERR:
    If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmBackup.LockOtherUsers"
    Err.Raise(Err.Number, Err.Source, Err.Description)
  End Function

  Private Function UnlockOtherUsers() As Boolean
    Dim objUser As VELRERIX.clsUser
    Dim strMessage As String
    Dim strCurrentUser As String
    Dim blnLocked As Boolean
    Dim blnUnlocked As Boolean

    ' ** Function: UnlockOtherUsers
    ' **
    ' ** Description: Unlocks the other Users after an Archive/Restore operation
    ' **
    ' ** Parameters:
    ' **
    ' ** Returns:
    ' **
    ' ** Created:
    ' ** Modified:

    On Error GoTo PROC_ERR
    ' Unlock the other users
    If mcolUsers.Count > 1 Then
      If gobjGlobalData.CurrentUser Is Nothing Then
        strCurrentUser = ""
      Else
        strCurrentUser = UCase(gobjGlobalData.CurrentUser.UserName)
      End If
      strMessage = ""
      For Each objUser In mcolUsers.CollectionObj
        With objUser
          ' If LockOtherUsers never ran, or found only one user, mcolUserLockValues is Nothing and
          ' no user is changed.
          If Not mcolUserLockValues Is Nothing Then
            ' Looked up with the name as stored, not upper-cased. This still matches the key added
            ' in LockOtherUsers because Collection keys compare without regard to case.
            blnLocked = mcolUserLockValues.Item(.UserName)
            ' Only users that were unlocked before LockOtherUsers ran are unlocked here, so a user
            ' who was already locked stays locked. The current user is never touched, and with no
            ' current user nobody is changed.
            If Not blnLocked And UCase(.UserName) <> strCurrentUser And strCurrentUser <> "" Then
              .Locked = False
              If Not gobjVELRERIX.TorteTecUpdateEntity("User", objUser) Then
                strMessage = strMessage & "*  " & .UserName & vbNewLine
              End If
            End If
          End If
        End With
      Next objUser

      If strMessage <> "" Then
        strMessage = "The following Users could not be unlocked:" & vbNewLine & _
                        vbNewLine & strMessage
        MsgBox(strMessage, MsgBoxStyle.Exclamation, gobjGlobalData.CurrentVariant.ApplicationTitle)
        UnlockOtherUsers = False
      Else
        UnlockOtherUsers = True
      End If
    Else
      UnlockOtherUsers = True
    End If

    Exit Function

PROC_ERR:
    If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmBackup.UnlockOtherUsers"
    Err.Raise(Err.Number, Err.Source, Err.Description)
  End Function
  Private Function UpdateArchiveDate() As Boolean
    Dim blnCommitTran As Boolean
    Dim strMessage As String
    Dim strTable As String

    ' ** Function: UpdateArchiveDate
    ' **
    ' ** Description: Saves the date last archived in the configuration
    ' **
    ' ** Parameters:
    ' **
    ' ** Returns: True if successful
    ' **
    ' ** Created:
    ' ** Modified:

    On Error GoTo PROC_ERR

    strTable = "Configuration"
    strMessage = ""

    blnCommitTran = gobjVELRERIX.TorteTecBeginTransaction
    If blnCommitTran Then
      gobjGlobalData.CurrentConfiguration.DateLastArchived = mdtmArchiveDateTime
      blnCommitTran = gobjVELRERIX.TorteTecUpdateEntity(strTable, gobjGlobalData.CurrentConfiguration)
      If Not blnCommitTran Then
        ' A failed update is rolled back. If the rollback succeeds no message is set, so the
        ' function returns False without showing anything. For example, update False and rollback
        ' True give False and no message.
        If gobjVELRERIX.TorteTecRollbackTransaction Then
        Else
          strMessage = "Failed to rollback the transaction"
          blnCommitTran = False
        End If
      Else
        If gobjVELRERIX.TorteTecCommitTransaction Then
        Else
          strMessage = "Failed to commit transaction"
          blnCommitTran = False
        End If
      End If
    Else
      strMessage = "Failed to open transaction"
    End If

    ' A message is shown only when a transaction step itself failed: opening, committing or
    ' rolling back.
    If Not blnCommitTran And strMessage <> "" Then
      DisplayInformationMessage(strMessage)
    End If

    ' True only when the transaction opened, the update succeeded and the commit succeeded.
    UpdateArchiveDate = blnCommitTran

    Exit Function

PROC_ERR:
    If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmBackup.UpdateArchiveDate"
    Err.Raise(Err.Number, Err.Source, Err.Description)
  End Function
	''' <summary>
	''' Returns False with an empty path when the key is absent. cmdArchive treats an empty or blank
	''' path as no backup location.
	''' </summary>
	Public Function GetBackupPath(ByRef rstrBackupPath As String) As Boolean
		
		Dim strBackupPath As String
		
		' ** Function: GetBackupPath
		' **
		' ** Description: get the location where the database is backed up
		' **
		' ** Parameters: strBackupPath as String returns the path
		' **
		' ** Returns: True if successful
		' **
		' ** Created:
		' ** Modified: Use MyApp since the ApplicationPath may now be on a crossroads server

		On Error GoTo PROC_ERR
		
		GetBackupPath = False
		
		' set the return string to empty string in case it fails thereafter so that it doesn't
		' have any false data
		rstrBackupPath = ""
		
		' initialise the local variable and try to get the data
		strBackupPath = ""
		
		' Read from datafiles\payroll.ini under the program folder. A path without a trailing
		' backslash gets one, so D:\Backups becomes D:\Backups\.
		If GetINIFileString(My.Application.Info.DirectoryPath & "\datafiles\payroll.ini", "Database", "BackupPath", strBackupPath) Then
			
			' yes it's there so get the value and exit
			If RightString(strBackupPath, 1) <> "\" Then strBackupPath = strBackupPath & "\"
			' set the return string to the value obtained & exit
			rstrBackupPath = strBackupPath
			GetBackupPath = True
			
		Else
			
			' Backup is not offered in the set-up program, so an empty string is returned
			
		End If
		
		Exit Function
		
PROC_ERR: 
		' Re-raised unchanged; unlike the other routines, the source is not renamed here.
		Err.Raise(Err.Number, Err.Source, Err.Description)
	End Function
	
  Public Function GetRestoredFile(ByRef rstrRestoredFile As String) As Boolean

    Dim strRestoredFile As String

    ' ** Function: GetRestoredFile
    ' **
    ' ** Description: Gets the name of the last file restored
    ' **
    ' ** Parameters: rstrRestoredFile - the name of the restored file
    ' **
    ' ** Returns: True if successful
    ' **
    ' ** Created:
    ' ** Modified:

    On Error GoTo PROC_ERR

    GetRestoredFile = False

    ' Initialise the return string
    rstrRestoredFile = ""

    ' initialise the local variable strRestoredFile then get the value and return it
    strRestoredFile = ""
    ' Reads payroll.ini directly in the program folder, not the datafiles subfolder that
    ' GetBackupPath uses.
    If GetINIFileString(My.Application.Info.DirectoryPath & "\payroll.ini", "Database", "RestoredFile", strRestoredFile) Then
      rstrRestoredFile = strRestoredFile
      GetRestoredFile = True
    End If

    Exit Function

PROC_ERR:
    Err.Raise(Err.Number, Err.Source, Err.Description)
  End Function

  Private Sub frmBackup_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
    
    ' Closing is refused while ForceBackup is set and no backup has been taken in this form;
    ' BackupTaken starts False.
    If ForceBackup And Not BackupTaken Then
      e.Cancel = True
      DisplayWarningMessage("You must take a backup.")
    End If

  End Sub

  Private Sub frmBackup_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
    If e.KeyCode = System.Windows.Forms.Keys.F1 Then
      ShowHelp(Me)
    End If
  End Sub
End Class
