' A folder picker dialog that keeps a drive list, directory list and file list in step through the
' Folder property. When OK is clicked, it stores the chosen directory in the shared global data as
' the source or target folder, depending on FolderType. A drive change sets the directory list's
' path. The directory list's Change event routes that path through the Folder setter, which may
' offer to create a missing folder and falls back to C:\ on refusal or path errors. Unhandled
' errors in the event handlers are displayed, tidied up and end the application.
Imports VB = Microsoft.VisualBasic

Friend Class frmFolders
    Inherits System.Windows.Forms.Form

    Private Const mstr_MODULE_NAME As String = "frmFolders"

    Private mstrFolder As String
    Private mlngFolderType As Integer
    Private mlngFormTop As Integer

    Public Property Folder() As String
        Get
            Folder = mstrFolder
        End Get
        Set(ByVal value As String)
            On Error GoTo PROC_ERR

            Dim objFSO As Scripting.Folder

            Dim strFolder As String
            Dim strDriveName As String
            Dim strMessage As String
            Dim lngResponse As Integer

            ' The raw value is kept first, and the fallback branches overwrite it with C:\ only
            ' when the folder cannot be used.
            mstrFolder = value

            ' The existence check and folder creation use the TerminatePath form, but mstrFolder
            ' keeps the value as given.
            strFolder = TerminatePath(mstrFolder)

            With gobjGlobalData

                If Not .FileSystem_Renamed.FolderExists(strFolder) Then
                    strDriveName = .FileSystem_Renamed.GetDriveName(strFolder)
                    ' An empty drive name means the path does not start with a drive, such as
                    ' "Temp\Work", and that case goes to the message in the Else branch.
                    If strDriveName <> "" Then
                        strMessage = "The folder """ & strFolder & """ does not exist." & vbNewLine & vbNewLine & "Do you want to create it now?"
                        lngResponse = MsgBox(strMessage, MsgBoxStyle.Question Or MsgBoxStyle.YesNo, My.Application.Info.Title)
                        If lngResponse = vbYes Then
                            If strDriveName <> "" Then
                                objFSO = .FileSystem_Renamed.CreateFolder(strFolder)
                            End If
                        Else
                            mstrFolder = "C:\"
                        End If
                    Else
                        strMessage = "Please add a drive name (eg ""C:\"") at the start of the folder name."
                        MsgBox(strMessage, MsgBoxStyle.Information, My.Application.Info.Title)
                        mstrFolder = "C:\"
                    End If
                End If
            End With

            ' Only the first character is compared, so for "D:\Data" the drive list is switched to
            ' "D" unless it already shows drive D.
            If Not (VB.Left(drvSelection.Drive, 1) = VB.Left(mstrFolder, 1)) Then
                drvSelection.Drive = VB.Left(mstrFolder, 1)
            End If

' Errors 76 and 68 resume here, so the directory and file lists are still pointed at the C:\
' fallback.
SET_FOLDER: 
            dirSelection.Path = mstrFolder
            filSelection.Path = mstrFolder
            'UPGRADE_NOTE: Object objFSO may not be destroyed until it is garbage collected.
            objFSO = Nothing

            Exit Property

PROC_ERR: 
            ' VB runtime errors 76 (path not found) and 68 (device unavailable) are handled
            ' locally, and all other errors are passed on.
            If (Err.Number = 76) Or (Err.Number = 68) Then
                MsgBox("The Folder Path that you have typed can't be found.", MsgBoxStyle.Information, My.Application.Info.Title)
                mstrFolder = "C:\"
                Resume SET_FOLDER
            End If

            With Err
                ' Source is replaced only when it is the application title, so errors raised by
                ' other components keep their own source.
                If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = "frmFolders.Folder (Property Let)"
                ' Re-raising hands the error to the calling handler, such as dirSelection_Change,
                ' which displays it and ends the application.
                .Raise(Err.Number, .Source, Err.Description)
            End With
        End Set
    End Property

    Public Property FolderType() As Integer
        Get
            FolderType = mlngFolderType
        End Get
        Set(ByVal value As Integer)
            mlngFolderType = value
        End Set
    End Property

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        On Error GoTo PROC_ERR

        Me.Close()

        Exit Sub

PROC_ERR: 
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = "frmFolders.cmdCancel_Click"
            DisplayErrorMessage(Err)
            TidyUp()
            End
        End With

    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        On Error GoTo PROC_ERR

        Dim strFolder As String
        ' The path is read from the directory list rather than from mstrFolder, so OK saves
        ' whatever the list currently shows.
        strFolder = TerminatePath(dirSelection.Path)

        ' A FolderType other than 0 or 1 saves nothing, but the form still closes.
        Select Case FolderType
            Case 0
                gobjGlobalData.SourceFolder = strFolder
            Case 1
                gobjGlobalData.TargetFolder = strFolder
        End Select

        Me.Close()

        Exit Sub

PROC_ERR: 
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = "frmFolders.cmdOK_Click"
            DisplayErrorMessage(Err)
            TidyUp()
            End
        End With

    End Sub

    Private Sub dirSelection_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles dirSelection.Change
        On Error GoTo PROC_ERR

        ' Directory contents change with the directory that is currently displayed.
        Me.Folder = dirSelection.Path

        Exit Sub

PROC_ERR: 
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = "frmFolders.dirSelection_Change"
            DisplayErrorMessage(Err)
            TidyUp()
            End
        End With

    End Sub


    Private Sub dirSelection_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles dirSelection.KeyPress
        ' The key is copied to KeyAscii so the handler can work on a code and write it back at
        ' EXIT_PROC.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        On Error GoTo PROC_ERR
        If KeyAscii = 13 Then
            ' Do the same as a double click.
            With dirSelection
                ' DirList(DirListIndex) is the highlighted entry, and assigning it to Path opens
                ' that directory just as a double click would.
                .Path = .DirList(.DirListIndex)
            End With
        End If

        GoTo EXIT_PROC
PROC_ERR: 
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = "frmFolders.dirSelection_KeyPress"
            DisplayErrorMessage(Err)
            TidyUp()
            End
        End With
EXIT_PROC: 
        eventArgs.KeyChar = Chr(KeyAscii)
        If (KeyAscii = 0) Then eventArgs.Handled = True

    End Sub

    Private Sub drvSelection_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles drvSelection.SelectedIndexChanged
        On Error GoTo PROC_ERR

        ' If the drive is unavailable (error 68), a message is shown and the directory list keeps
        ' its previous path.
        dirSelection.Path = UCase(drvSelection.Drive)

EXIT_PROC: 
        Exit Sub

PROC_ERR: 
        If Err.Number = 68 Then
            MsgBox("The Drive that you have selected is unavailable.", MsgBoxStyle.Information, My.Application.Info.Title)
            Resume EXIT_PROC
        End If

        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = "frmFolders.drvSelection_Change"
            DisplayErrorMessage(Err)
            TidyUp()
            End
        End With

    End Sub
    Private Sub frmFolders_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated

        ' Focus goes to the directory list, so pressing Enter at once opens its highlighted entry.
        Call dirSelection.Focus()

    End Sub
End Class
