' Backs up and restores the payroll SQL Server database through SMO from a Windows Forms dialog.
' Server, database, login and folder settings live in datafiles\payroll.ini under the program
' folder. BackupStart reads the login type and calls BackupDatabase. BackupDatabase finds the
' server's default backup folder, first from the ini and otherwise from the registry, then writes
' it back. It connects, asks the user for a file, and backs up to that folder; if that fails, it
' backs up into the default folder and copies the file across through its UNC path.
' RestoreDatabase follows the same route in reverse, using a temporary copy. The ini is read by
' line-prefix scanners and rewritten whole by WriteToINIFile, while progress events drive the
' shared bar and label; setting Operation to "B" or "R" before the form loads makes it run once
' and close.
Option Explicit On
Imports Microsoft.SqlServer.Management.Smo
Imports System.IO
Imports Microsoft.Win32

Public Class frmBackupAndRestore
    ''' <summary>
    ''' Tax-year text placed in every default backup file name, giving names of the form
    ''' PAYROLL1718_&lt;timestamp&gt;.bak.
    ''' </summary>
    Dim mstr_TAX_YEAR As String = "1718"
    ''' <summary>
    ''' A whole ini line that marks the stored backup path as chosen. WriteToINIFile appends it
    ''' whenever it is absent, and once it is present GetBackupPath stops adding "Backups" to the
    ''' stored path.
    ''' </summary>
    Dim mstrBackUpPath As String = "PathSetForBackup=Y"
    ''' <summary>
    ''' Points at the "backup msg" folder beside the executable; when that folder exists, the many
    ''' If ... Exists Then MsgBox lines show diagnostic messages. Most methods read it, so it must
    ''' be assigned (Load does this) before they run.
    ''' </summary>
    Dim dirDebugMessages As DirectoryInfo
    ''' <summary>
    ''' Points at the "backup pause" folder; when it exists, BackupDatabase shows one extra message
    ''' before its second backup attempt.
    ''' </summary>
    Dim dirBackupPause As DirectoryInfo
    ''' <summary>
    ''' Ends up holding the last command-line argument, or the program path when no argument is
    ''' given.
    ''' </summary>
    Dim mstrOption As String
    ''' <summary>
    ''' True from Load until the first Shown event, so an automatic backup or restore runs only once
    ''' per form.
    ''' </summary>
    Dim mblnfirsttime As Boolean
    ''' <summary>
    ''' Read by Connect: True gives a SQL Server login, False an integrated Windows login. Only
    ''' BackupStart sets it, so until a backup has run it keeps the Boolean default False and a
    ''' restore connects with Windows authentication.
    ''' </summary>
    Dim mblnConnectUsingSQLServerAuthentication As Boolean
    ''' <summary>
    ''' Set True by BackupDatabase only when both of its Backup calls fail; BackupStart reads it to
    ''' decide on a second full run. Each BackupDatabase call clears it first.
    ''' </summary>
    Dim mblnBackupFailed As Boolean
    Dim mstrOperation As String
    ''' <summary>
    ''' "B" runs a backup and "R" a restore as soon as the form is shown, then closes the form, with
    ''' both buttons hidden; any other value leaves the buttons for the user. It has to be set
    ''' before the form loads, because Load and Shown read it.
    ''' </summary>
    Public Property Operation() As String
        Get
            Operation = mstrOperation
        End Get
        Set(ByVal value As String)
            mstrOperation = value
        End Set
    End Property
    ''' <summary>
    ''' Runs the backup with the authentication read from the ini, retrying the whole backup once,
    ''' and records the archive date when a run returns True. Exceptions are reported to the user.
    ''' </summary>
    Public Sub BackupStart()
        Dim db As Database = New Database
        Dim strSetupPath, strIniFile As String

        strSetupPath = ""
        strIniFile = ""

        Try
            ' SQL Server authentication is the default. Only an Authentication value containing
            ' WINDOWS switches to a Windows login, so a missing key keeps the SQL login.
            mblnConnectUsingSQLServerAuthentication = True

            strSetupPath = AppDomain.CurrentDomain.BaseDirectory
            dirDebugMessages = New DirectoryInfo(strSetupPath & "backup msg")

            strSetupPath = AppDomain.CurrentDomain.BaseDirectory
            strIniFile = strSetupPath & "datafiles\payroll.ini"
            ' The ini readers open the file before their Try. A missing payroll.ini therefore
            ' throws here, the outer Catch reports it, and no backup is attempted.
            Dim strAuthentication As String = GetAuthentication(strIniFile)
            ' GetAuthentication returns the text after the first 14 characters, so
            ' "AUTHENTICATION=WINDOWS" comes back as "=WINDOWS". Contains ignores the leading "=",
            ' and ToUpper makes the test case-insensitive.
            If strAuthentication.ToUpper.Contains("WINDOWS") Then
                mblnConnectUsingSQLServerAuthentication = False
            End If


            ' BackupDatabase returns False when both Backup calls inside it fail, and also for a
            ' cancelled dialog, a failed connection, a missing ini file or a caught exception.
            ' Only the first case is tried once more. The archive date is updated only when a
            ' run returns True.
            If BackupDatabase() Then
                UpdateLastArchiveddate()
            ElseIf mblnBackupFailed Then
                ' The repeat runs the whole dialog-driven BackupDatabase again, so the user picks
                ' the target file a second time.
                If dirDebugMessages.Exists Then MsgBox(" *** Entire first backup failed. Try once more as this works. ***")
                If BackupDatabase() Then UpdateLastArchiveddate()
            End If
        Catch ex As Exception
            ' This also catches exceptions rethrown by the ini readers and by WriteToINIFile in
            ' BackupDatabase's Finally, since BackupDatabase's own Catch does not cover its
            ' Finally.
            MsgBox(ex.Message)

        End Try
    End Sub
    Private Sub cmdBackup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBackup.Click

        Try
            BackupStart()
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Stamps dtmDateLastArchived with the server's GETDATE() on every row of TBLCONFIGURATION,
    ''' since the statement has no WHERE clause. It returns False only when an exception is thrown.
    ''' A failed login setup or a database name that matches nothing skips the update and still
    ''' returns True.
    ''' </summary>
    Public Function UpdateLastArchiveddate() As Boolean
        Dim lstr_UPDATE_TBLCONFIGURATION As String
        Dim sdb As New Database
        Dim blnOK As Boolean
        Dim svr As Server
        Dim strDatabase As String
        Dim strServer As String
        Dim strSetupPath As String
        Dim strIniFile As String

        Try
            blnOK = True

            strSetupPath = AppDomain.CurrentDomain.BaseDirectory
            strIniFile = strSetupPath & "datafiles\payroll.ini"

            strServer = GetServerNameFromINIFile(strIniFile)
            strDatabase = GetDatabaseNameFromINIFile(strIniFile)

            svr = New Server(strServer)
            lstr_UPDATE_TBLCONFIGURATION = "UPDATE TBLCONFIGURATION SET dtmDateLastArchived = GETDATE()"

            If ConnectToDatabase(svr, strServer, 5) Then
                ' GetDatabaseFromCollection matches names by case-insensitive containment and
                ' hands the matching Database back through its ByRef argument, replacing the
                ' object created above.
                If GetDatabaseFromCollection(svr, strDatabase, sdb) Then
                    sdb.ExecuteNonQuery(lstr_UPDATE_TBLCONFIGURATION)
                End If
            End If

        Catch ex As Exception
            blnOK = False
        Finally
            sdb = Nothing
            svr = Nothing
            UpdateLastArchiveddate = blnOK
        End Try
    End Function
    ''' <summary>
    ''' Runs one interactive backup. It returns False when the ini is missing, the connection fails,
    ''' the save dialog is cancelled, both backup attempts fail or an exception escapes, and True
    ''' otherwise. Steps run in this order: find the server's default backup folder, connect, ask
    ''' for a target file, and back up there. If that fails, it backs up into the default folder and
    ''' copies the file across through its UNC path. A failed copy after a successful second backup
    ''' still returns True.
    ''' </summary>
    Public Function BackupDatabase() As Boolean
        Dim strPath, strAppPath As String
        Dim fileBackup As FileInfo
        Dim arrErrors As Array
        Dim intAttempts As Integer
        Dim blnSet32BitConfigIsSet, blnSet64BitConfigIsSet As Boolean
        Dim blnOK, blnDefaultSQLServerBackupFolderExists, blnOK2 As Boolean
        Dim blnPathSelected As Boolean
        Dim strServer As String
        Dim psiProcess As New Process
        Dim counter As Integer
        Dim lngInstancePos As Long
        Dim blnConnected As Boolean
        Dim curPrev As Cursor
        Dim strConfigFileToCheck As String
        Dim vblnCheckForbackup As Boolean
        Dim vblnCheckForPhysicalDirectory As Boolean
        Dim strDirectory As String
        Dim strOptions As String = ""
        Dim strProcessShell As String = ""
        Dim strSetFolderAttributesFolder As String = ""

        strProcessShell = ""
        strDirectory = ""

        Dim strDefaultSQLServerBackupPath As String
        Dim strDefaultSQLServerBackupUNCPath As String
        Dim strTargetUNCPath As String
        Dim strMachineName As String
        Dim lngPos2 As Long
        Dim strFileName As String
        Dim strFileSpec As String
        Dim lngPos As Long
        Dim strTargetFileSpec As String
        Dim strSourceFileSpec As String
        Dim strBackupFile As String
        Dim lngIndex As Long
        Dim fileTarget As FileInfo
        Dim strTargetDriveLetter As String
        Dim strDriveLetter As String
        Dim strDefaultUNCPath As String
        Dim strDatabaseName As String
        Dim lngSubBackupPathPos As Long
        Dim strTargetServer As String
        Dim strInstancePort As String = ""
        Dim strInstance As String = ""
        Dim strInstallationPath As String = ""
        Dim strInstanceInstallationPath As String = ""
        Dim strRegLocation As String = ""

        Dim strIniFile As String
        Dim strBackupPath As String
        Dim strNewBackupName As String
        Dim strSetupPath As String

        Dim svr As Server
        Dim ffile As FileInfo
        Dim strDefaultBackupPath As String
        Dim strDefaultBackupPathForCopyTo As String

        Dim strConfigFile As String = ""
        Dim strSubDefaultBackupPath As String = ""
        Dim strSubDefaultUNCPath As String = ""
        curPrev = Cursor.Current
        ' The previous cursor saved here is put back in the Finally.
        Cursor.Current = Cursors.WaitCursor

        blnOK2 = False
        blnOK = True
        ' Cleared on each call, so BackupStart only sees the outcome of this run.
        mblnBackupFailed = False
        strSetupPath = AppDomain.CurrentDomain.BaseDirectory
        strIniFile = strSetupPath & "datafiles\payroll.ini"
        strBackupPath = ""
        strDatabaseName = ""


        strRegLocation = ""

        strSubDefaultBackupPath = ""
        strSubDefaultUNCPath = ""

        dirDebugMessages = New DirectoryInfo(strSetupPath & "backup msg")
        dirBackupPause = New DirectoryInfo(strSetupPath & "backup pause")
        Try

            ' IntPtr.Size is 8 in a 64-bit process and 4 in a 32-bit one. A 64-bit process reads
            ' the Wow6432Node view first and falls back to the native key further down when no
            ' instance entry is found there.
            If System.IntPtr.Size = 8 Then
                If dirDebugMessages.Exists Then MsgBox("64 bit machine")
                blnSet64BitConfigIsSet = True
                strRegLocation = "SOFTWARE\Wow6432Node\Microsoft\Microsoft SQL Server\Instance Names\SQL"
                strInstallationPath = "SOFTWARE\Wow6432Node\Microsoft\Microsoft SQL Server\"
            ElseIf System.IntPtr.Size = 4 Then
                If dirDebugMessages.Exists Then MsgBox("32 bit machine")
                strRegLocation = "SOFTWARE\Microsoft\Microsoft SQL Server\Instance Names\SQL"
                strInstallationPath = "SOFTWARE\Microsoft\Microsoft SQL Server\"
                blnSet32BitConfigIsSet = True
            End If

            ' Without the ini nothing else runs; the Else at the end reports the missing file and
            ' returns False.
            ffile = New FileInfo(strIniFile)
            If dirDebugMessages.Exists Then MsgBox("Check if " & strIniFile & " exists.")
            If ffile.Exists Then
                If dirDebugMessages.Exists Then MsgBox(strIniFile & " exists.")
                'OK - the ini file exists - so work out the Default path and insert this into the ini if it is not already there

                'Get Server name and retrieve path/UNC path. This option caters for servers where the installation has been done again.

                strServer = ""
                strServer = GetServerNameFromINIFile(strIniFile)

                strDefaultSQLServerBackupPath = ""
                strDefaultSQLServerBackupUNCPath = ""

                If dirDebugMessages.Exists Then MsgBox("Read SQL Server Default Backup path from " & strIniFile)
                ' The ini values are used when present. The registry lookup below runs only when
                ' SQLServerDefaultBackupPath is empty or absent, and when it succeeds its results
                ' are written back, so later runs skip it.
                strDefaultSQLServerBackupPath = GetSQLServerDefaultBackupPath(strIniFile)
                strDefaultSQLServerBackupUNCPath = GetSQLServerDefaultBackupUNCPath(strIniFile)

                If strDefaultSQLServerBackupPath = "" Then

                    If dirDebugMessages.Exists Then MsgBox("SQL Server Default Backup path does not exist in " & strIniFile & "." & vbCrLf & "Attempt to read from local machine. This will only work on a Standalone installation.")

                    ' Takes the instance part of the Datasource value: "PC1\SQLEXPRESS" gives
                    ' "SQLEXPRESS". With no backslash IndexOf returns -1 and Substring(0) keeps
                    ' the whole name, so a plain server name is looked up as if it were the
                    ' instance.
                    lngPos = strServer.IndexOf("\")  'this deals with the instance

                    If dirDebugMessages.Exists Then MsgBox("Before strInstance = strServer.Substring(lngPos + 1)")
                    strInstance = strServer.Substring(lngPos + 1)
                    If dirDebugMessages.Exists Then MsgBox("After strInstance = strServer.Substring(lngPos + 1)")

                    If dirDebugMessages.Exists Then MsgBox("Get SQL Sever Installation path from registry")
                    ' The value found under Instance Names\SQL is used below as a subkey name
                    ' under the Microsoft SQL Server key. A missing key or value comes back as
                    ' Nothing, which VB compares equal to "", so the chain tries the named
                    ' instance, then MSSQLSERVER, then SQLEXPRESS.
                    strInstanceInstallationPath = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\" & strRegLocation, strInstance, Nothing)
                    If strInstanceInstallationPath = "" Then
                        strInstanceInstallationPath = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\" & strRegLocation, "MSSQLSERVER", Nothing)
                    End If
                    If strInstanceInstallationPath = "" Then
                        strInstanceInstallationPath = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\" & strRegLocation, "SQLEXPRESS", Nothing)
                    End If


                    ' Reached only in a 64-bit process with no match in the Wow6432Node view. It
                    ' repeats the same three lookups in the native view, and strInstallationPath
                    ' is switched too, so the BackupDirectory read below uses the native path as
                    ' well.
                    If blnSet64BitConfigIsSet And strInstanceInstallationPath = "" Then
                        If dirDebugMessages.Exists Then MsgBox("Check if using 2008")
                        strRegLocation = "SOFTWARE\Microsoft\Microsoft SQL Server\Instance Names\SQL"
                        strInstallationPath = "SOFTWARE\Microsoft\Microsoft SQL Server\"
                        strInstanceInstallationPath = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\" & strRegLocation, strInstance, Nothing)
                        If strInstanceInstallationPath = "" Then
                            strInstanceInstallationPath = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\" & strRegLocation, "MSSQLSERVER", Nothing)
                        End If
                        If strInstanceInstallationPath = "" Then
                            strInstanceInstallationPath = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\" & strRegLocation, "SQLEXPRESS", Nothing)
                        End If

                        If dirDebugMessages.Exists Then If strInstanceInstallationPath <> "" Then MsgBox("Using SQL Server 2008")

                    End If

                    If dirDebugMessages.Exists Then MsgBox("Get backup path from registry")
                    ' Reads BackupDirectory from <instance subkey>\MSSQLSERVER. If no instance
                    ' subkey was found, the key path lacks it, the read returns Nothing, and the
                    ' Else below skips the UNC derivation and the ini writes.
                    strDefaultSQLServerBackupPath = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\" & strInstallationPath & strInstanceInstallationPath & "\MSSQLSERVER", "BackupDirectory", Nothing)
                    If dirDebugMessages.Exists Then
                        MsgBox("strInstanceInstallationPath = " & strInstanceInstallationPath)
                        MsgBox("strDefaultSQLServerBackupPath = " & strDefaultSQLServerBackupPath)
                    End If


                    If strDefaultSQLServerBackupPath <> "" Then
                        If dirDebugMessages.Exists Then MsgBox("Get machine name")
                        strMachineName = System.Environment.MachineName
                        If dirDebugMessages.Exists Then MsgBox("machine name = " & strMachineName)
                        If dirDebugMessages.Exists Then MsgBox("lngPos = strDefaultSQLServerBackupPath.IndexOf(' \ ')")
                        ' Builds a UNC form of the backup folder. With BackupDirectory
                        ' "D:\Data\MSSQL\Backup" on machine PC1, the text after the first
                        ' backslash is "Data\MSSQL\Backup", giving "\\PC1\Data\MSSQL\Backup". The
                        ' MSSQL search below then cuts it to "\\PC1\MSSQL\Backup\", and the local
                        ' path becomes "D:\Data\MSSQL\Backup\".
                        lngPos = (strDefaultSQLServerBackupPath.IndexOf("\"))
                        If dirDebugMessages.Exists Then MsgBox("strDefaultSQLServerBackupUNCPath = strDefaultSQLServerBackupPath.Substring(lngPos + 1)")
                        strDefaultSQLServerBackupUNCPath = strDefaultSQLServerBackupPath.Substring(lngPos + 1)
                        If dirDebugMessages.Exists Then MsgBox("strDefaultSQLServerBackupUNCPath = \\ & strMachineName & \ & strDefaultSQLServerBackupUNCPath")
                        strDefaultSQLServerBackupUNCPath = "\\" & strMachineName & "\" & strDefaultSQLServerBackupUNCPath
                        If dirDebugMessages.Exists Then MsgBox("lngPos = strDefaultSQLServerBackupUNCPath.IndexOf(MSSQL.)")
                        lngPos = (strDefaultSQLServerBackupUNCPath.IndexOf("MSSQL"))
                        ' The cut treats the folder from MSSQL onward as shared under that name on
                        ' this machine. When MSSQL is not found, neither value gains its trailing
                        ' backslash here; later code adds one where it is needed.
                        If lngPos > 0 Then
                            strDefaultSQLServerBackupUNCPath = strDefaultSQLServerBackupUNCPath.Substring(lngPos)
                            strDefaultSQLServerBackupUNCPath = "\\" & strMachineName & "\" & strDefaultSQLServerBackupUNCPath

                            strDefaultSQLServerBackupPath = strDefaultSQLServerBackupPath & "\"
                            strDefaultSQLServerBackupUNCPath = strDefaultSQLServerBackupUNCPath & "\"

                        End If
                        If dirDebugMessages.Exists Then MsgBox("After setting default backup folder variables")

                        If dirDebugMessages.Exists Then MsgBox("Write SQL default backup path and UNC to payroll.ini")
                        ' WriteToINIFile rewrites the whole ini for each key, so these two calls
                        ' rewrite it twice. The next backup reads the values back through
                        ' GetSQLServerDefaultBackupPath and GetSQLServerDefaultBackupUNCPath.
                        WriteToINIFile(strIniFile, "SQLServerDefaultBackupPath", strDefaultSQLServerBackupPath)
                        WriteToINIFile(strIniFile, "SQLServerDefaultBackupUNCPath", strDefaultSQLServerBackupUNCPath)
                        If dirDebugMessages.Exists Then MsgBox("Finished Writing SQL default backup path and UNC to payroll.ini")
                        If dirDebugMessages.Exists Then MsgBox("Successfully retrieved SQL Server Default Backup path from local machine." & strIniFile & "." & vbCrLf & "Write details away to " & strIniFile & " ready for use next time a backup is made.")


                        ' Finds the folder that holds the MSSQL part of the backup path. For
                        ' "D:\Data\MSSQL\Backup\", strConfigFile is "D:\Data\", the rest is
                        ' "MSSQL\Backup\" and its first segment is "MSSQL", so "D:\Data\MSSQL" is
                        ' passed, in quotes, to SetFolderAttributes.exe beside this program.
                        ' Process.Start does not wait, so the backup goes on while that program
                        ' runs.
                        lngPos = (strDefaultSQLServerBackupPath.IndexOf("MSSQL"))

                        If lngPos > 0 Then

                            strConfigFile = strDefaultSQLServerBackupPath.Substring(0, lngPos)
                            strSubDefaultBackupPath = strDefaultSQLServerBackupPath.Substring(lngPos)
                            lngPos = strSubDefaultBackupPath.IndexOf("\")
                            strSubDefaultUNCPath = strSubDefaultBackupPath.Substring(0, lngPos)
                            strSetFolderAttributesFolder = strConfigFile & strSubDefaultUNCPath
                            strOptions = ""
                            strSetupPath = AppDomain.CurrentDomain.BaseDirectory
                            strOptions = strSetupPath & "SetFolderAttributes.exe"

                            psiProcess = Process.Start(strOptions, Chr(34) & strSetFolderAttributesFolder & Chr(34))

                        Else

                        End If

                    Else
                        blnOK2 = True
                    End If

                Else

                End If
                ' Everything from here runs whether the default paths came from the ini, the
                ' registry or neither; an empty default path only matters if the first backup
                ' attempt fails.
                If dirDebugMessages.Exists Then MsgBox("Default SQL Backup Directory =" & strDefaultSQLServerBackupPath)
                If dirDebugMessages.Exists Then MsgBox("Default SQL Backup Directory as UNC Path =" & strDefaultSQLServerBackupUNCPath)

                'Following lot is always done.


                With prgBar
                    .Minimum = 0
                    .Maximum = 100
                    .Value = 50
                    .Visible = True
                End With

                lblProgress.Text = "Connecting to Database. Please Wait."
                lblProgress.Refresh()

                'Connect to Server
                svr = New Server(strServer)
                prgBar.Value = 60

                If dirDebugMessages.Exists Then MsgBox("About to connect to server " & strServer)
                ' ConnectToDatabase only configures the login on svr, and SMO opens the connection
                ' when the server object is first used. A bad login therefore shows up when
                ' SqlBackup runs inside Backup, as a failed attempt.
                If ConnectToDatabase(svr, strServer, 5) Then
                    prgBar.Value = 70
                    If dirDebugMessages.Exists Then MsgBox("Connection successful")

                    strDatabaseName = GetDatabaseNameFromINIFile(strIniFile)

                    ' Ensures the default folder ends in a backslash, because Backup joins folder
                    ' and file name by plain concatenation; an empty value stays empty.
                    If Not strDefaultSQLServerBackupPath = "" Then

                        If Not strDefaultSQLServerBackupPath.ToString.EndsWith("\") Then
                            strDefaultSQLServerBackupPath = strDefaultSQLServerBackupPath & "\"
                        Else
                        End If
                    End If
                    prgBar.Value = 100

                    If dirDebugMessages.Exists Then MsgBox("Successfully selected database")

                    prgBar.Value = 100
                    If dirDebugMessages.Exists Then MsgBox("Read backup path in payroll.ini")
                    strAppPath = strSetupPath

                    ' GetBackupPath supplies the folder the save dialog opens in. It uses the
                    ' ini's BackupPath, or else the program folder, and adds "Backups" unless the
                    ' marker line is present or the path already contains that word.
                    strBackupPath = GetBackupPath(strAppPath, strIniFile, strSetupPath)
                    strPath = strBackupPath
                    If dirDebugMessages.Exists Then MsgBox("backup path = " & strBackupPath)
                    strBackupFile = MakeStringFromDateTime()

                    ' The default name is PAYROLL1718_ plus the yyyy-MM-dd@HHmmss timestamp and
                    ' ".bak"; the user may change it in the dialog.
                    strNewBackupName = "PAYROLL" & mstr_TAX_YEAR & "_" & strBackupFile & ".bak"

                    If dirDebugMessages.Exists Then MsgBox("Display dialog box for selecting path")
                    With dlgSaveFile
                        .Title = "Backup Database"
                        .InitialDirectory = strBackupPath
                        .DefaultExt = ".bak"
                        .FileName = strNewBackupName
                        .Filter = "(*.bak)|*.bak|All Files(*.*)|*.*"

                        ' The chosen full name is split into a folder and a bare file name.
                        ' GetPathFromFileSpec keeps everything up to the last backslash, including
                        ' it ("C:\Backups\x.bak" gives "C:\Backups\"). The append below therefore
                        ' only happens for a name without a backslash, where the folder comes back
                        ' empty.
                        If .ShowDialog = Windows.Forms.DialogResult.OK Then
                            strNewBackupName = .FileName
                            strBackupPath = GetPathFromFileSpec(strNewBackupName)
                            If dirDebugMessages.Exists Then MsgBox("strBackupPath=" & strBackupPath)

                            If strBackupPath.ToString.EndsWith("\") Then

                            Else
                                strBackupPath = GetPathFromFileSpec(strNewBackupName) & "\"
                                If dirDebugMessages.Exists Then MsgBox("strBackupPath=" & strBackupPath)
                            End If

                            strNewBackupName = GetFileNameFromFileSpec(strNewBackupName)
                            If dirDebugMessages.Exists Then MsgBox("strBackupFile=" & strNewBackupName)

                            blnPathSelected = True
                        Else
                            blnPathSelected = False
                            ' Cancelling makes the function return False without setting
                            ' mblnBackupFailed, so BackupStart does not retry.
                            blnOK = False
                        End If
                        .Dispose()
                    End With
                    If dirDebugMessages.Exists Then MsgBox("After displaying dialog box for selecting path")

                    Me.Refresh()

                    If blnPathSelected Then
                        ' GetPathRoot("C:\Backups\") is "C:\", which is cut to "C:". For a UNC
                        ' folder such as "\\srv\share\", the root is "\\srv\share" and the cut
                        ' leaves "\\".
                        strDriveLetter = Path.GetPathRoot(strBackupPath)
                        strDriveLetter = strDriveLetter.ToString.Substring(0, 2)
                        strDefaultUNCPath = LetterToUNC(strDriveLetter)

                        If strDefaultUNCPath = "Drive Letter Not Found" Then
                            blnDefaultSQLServerBackupFolderExists = False
                        Else
                            blnDefaultSQLServerBackupFolderExists = True
                        End If

                        lblProgress.Text = "Backing up Database. Please Wait."
                        lblProgress.Refresh()

                        Cursor.Current = Cursors.WaitCursor
                        If dirDebugMessages.Exists Then MsgBox("Before first backup attempt")

                        ' The first attempt writes straight into the chosen folder. SQL Server
                        ' itself writes the backup file, so a folder the server cannot reach fails
                        ' here and leads to the second attempt.
                        If Not Backup(svr, strDatabaseName, strBackupPath, strNewBackupName) Then ' backup to the user defined folder
                            If dirBackupPause.Exists Then MsgBox("Backup failed to backup to specified backup directory." & vbCrLf & "Try a second attempt. This time backup to the default sql server backup folder" & vbCrLf & " then copy to the user specified backup folder.")
                            If dirDebugMessages.Exists Then MsgBox("Backup failed to backup to specified backup directory." & vbCrLf & "Try a second attempt. This time backup to the default sql server backup folder" & vbCrLf & " then copy to the user specified backup folder.")

                            If dirDebugMessages.Exists Then MsgBox("Before second backup attempt")
                            ' The second attempt writes into the server's default backup folder
                            ' under the same file name. Passing True makes Backup show its
                            ' permission and SMO messages if it fails.
                            If Not Backup(svr, strDatabaseName, strDefaultSQLServerBackupPath, strNewBackupName, True) Then 'backup to the default sql server backup folder
                                If dirDebugMessages.Exists Then MsgBox("After second backup attempt")

                                MsgBox("Backup failed.")

                                'allow user to continue unhindered
                                'configuration may need rectifying.

                                If strDefaultSQLServerBackupPath = "" Or strDefaultSQLServerBackupPath = "\" Then
                                    MsgBox("Please Run the following Program BackupConfiguration.exe on your server and update the Payroll.ini file with these details.")

                                Else
                                    MsgBox("The backup failed because the folder " & strDefaultSQLServerBackupPath & " is not shared with the correct permissions. ")
                                End If
                                blnOK = False
                                ' Only this outcome sets the flag, so only a double failure makes
                                ' BackupStart run the whole backup again.
                                mblnBackupFailed = True
                            Else        'backup to the sql server backup folder was successful, so now copy the backup to the user selected backup folder
                                If dirDebugMessages.Exists Then MsgBox("Second backup attempt succeeded. It has backed up the database into the default sql server backup folder." & vbCrLf & "Now try copying the database from there to the user specified backup folder.")
                                strDriveLetter = Path.GetPathRoot(strDefaultSQLServerBackupPath)


                                strTargetDriveLetter = ""
                                ' The default folder is reached through its UNC share, because the
                                ' copy runs on this machine while the server wrote the file into
                                ' its own local folder.
                                If strDefaultSQLServerBackupUNCPath.EndsWith("\") Then
                                Else
                                    If dirDebugMessages.Exists Then MsgBox("strDefaultSQLServerBackupUNCPath needs a backslash adding")
                                    strDefaultSQLServerBackupUNCPath = strDefaultSQLServerBackupUNCPath & "\"
                                End If

                                'strDefaultSQLServerBackupUNCPath now ends with a backslash, so now add the backupfile to it 
                                strSourceFileSpec = strDefaultSQLServerBackupUNCPath & strNewBackupName

                                fileBackup = New FileInfo(strSourceFileSpec)

                                ' strBackupPath ends with a backslash at this point, so plain
                                ' concatenation gives the full target name.
                                strTargetFileSpec = strBackupPath & strNewBackupName

                                lblProgress.Text = "Copying Database. Please Wait."
                                lblProgress.Refresh()
                                prgBar.Value = 75
                                If dirDebugMessages.Exists Then MsgBox("strSource = " & strSourceFileSpec)
                                If dirDebugMessages.Exists Then MsgBox("strTarget = " & strTargetFileSpec)

                                ' TimeDelay(1) waits about one second while keeping the form
                                ' responsive before the copy starts.
                                TimeDelay(1)
                                ' CopyFiles leaves an existing target alone and still returns
                                ' True, so a file of the same name already in the chosen folder is
                                ' reported as a completed backup. If the copy fails, the backup
                                ' stays in the default folder and this function still returns
                                ' True.
                                If CopyFiles(strSourceFileSpec, strTargetFileSpec) Then
                                    prgBar.Value = 90
                                    TimeDelay(1)
                                    prgBar.Value = 100
                                    MsgBox("Backup complete.")
                                    prgBar.Value = 0
                                Else
                                    If dirDebugMessages.Exists Then MsgBox("The file " & strSourceFileSpec & " could not be copied to " & strTargetFileSpec)
                                    MsgBox("File could not be backed up to " & strTargetFileSpec & ". It has been backed up to " & strSourceFileSpec)
                                    MsgBox("Check that the folder " & strDefaultSQLServerBackupUNCPath & " exists and is shared.")
                                End If

                            End If

                        Else
                            MsgBox("Backup complete.")
                            prgBar.Value = 0
                        End If
                    End If

                Else
                    prgBar.Value = 0
                    MsgBox("Could not connect to database.")
                    blnOK = False
                End If

            Else
                prgBar.Value = 0
                MsgBox("The backup has failed because " & strIniFile & " is missing. Please restore this file.")
                blnOK = False
            End If
        Catch Excep As Exception
            blnOK = False
            ' Any message containing FAILED TO CONNECT, in any letter case, gets the shorter
            ' connection text instead.
            If Excep.Message.ToString.ToUpper.Contains("FAILED TO CONNECT") Then
                MsgBox("Could not connect to database. Please try again.")
            Else
                MsgBox(Excep.Message)
            End If

        Finally
            ffile = Nothing
            svr = Nothing
            ' Runs even after a cancel or failure. strBackupPath then holds the GetBackupPath
            ' result, the folder the user chose, or "" if the run stopped before either was read.
            ' WriteToINIFile changes nothing when the ini does not exist.
            WriteToINIFile(strIniFile, "BackupPath", strBackupPath)
            Me.Cursor = curPrev
            lblProgress.Text = ""
            prgBar.Value = 0
            Me.Refresh()
            BackupDatabase = blnOK
        End Try


    End Function


    ''' <summary>
    ''' Returns the text after the last backslash by repeatedly dropping everything up to the first
    ''' one. "C:\Backups\a.bak" becomes "Backups\a.bak", then "a.bak", where InStr finds none and
    ''' the loop ends. A name with no backslash comes back unchanged.
    ''' </summary>
    Public Function GetFileNameFromFileSpec(ByVal vstrFileSpec As String) As String
        Dim lngPos As Integer
        Dim strBackupFile As String = ""

        Try
            strBackupFile = vstrFileSpec
            lngPos = 1
            Do While lngPos > 0
                lngPos = InStr(1, strBackupFile, "\")
                If lngPos > 0 Then
                    strBackupFile = Mid(strBackupFile, lngPos + 1)
                End If
            Loop
        Catch Excep As Exception
        Finally
            GetFileNameFromFileSpec = strBackupFile
        End Try
    End Function
    ''' <summary>
    ''' Collects each segment up to and including a backslash, so the result is the folder with its
    ''' trailing backslash. "C:\Backups\a.bak" adds "C:\", then "Backups\", and returns
    ''' "C:\Backups\". InStr is 1-based, so Substring(0, lngPos) takes exactly one segment and its
    ''' backslash; with no backslash at all the result is "".
    ''' </summary>
    Public Function GetPathFromFileSpec(ByVal vstrFileSpec As String) As String
        Dim lngPos As Integer
        Dim strBackupPath As String = ""
        Dim strFileName As String

        Try
            strBackupPath = ""
            strFileName = ""

            lngPos = 1
            Do While lngPos > 0
                lngPos = InStr(1, vstrFileSpec, "\")
                If lngPos > 0 Then
                    strBackupPath = strBackupPath & vstrFileSpec.Substring(0, lngPos)

                    vstrFileSpec = Mid(vstrFileSpec, lngPos + 1)

                End If
            Loop
        Catch Excep As Exception
        Finally
            GetPathFromFileSpec = strBackupPath
        End Try
    End Function
    ''' <summary>
    ''' Copies only when the target does not exist; an existing target is left as it is and still
    ''' counts as success. UIOption.AllDialogs shows the Windows copy progress and error dialogs.
    ''' UICancelOption.DoNothing makes a user cancel return normally instead of throwing, so a
    ''' cancelled copy also returns True. Any exception returns False.
    ''' </summary>
    Public Function CopyFiles(ByVal vstrSource As String, _
        ByVal vstrTarget As String) As Boolean
        Dim blnOK As Boolean = False

        Try
            If Not My.Computer.FileSystem.FileExists(vstrTarget) Then
                My.Computer.FileSystem.CopyFile(vstrSource, vstrTarget, Microsoft.VisualBasic.FileIO.UIOption.AllDialogs, Microsoft.VisualBasic.FileIO.UICancelOption.DoNothing)

            End If
            blnOK = True

        Catch e As Exception
            If dirDebugMessages.Exists Then

                MsgBox("An error occured copying the backup file to the required location.")
                MsgBox(e.Message.ToString)
                MsgBox(e.InnerException.ToString)
            End If

            blnOK = False
        Finally
            CopyFiles = blnOK
        End Try

    End Function

    ''' <summary>
    ''' Hands the login setup to Connect and returns False only if Connect throws. Connect catches
    ''' its own exceptions, and its Boolean result is not read here. No connection is opened yet;
    ''' SMO connects when the server object is first used.
    ''' </summary>
    Public Function ConnectToDatabase(ByRef rsvr As Server, ByVal vstrServer As String, ByVal vlngAttempts As Long) As Boolean
        Dim blnResult As Boolean = True
        Try
            Connect(rsvr, vstrServer)
        Catch e As Exception
            blnResult = False
        Finally
            ConnectToDatabase = blnResult
        End Try
    End Function


    ''' <summary>
    ''' Sets the connection context of the given SMO server. When
    ''' mblnConnectUsingSQLServerAuthentication is True it uses a SQL login, taking the ini's UserID
    ''' or falling back to sa when that key is empty or absent. Otherwise it uses an integrated
    ''' Windows login. It only assigns properties and does not contact the server.
    ''' </summary>
    Public Function Connect(ByRef rsvr As Server, vstrServer As String) As Boolean
        Dim blnOK As Boolean = False
        Dim strSetupPath, strIniFile As String
        Dim strUserID As String
        Try
            With rsvr
                strSetupPath = AppDomain.CurrentDomain.BaseDirectory
                strIniFile = strSetupPath & "datafiles\payroll.ini"
                If mblnConnectUsingSQLServerAuthentication Then
                    .ConnectionContext.LoginSecure = False
                    strUserID = GetUserIDFromINIFile(strIniFile)
                    If strUserID = "" Then
                        .ConnectionContext.Login = "sa"
                    Else
                        .ConnectionContext.Login = strUserID
                    End If
                    .ConnectionContext.Password = "YOUR_SQL_PASSWORD"

                Else
                    .ConnectionContext.LoginSecure = True
                End If

                blnOK = True
            End With
        Catch e As Exception
            blnOK = False
        Finally
            Connect = blnOK
        End Try

    End Function
    ''' <summary>
    ''' Backs up the whole database to vstrBackupPath &amp; vstrBackupFile, so the folder must end
    ''' with a backslash. It returns True when SqlBackup completes. An SMO failure returns False,
    ''' with a message only on the second attempt or when the debug folder exists; any other
    ''' exception returns False after showing its message.
    ''' </summary>
    Public Function Backup(ByRef vsvr As Server, ByVal vstrDatabase As String, ByVal vstrBackupPath As String, ByVal vstrBackupFile As String, Optional ByVal vblnSecondAttempt As Boolean = False) As Boolean
        Dim bkp As Microsoft.SqlServer.Management.Smo.Backup
        Dim strBackupFileSpec As String
        Dim blnOK As Boolean
        Dim strErrorMessage As String

        If dirDebugMessages.Exists Then MsgBox("Start of Backup function")

        If dirDebugMessages.Exists Then MsgBox("After Dim statements")
        Try

            blnOK = True


            ' The bar is reset to 1% before the run, and ProgressEventHandler moves it from there.
            With prgBar
                .Minimum = 0
                .Maximum = 100
                .Value = 1
                .Visible = True
            End With

            strBackupFileSpec = vstrBackupPath & vstrBackupFile

            If dirDebugMessages.Exists Then MsgBox("Before bkp = New Microsoft.SqlServer.Management.Smo.Backup")

            bkp = New Microsoft.SqlServer.Management.Smo.Backup

            If dirDebugMessages.Exists Then MsgBox("After bkp = New Microsoft.SqlServer.Management.Smo.Backup")

            If dirDebugMessages.Exists Then MsgBox("strBackupFileSpec = " & strBackupFileSpec)

            bkp.Devices.AddDevice(strBackupFileSpec, DeviceType.File)

            If dirDebugMessages.Exists Then MsgBox("bkp.Database " & vstrDatabase)

            ' A name stored in the ini with surrounding double quotes has every quote character
            ' removed; a quote at one end only is kept.
            If vstrDatabase.ToString.StartsWith(Chr(34)) And vstrDatabase.ToString.EndsWith(Chr(34)) Then
                vstrDatabase = vstrDatabase.Replace(Chr(34), "")
            End If


            bkp.Database = vstrDatabase

            bkp.Action = BackupActionType.Database
            ' Initialize = True makes the backup overwrite any backup sets already in the file
            ' rather than append to them.
            bkp.Initialize = True

            ' PercentComplete fires every 10 percent. A new Backup object is created on each call,
            ' so the handler is attached once per backup.
            bkp.PercentCompleteNotification = 10
            AddHandler bkp.PercentComplete, AddressOf ProgressEventHandler


            ' The call blocks until the backup ends, and the progress events update prgBar
            ' meanwhile.
            bkp.SqlBackup(vsvr)

            bkp = Nothing

        Catch mrg As SmoException
            If dirDebugMessages.Exists Then
                MsgBox("*** Microsoft.SqlServer.Management.Smo.SmoException ***")
                MsgBox("*** SmoExceptionType = " & mrg.SmoExceptionType.ToString & " ***")
                MsgBox("*** InnerException = " & mrg.InnerException.ToString & " ***")
                MsgBox("*** Message = " & mrg.Message.ToString & " ***")
            End If

            ' Only the second attempt shows these messages. On the first attempt a failure is
            ' silent apart from debug output, because BackupDatabase goes on to its fallback.
            If vblnSecondAttempt Then
                If mrg.SmoExceptionType.ToString.ToUpper.Contains("FAILED.EXCEPTION") Then
                    strErrorMessage = "Unable to backup to the selected destination." & vbCrLf & vbCrLf & "Please ensure you have the appropriate permissions for this folder or select a new destination folder for the backup."
                    MsgBox(strErrorMessage)
                End If


                If System.IntPtr.Size = 8 Then
                    If mrg.SmoExceptionType.ToString.ToUpper.Contains("COULD NOT LOAD") And mrg.SmoExceptionType.ToString.ToUpper.Contains("BATCHPARSER") Then
                        strErrorMessage = "Microsoft SQL Server 2005 Management Objects Collection (SMO) needs to be installed for a 64 bit machine." & vbCrLf & vbCrLf &
                        "This can be downloaded from the SQL Server Management Objects link on http://www.payroll-support.example/support/utilities.aspx"
                        MsgBox(strErrorMessage)
                    End If
                End If
            End If

            blnOK = False
        Catch Excep As Exception
            MsgBox(Excep.Message)

            blnOK = False
        Finally
            bkp = Nothing
            Backup = blnOK
            If dirDebugMessages.Exists Then MsgBox("End of Backup function")
        End Try
    End Function
    ''' <summary>
    ''' Receives PercentComplete from both backups and restores and copies the percentage into the
    ''' bar, whose 0 to 100 range is set before each run.
    ''' </summary>
    Private Sub ProgressEventHandler(ByVal sender As Object, ByVal e As PercentCompleteEventArgs)
        prgBar.Value = e.Percent
    End Sub
    ''' <summary>
    ''' Restores the database named in the ini from a file the user picks, overwriting the live
    ''' database. It first tries the file where it lies. If that fails, it copies the file into the
    ''' server's default backup folder under a unique name, restores from the copy, and deletes the
    ''' copy only after success. The Finally records the outcome in the ini under RestoredFile.
    ''' </summary>
    Public Sub RestoreDatabase()

        Dim bkp As New Microsoft.SqlServer.Management.Smo.Backup
        Dim blnOK As Boolean
        Dim curPrev As Cursor
        Dim strPath, strBackupPath As String
        Dim fileBackup As FileInfo
        Dim fileTempBackup As FileInfo
        Dim rst As Microsoft.SqlServer.Management.Smo.Restore = New Microsoft.SqlServer.Management.Smo.Restore
        Dim strDatabase As String
        Dim arrErrors As Array
        Dim intAttempts As Integer
        Dim strServer As String
        Dim svr As Server
        Dim strBackupFileName As String
        Dim strTempBackupFile As String
        Dim strSourceBackupFile As String
        Dim strSetupPath As String
        Dim strIniFile As String
        Dim strDefaultSQLServerBackupUNCPath As String
        Dim strDefaultSQLServerBackupPath As String
        Dim strUNCBackupFileSpec As String
        Dim strBackupFileSpec As String
        Dim blnDatabaseRestored As Boolean

        blnDatabaseRestored = False

        curPrev = Me.Cursor
        Cursor.Current = Cursors.WaitCursor
        strSetupPath = AppDomain.CurrentDomain.BaseDirectory
        strIniFile = strSetupPath & "datafiles\payroll.ini"
        strDefaultSQLServerBackupUNCPath = ""
        strSourceBackupFile = ""
        strTempBackupFile = ""
        strBackupFileName = ""


        Try
            fileBackup = New FileInfo(strIniFile)
            If fileBackup.Exists Then
                strServer = ""

                strServer = GetServerNameFromINIFile(strIniFile)


                prgBar.Minimum = 0
                prgBar.Maximum = 100
                prgBar.Value = 75
                prgBar.Visible = True

                'Connect to Server
                lblProgress.Text = "Connecting to Database. Please Wait."
                lblProgress.Refresh()
                svr = New Server(strServer)
                ' As in BackupDatabase, this only configures the login, so a connection failure
                ' appears as a failed Restore call.
                If ConnectToDatabase(svr, strServer, 5) Then
                    prgBar.Value = 100
                    strDatabase = GetDatabaseNameFromINIFile(strIniFile)

                    strBackupPath = strSetupPath
                    ' The open dialog starts in the same folder the backup dialog uses.
                    strBackupPath = GetBackupPath(strBackupPath, strIniFile, strSetupPath)

                    lblProgress.Text = "Restoring Database. Please Wait."
                    lblProgress.Refresh()

                    prgBar.Value = 0
                    strSourceBackupFile = ""
                    strBackupFileName = ""
                    strUNCBackupFileSpec = ""

                    With dlgOpenFile
                        .Title = "Restore Database"
                        .InitialDirectory = strBackupPath
                        .DefaultExt = ".bak"
                        .FileName = ""
                        .Filter = "(*.bak)|*.bak|All Files(*.*)|*.*"

                        If .ShowDialog = Windows.Forms.DialogResult.OK Then
                            strBackupFileName = .FileName
                            strUNCBackupFileSpec = .FileName
                            strBackupPath = GetPathFromFileSpec(strBackupFileName) & "\"
                            strBackupFileName = GetFileNameFromFileSpec(strBackupFileName)

                            blnOK = True
                        Else
                            blnOK = False
                        End If
                        .Dispose()
                    End With
                    Me.Refresh()
                    If blnOK Then
                        strSourceBackupFile = strUNCBackupFileSpec
                        ' A fresh DirectoryInfo re-checks the folder; an existing instance keeps
                        ' the Exists value it first read.
                        dirDebugMessages = New DirectoryInfo(strSetupPath & "backup msg")

                        If dirDebugMessages.Exists Then MsgBox("Restore from " & strSourceBackupFile)

                        'Restore from user defined directory

                        If Not Restore(strSourceBackupFile, strDatabase, svr) Then

                            strTempBackupFile = strSourceBackupFile

                            'have a go at restoring from default backup folder

                            strDefaultSQLServerBackupUNCPath = GetSQLServerDefaultBackupUNCPath(strIniFile)
                            ' The stored UNC path is used as it stands, so it needs its trailing
                            ' backslash, which BackupDatabase adds when it derives the path.
                            ' ToString("N") gives 32 hex digits without hyphens, so the copy is
                            ' named <32 hex digits>_<chosen file name>.
                            strBackupFileSpec = strDefaultSQLServerBackupUNCPath & System.Guid.NewGuid().ToString("N") & "_" & strBackupFileName


                            fileTempBackup = New FileInfo(strBackupFileSpec)
                            ' The copy takes a unique name in the default folder, so an existing
                            ' file there is never restored or deleted in its place.
                            If Not CopyFiles(strTempBackupFile, strBackupFileSpec) Then

                            Else

                                ' The second attempt restores from the copy. When the copy fails,
                                ' the empty branch above skips this step without a message, and
                                ' blnDatabaseRestored stays False.
                                strSourceBackupFile = strBackupFileSpec
                                If dirDebugMessages.Exists Then MsgBox("Second restore attempt from " & strSourceBackupFile)
                                If Not Restore(strSourceBackupFile, strDatabase, svr) Then
                                    MsgBox("Restore failed.")

                                Else
                                    blnDatabaseRestored = True

                                    ' The temporary copy is removed only after a successful
                                    ' restore; after a failed one it stays in the default folder.
                                    fileTempBackup.Delete()

                                End If
                            End If
                        Else
                            blnDatabaseRestored = True

                        End If

                    End If


                Else
                    MsgBox("Could not connect to database.")
                End If

            Else
                MsgBox("The restore has failed because " & strIniFile & " is missing. Please restore this file.")
            End If

        Catch Excep As Exception
            If Excep.Message.ToString.ToUpper.Contains("FAILED TO CONNECT") Then
                MsgBox("Could not connect to database. Please try again.")
            Else
                MsgBox(Excep.Message)
            End If

        Finally
            svr = Nothing
            Me.Cursor = curPrev
            lblProgress.Text = ""
            prgBar.Value = 0
            Me.Refresh()

            If blnDatabaseRestored Then
                strBackupFileName = strSourceBackupFile & " on " & Now
            Else
                strBackupFileName = ""
            End If

            WriteToINIFile(strIniFile, "RestoredFile", strBackupFileName)


        End Try
    End Sub

    ''' <summary>
    ''' Restores with ReplaceDatabase = True, so an existing database of that name is overwritten.
    ''' It returns True only when SqlRestore finishes, and it shows "Restore complete" itself. An
    ''' SMO failure shows the message and inner exception and returns False; other exceptions return
    ''' False silently.
    ''' </summary>
    Private Function Restore(ByVal vstrBackupFileSpec As String, ByVal vstrDatabase As String, ByRef rsvr As Server) As Boolean
        Dim rst As Microsoft.SqlServer.Management.Smo.Restore = New Microsoft.SqlServer.Management.Smo.Restore
        Dim blnOK As Boolean

        Try
            With rst
                Dim strBackupFileSpec As String = vstrBackupFileSpec

                .Devices.AddDevice(strBackupFileSpec, DeviceType.File)

                .Database = vstrDatabase
                .ReplaceDatabase = True

                .PercentCompleteNotification = 10
                AddHandler .PercentComplete, AddressOf ProgressEventHandler

                .SqlRestore(rsvr)
                blnOK = True
                MsgBox("Restore complete")
            End With

        Catch mrg As SmoException

            MsgBox(mrg.Message.ToString & If(mrg.InnerException Is Nothing, "", vbCrLf & vbCrLf & mrg.InnerException.ToString))
            If dirDebugMessages.Exists Then
                MsgBox("*** Microsoft.SqlServer.Management.Smo.SmoException ***")
                MsgBox("*** SmoExceptionType = " & mrg.SmoExceptionType.ToString & " ***")
                MsgBox("*** InnerException = " & mrg.InnerException?.ToString & " ***")
                MsgBox("*** Message = " & mrg.Message.ToString & " ***")
            End If

        Catch Excep As Exception


            blnOK = False
        Finally
            Restore = blnOK
        End Try
    End Function

    Private Sub cmdRestore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRestore.Click

        ' The warning is only shown; nothing in the restore path checks for connected users.
        MsgBox("Please ensure all users are logged out of the Database before restoring.")

        RestoreDatabase()

        If mstrOption = "R" Then
        End If

    End Sub

    ''' <summary>
    ''' Returns the value of the first line starting exactly with "DatabaseName=" (the match is
    ''' case-sensitive), with ".mdf" removed, so "DatabaseName=PAYROLL.mdf" gives "PAYROLL". With no
    ''' such line it returns "". A read error is rethrown after the reader is closed.
    ''' </summary>
    Public Function GetDatabaseNameFromINIFile(ByVal vstrINIFile As String) As String
        Dim strDatabaseName As String = ""
        Dim tstrLine As String
        Dim sr As New StreamReader(vstrINIFile)

        Try
            If File.Exists(vstrINIFile) Then
                Do While sr.Peek <> -1
                    tstrLine = sr.ReadLine
                    If tstrLine.Length >= 13 Then
                        If tstrLine.Substring(0, 13) = "DatabaseName=" Then
                            strDatabaseName = tstrLine.Substring(13)

                            strDatabaseName = strDatabaseName.Replace(".mdf", "")
                            Exit Do
                        End If
                    End If
                Loop
            End If

        Catch ex As Exception
            Throw
        Finally
            sr.Dispose()
            sr.Close()
            sr = Nothing

            GetDatabaseNameFromINIFile = strDatabaseName
        End Try

    End Function

    ''' <summary>
    ''' Same scan for the first line starting with "UserID="; Connect falls back to sa when this
    ''' returns "".
    ''' </summary>
    Public Function GetUserIDFromINIFile(ByVal vstrINIFile As String) As String
        Dim strUserID As String = ""
        Dim tstrLine As String
        Dim sr As New StreamReader(vstrINIFile)

        Try
            If File.Exists(vstrINIFile) Then
                Do While sr.Peek <> -1
                    tstrLine = sr.ReadLine
                    If tstrLine.Length >= 7 Then
                        If tstrLine.Substring(0, 7) = "UserID=" Then
                            strUserID = tstrLine.Substring(7)

                            Exit Do
                        End If
                    End If
                Loop
            End If

        Catch ex As Exception
            Throw
        Finally
            sr.Dispose()
            sr.Close()
            sr = Nothing

            GetUserIDFromINIFile = strUserID
        End Try

    End Function
    ''' <summary>
    ''' The test is case-insensitive and looks only at the first 14 characters, so
    ''' "Authentication=Windows" also matches. The value starts at the fifteenth character and so
    ''' keeps the "=": "AUTHENTICATION=WINDOWS" gives "=WINDOWS". No matching line gives "".
    ''' </summary>
    Public Function GetAuthentication(ByVal vstrINIFile As String) As String
        Dim strAuthentication As String = ""
        Dim tstrLine As String
        Dim sr As New StreamReader(vstrINIFile)

        Try
            If File.Exists(vstrINIFile) Then
                Do While sr.Peek <> -1
                    tstrLine = sr.ReadLine
                    If tstrLine.Length >= 14 Then
                        If tstrLine.Substring(0, 14).ToUpper.Contains("AUTHENTICATION") Then
                            'AUTHENTICATION=SQL SERVER AUTHENTICATION  
                            'AUTHENTICATION=WINDOWS
                            strAuthentication = tstrLine.Substring(14)

                            Exit Do
                        End If
                    End If
                Loop
            End If

        Catch ex As Exception
            Throw
        Finally
            sr.Dispose()
            sr.Close()
            sr = Nothing

            GetAuthentication = strAuthentication
        End Try

    End Function

    ''' <summary>
    ''' Returns the value of the first line starting with "Datasource=" (case-sensitive). The value
    ''' goes unchanged to the SMO Server constructor, so it may name an instance, such as
    ''' PC1\SQLEXPRESS.
    ''' </summary>
    Public Function GetServerNameFromINIFile(ByVal vstrINIFile As String) As String
        Dim strServerName As String = ""

        If dirDebugMessages.Exists Then MsgBox("Start of GetServerNameFromINIFile")
        Dim tstrLine As String
        Dim sr As New StreamReader(vstrINIFile)

        Try
            If File.Exists(vstrINIFile) Then
                Do While sr.Peek <> -1

                    tstrLine = sr.ReadLine
                    If tstrLine.Length >= 11 Then

                        If tstrLine.Substring(0, 11) = "Datasource=" Then
                            strServerName = tstrLine.Substring(11)

                            Exit Do
                        End If
                    End If
                Loop
            End If

        Catch ex As Exception
            Throw
        Finally
            sr.Dispose()
            sr.Close()
            sr = Nothing
            If dirDebugMessages.Exists Then MsgBox("strServerName = " & strServerName)
            If dirDebugMessages.Exists Then MsgBox("End of GetServerNameFromINIFile")
            GetServerNameFromINIFile = strServerName
        End Try

    End Function
    ''' <summary>
    ''' Uses a late-bound Scripting.FileSystemObject, whose GetParentFolderName returns the folder
    ''' without a trailing backslash: "C:\a\b.bak" gives "C:\a".
    ''' </summary>
    Public Function GetFilePath(ByVal filespec) As String
        Dim fso
        fso = CreateObject("Scripting.FileSystemObject")
        GetFilePath = fso.GetParentFolderName(filespec)
    End Function
    ''' <summary>
    ''' FileSystemObject.GetFileName returns the last path component: "C:\a\b.bak" gives "b.bak".
    ''' </summary>
    Public Function GetFileName(ByVal filespec) As String
        Dim fso
        fso = CreateObject("Scripting.FileSystemObject")
        GetFileName = fso.GetFileName(filespec)
    End Function
    ''' <summary>
    ''' The file name with its last extension removed: "C:\a\b.bak" gives "b".
    ''' </summary>
    Public Function GetBaseName(ByVal filespec) As String
        Dim fso
        fso = CreateObject("Scripting.FileSystemObject")
        GetBaseName = Path.GetFileNameWithoutExtension(fso.GetFileName(filespec))
    End Function
    ''' <summary>
    ''' Path.GetExtension gives ".bak", and Mid from position 2 drops the dot, giving "bak"; a name
    ''' with no extension gives "".
    ''' </summary>
    Public Function GetExtensionName(ByVal filespec) As String
        Dim fso
        fso = CreateObject("Scripting.FileSystemObject")
        GetExtensionName = Mid(Path.GetExtension(fso.GetFileName(filespec)), 2)
    End Function

    ''' <summary>
    ''' FileSystemObject.GetDriveName returns the drive part: "C:\a\b.bak" gives "C:".
    ''' </summary>
    Public Function GetDriveLetter(ByVal filespec) As String
        Dim fso
        fso = CreateObject("Scripting.FileSystemObject")
        GetDriveLetter = fso.GetDriveName(filespec)
    End Function




    ''' <summary>
    ''' Same scan as the other readers for the first line starting with "Databasepath=", which has a
    ''' lower-case p and is compared case-sensitively.
    ''' </summary>
    Public Function GetDatabasePathFromINIFile(ByVal vstrINIFile As String) As String
        Dim strDatabasePath As String = ""
        Dim tstrLine As String
        Dim sr As New StreamReader(vstrINIFile)

        Try
            If File.Exists(vstrINIFile) Then
                Do While sr.Peek <> -1

                    tstrLine = sr.ReadLine
                    If tstrLine.Length >= 13 Then

                        If tstrLine.Substring(0, 13) = "Databasepath=" Then
                            strDatabasePath = tstrLine.Substring(13)

                            Exit Do
                        End If
                    End If
                Loop
            End If

        Catch ex As Exception
            Throw
        Finally
            sr.Dispose()
            sr.Close()
            sr = Nothing

            GetDatabasePathFromINIFile = strDatabasePath
        End Try

    End Function


    Private Sub frmBackupAndRestore_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
    End Sub

    Private Sub frmBackupAndRestore_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus
    End Sub


    ''' <summary>
    ''' Runs before Shown, so the debug folder and button state are set before any automatic backup
    ''' or restore starts.
    ''' </summary>
    Private Sub frmBackupAndRestore_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim strArg As String = ""
        Dim strAppPath As String = ""
        strAppPath = AppDomain.CurrentDomain.BaseDirectory

        mblnfirsttime = True

        dirDebugMessages = New DirectoryInfo(strAppPath & "backup msg")

        ' Each argument overwrites the previous one, and the first element is the program path, so
        ' mstrOption ends as the last argument.
        For Each strArg In System.Environment.GetCommandLineArgs()
            mstrOption = strArg
        Next

        Select Case Operation
            Case "B"
                cmdBackup.Visible = False
                cmdRestore.Visible = False

            Case "R"
                cmdBackup.Visible = False
                cmdRestore.Visible = False

            Case Else
                cmdBackup.Visible = True
                cmdRestore.Visible = True

                cmdBackup.Enabled = True
                cmdRestore.Enabled = True


        End Select

        lblProgress.Text = ""

    End Sub

    ''' <summary>
    ''' Formats the local time to the second, so two backups started within the same second get the
    ''' same default name.
    ''' </summary>
    Public Function MakeStringFromDateTime() As String
        Dim retDateTime As String = ""
        Try
            ' "HH" is the 24-hour clock, so times twelve hours apart give different text.
            retDateTime = Format(Now, "yyyy-MM-dd@HHmmss")

        Catch excep As Exception
            Throw
        Finally
            MakeStringFromDateTime = retDateTime
        End Try

    End Function

    ''' <summary>
    ''' Reads every line with no early exit, so the last "BackupPath=" line wins. The marker test
    ''' needs an exact whole-line match. With no BackupPath line, no marker and a program folder of
    ''' "C:\App\", the result is "C:\App\Backups", with no trailing backslash.
    ''' </summary>
    Public Function GetBackupPath(ByRef rstrBackupPath As String, ByVal vstrINIFile As String, ByVal vstrAppPath As String) As String
        Dim strBackupPath As String = ""
        Dim tstrLine As String
        Dim blnPathSetForBackUp As Boolean
        Dim sr As New StreamReader(vstrINIFile)
        Try
            If File.Exists(vstrINIFile) Then
                Do While sr.Peek <> -1
                    tstrLine = sr.ReadLine
                    If tstrLine.Length >= 11 Then
                        If tstrLine.Substring(0, 11) = "BackupPath=" Then
                            strBackupPath = tstrLine.Substring(11)
                        Else
                            If tstrLine = mstrBackUpPath Then
                                blnPathSetForBackUp = True
                            End If
                        End If
                    End If
                Loop
                If strBackupPath.Length = 0 Then strBackupPath = vstrAppPath
                If Not blnPathSetForBackUp And Not strBackupPath.Contains("Backups") And strBackupPath.Length > 0 Then strBackupPath = strBackupPath & "Backups"
            End If

        Catch ex As Exception
            Throw
        Finally
            sr.Dispose()
            sr.Close()
            sr = Nothing

            GetBackupPath = strBackupPath
        End Try
    End Function


    ''' <summary>
    ''' Sets one key by rewriting the whole file, and does nothing when the file does not exist. The
    ''' new content goes to payrollnew.ini in the ini's folder. The original is copied to
    ''' payrollold.ini, and the new file is then copied over the original. It returns True whenever
    ''' it returns normally, and errors are rethrown.
    ''' </summary>
    Public Function WriteToINIFile(ByVal vstrINIFile As String, ByVal vstrKey As String, ByVal vstrValue As String) As Boolean
        Dim sw As StreamWriter
        Dim strLine As String
        Dim colProgramLines As Collection
        Dim blnOK As Boolean
        Dim lngIndex As Long
        Dim strFileSpec, strFileSpecDelete As String

        Dim ffileOLD As FileInfo
        Dim ffile As FileInfo
        Dim lngKeyLen As Long
        Dim blnPathSetForBackUp As Boolean

        blnOK = False
        Try
            'Read Local file into collection
            Dim blnFound As Boolean
            blnFound = False
            colProgramLines = New Collection

            If File.Exists(vstrINIFile) Then
                Dim sr As New StreamReader(vstrINIFile)

                ' Every line that starts with the key text is replaced, case-sensitively and
                ' without needing the "=": key "BackupPath" turns "BackupPath=C:\x\" into
                ' "BackupPath=" plus the new value. A key found on no line is appended at the end.
                lngKeyLen = vstrKey.ToString.Trim.Length

                Do While sr.Peek <> -1
                    strLine = sr.ReadLine
                    If strLine.ToString.Trim = "" Then
                        ' Blank lines are kept as a single space, so the line count and order stay
                        ' the same.
                        colProgramLines.Add(" ")
                    Else
                        If strLine.ToString.Length >= lngKeyLen Then

                            If strLine.Substring(0, lngKeyLen) = vstrKey Then
                                colProgramLines.Add(vstrKey & "=" & vstrValue)
                                blnFound = True
                            Else
                                colProgramLines.Add(strLine)
                            End If

                        Else
                            colProgramLines.Add(strLine)
                        End If
                        If strLine = mstrBackUpPath Then
                            blnPathSetForBackUp = True
                        End If
                    End If

                Loop
                If Not blnFound Then
                    colProgramLines.Add(vstrKey & "=" & vstrValue)
                End If

                sr.Dispose()
                sr.Close()
                sr = Nothing

                strFileSpec = GetPathFromFileSpec(vstrINIFile) & "\" & "payrollnew.ini"


                sw = New StreamWriter(strFileSpec, False)

                For lngIndex = 1 To colProgramLines.Count
                    sw.WriteLine(colProgramLines(lngIndex))
                Next

                'in a case where a backupfile is not set then write it with the most current one
                'this is also assuming an active client otherwise the payroll.ini file may be overwritten in this step
                If Not blnPathSetForBackUp Then
                    ' The marker goes after all other lines, so every ini written here carries it,
                    ' and GetBackupPath then uses the stored BackupPath as it is.
                    sw.WriteLine(mstrBackUpPath)
                End If


                sw.Close()

                ffileOLD = New FileInfo(vstrINIFile)
                ' Clearing read-only first lets the later copy over the original succeed.
                If ffileOLD.IsReadOnly Then
                    ffileOLD.Attributes = FileAttributes.Normal
                End If

                strFileSpecDelete = GetPathFromFileSpec(vstrINIFile) & "\" & "payrollold.ini"
                ' payrollold.ini keeps the content as it was before this write; any earlier
                ' payrollold.ini is overwritten.
                ffileOLD.CopyTo(strFileSpecDelete, True)


                ffile = New FileInfo(strFileSpec)
                strFileSpecDelete = vstrINIFile

                ffile.CopyTo(strFileSpecDelete, True)

            End If

        Catch Excep As Exception

            Throw
        Finally
            WriteToINIFile = True
        End Try

    End Function

    ''' <summary>
    ''' Takes the first database, in collection order, whose name contains vstrDatabase or is
    ''' contained in it (case-sensitive), and returns its PrimaryFilePath with a backslash added.
    ''' When nothing matches, rstrPrimaryPath is left unchanged and the result is False.
    ''' </summary>
    Public Function GetDatabasePrimaryPath(ByRef rsvr As Server, ByVal vstrDatabase As String, ByRef rstrPrimaryPath As String) As Boolean
        Dim sdb As Database
        Dim strDatabaseName As String
        Dim blnOK As Boolean = False

        Try
            For Each sdb In rsvr.Databases
                strDatabaseName = sdb.Name.ToString

                If dirDebugMessages.Exists Then MsgBox(strDatabaseName & "," & vstrDatabase)
                If vstrDatabase.Contains(strDatabaseName) Or strDatabaseName.Contains(vstrDatabase) Then
                    rstrPrimaryPath = sdb.PrimaryFilePath & "\"
                    blnOK = True
                    Exit For
                End If
            Next


        Catch ex As Exception
            blnOK = False
        Finally
            GetDatabasePrimaryPath = blnOK
        End Try

    End Function
    ''' <summary>
    ''' Same scan for the first line starting with "PrimaryDatabasePath=", whose 20 characters are
    ''' the prefix length used.
    ''' </summary>
    Public Function GetPrimaryDatabasePathFromINI(ByVal vstrINIFile As String) As String
        Dim strDatabasePath As String = ""
        Dim tstrLine As String
        Dim sr As New StreamReader(vstrINIFile)

        Try
            If File.Exists(vstrINIFile) Then
                Do While sr.Peek <> -1

                    tstrLine = sr.ReadLine
                    If tstrLine.Length >= 20 Then

                        If tstrLine.Substring(0, 20) = "PrimaryDatabasePath=" Then
                            strDatabasePath = tstrLine.Substring(20)

                            Exit Do
                        End If
                    End If
                Loop
            End If

        Catch ex As Exception
            Throw
        Finally
            sr.Dispose()
            sr.Close()
            sr = Nothing

            GetPrimaryDatabasePathFromINI = strDatabasePath
        End Try

    End Function
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Same scan for the first "SQLServerDefaultBackupPath=" line (27 characters); BackupDatabase
    ''' writes this key after a successful registry lookup.
    ''' </summary>
    Public Function GetSQLServerDefaultBackupPath(ByVal vstrINIFile As String) As String
        Dim strSQLServerDefaultBackupPath As String = ""
        Dim tstrLine As String
        Dim sr As New StreamReader(vstrINIFile)

        Try
            If File.Exists(vstrINIFile) Then
                Do While sr.Peek <> -1

                    tstrLine = sr.ReadLine
                    If tstrLine.Length >= 27 Then

                        If tstrLine.Substring(0, 27) = "SQLServerDefaultBackupPath=" Then
                            strSQLServerDefaultBackupPath = tstrLine.Substring(27)

                            Exit Do
                        End If
                    End If
                Loop
            End If

        Catch ex As Exception
            Throw
        Finally
            sr.Dispose()
            sr.Close()
            sr = Nothing

            GetSQLServerDefaultBackupPath = strSQLServerDefaultBackupPath
        End Try

    End Function

    ''' <summary>
    ''' Same scan for the first "SQLServerDefaultBackupUNCPath=" line (30 characters), read by both
    ''' backup and restore when they fall back to the default folder.
    ''' </summary>
    Public Function GetSQLServerDefaultBackupUNCPath(ByVal vstrINIFile As String) As String
        Dim strSQLServerDefaultBackupUNCPath As String = ""
        Dim tstrLine As String
        Dim sr As New StreamReader(vstrINIFile)

        Try
            If File.Exists(vstrINIFile) Then
                Do While sr.Peek <> -1

                    tstrLine = sr.ReadLine
                    If tstrLine.Length >= 30 Then

                        If tstrLine.Substring(0, 30) = "SQLServerDefaultBackupUNCPath=" Then
                            strSQLServerDefaultBackupUNCPath = tstrLine.Substring(30)

                            Exit Do
                        End If
                    End If
                Loop
            End If

        Catch ex As Exception
            Throw
        Finally
            sr.Dispose()
            sr.Close()
            sr = Nothing

            GetSQLServerDefaultBackupUNCPath = strSQLServerDefaultBackupUNCPath
        End Try

    End Function
    ''' <summary>
    ''' Upper-cases both names and takes the first database, in collection order, where either name
    ''' contains the other. "PAYROLL" from the ini matches both "payroll" and "PAYROLL_OLD",
    ''' whichever comes first. When nothing matches, rdb is left unchanged and the result is False.
    ''' </summary>
    Public Function GetDatabaseFromCollection(ByRef rsvr As Server, ByVal vstrDatabase As String, ByRef rdb As Database) As Boolean
        Dim sdb As Database
        Dim strDatabaseName As String
        Dim blnOK As Boolean = False

        Try
            For Each sdb In rsvr.Databases
                strDatabaseName = sdb.Name.ToString.ToUpper
                vstrDatabase = vstrDatabase.ToUpper
                If dirDebugMessages.Exists Then MsgBox(strDatabaseName & "," & vstrDatabase)
                If vstrDatabase.Contains(strDatabaseName) Or strDatabaseName.Contains(vstrDatabase) Then
                    rdb = sdb
                    blnOK = True
                    Exit For
                End If
            Next

        Catch Excep As Exception
            If dirDebugMessages.Exists Then
                MsgBox(Excep.Message.ToString)
                MsgBox(Excep.InnerException.Message.ToString)
            End If
            blnOK = False
        Finally
            GetDatabaseFromCollection = blnOK
        End Try

    End Function


    'Creates a file share by using the Process class.
    Private Function ShareFolder(ByVal vstrShareName As String, ByVal vstrShareFolder As String) As Boolean

        Dim myProcess As Process = New Process
        Dim strMessage As String
        Dim strCommand As String
        Dim blnOK As Boolean = True

        Try

            'Pass in a share name and directory to share
            strCommand = "/c net share " & vstrShareName & "=" & Chr(34) & vstrShareFolder & Chr(34) & " /unlimited"
            ' Runs cmd /c net share <name>="<folder>" /unlimited without waiting for it.
            ' Responding is checked straight after the start, and the result is True unless
            ' Process.Start throws, whatever net share itself reports.
            myProcess = Process.Start("cmd", strCommand)

            If myProcess.Responding = False Then
                strMessage = "The " & vstrShareFolder & " could not be shared. Please share the folder manually."
                MsgBox(strMessage)
            End If
        Catch ex As Exception
            blnOK = False
        Finally
            ShareFolder = blnOK
        End Try

    End Function


    ''' <summary>
    ''' Runs the requested operation on the first Shown event only, then closes the form; for any
    ''' other Operation value the form stays open with its buttons.
    ''' </summary>
    Private Sub frmBackupAndRestore_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        If mblnfirsttime Then
            mblnfirsttime = False
            Select Case Operation
                Case "B"
                    BackupStart()
                    Me.Close()
                Case "R"
                    RestoreDatabase()
                    Me.Close()
            End Select
        End If
    End Sub
    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        DirectoryExample.DirectoryMain("\\backuphost.example\MSSQL.2\MSSQL\Backup\")

    End Sub


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Function TimeDelay(ByVal Delay As Double) As Boolean
        'Waits up to the given number of seconds before program execution resumes,
        'giving the user the ability to read the results on the Screen.
        'Pass a positive number in seconds; no error checking is done.

        Dim x
        Dim y
        x = Delay
        ' Timer counts seconds since midnight. If midnight passes, Timer drops below y, and
        ' subtracting 86400 keeps the end time in step. For example, y = 86399.5 with Delay 1
        ' becomes -0.5 once Timer reads 0.2, and the loop ends when Timer reaches 0.5. DoEvents
        ' keeps the form painting during the wait.
        y = Timer
        Do While Timer < y + x
            If Timer < y Then y = y - 86400
            Application.DoEvents()
        Loop
        TimeDelay = True
    End Function

End Class
