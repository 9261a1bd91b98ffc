' Shows a drive, folder and file picker that lets the user choose a folder and, in some modes, a
' file name, then writes the choice into the shared global data object. The caller must set the
' mode flags before the form loads, because Load runs Initialise, which reads them to pick the
' file filter and fills the lists from gobjGlobalData. Changes to the controls mark the form
' dirty, which enables OK. OK copies the selection to SelectedFileName and SelectedFolder,
' validates it, saves through ModificationSave and hides the form. Cancel hides the form and sets
' CancelForm, which the caller reads afterwards.
Option Strict Off
Option Explicit On
Friend Class frmSelectFolder
    Inherits System.Windows.Forms.Form

    '   File name: frmSelectFolder.Frm
    '   Description: Select FileName from listed folders
    Private Enum qgFormStateEnum
        qgFormStateDefault
        qgFormStateModification
    End Enum
    ''' <summary>
    ''' Set to update whenever Dirty is cleared; no code in this class branches on it.
    ''' </summary>
    Private mlngModificationMode As qgModificationModeEnum
    Private mblnDirty As Boolean
    ''' <summary>
    ''' Stays False while Initialise fills the controls, so the change events raised by that filling
    ''' do not mark the form dirty.
    ''' </summary>
    Private mblnPopulated As Boolean
    Private Const mstr_MODULE_NAME As String = "frmSelectFolder"
    Private mblnSetFileName As Boolean
    Private mblnBacsMode As Boolean
    Private mblnCSV As Boolean
    Private mblnCompanyUpdate As Boolean
    Private mblnPDV As Boolean
    ''' <summary>
    ''' Set only by the Close action and never cleared in this class, so the caller must read it
    ''' after the form is hidden.
    ''' </summary>
    Private mblnCancelForm As Boolean
    Private mblnXMLPattern As Boolean
    Private mblnLiabilitySpreadsheetPattern As Boolean

    Private mstrSelectedFileName As String
    Private mstrSelectedFolder As String

    Public Property SelectedFileName() As String

        Get
            SelectedFileName = mstrSelectedFileName

        End Get
        Set(ByVal Value As String)

            mstrSelectedFileName = Value

        End Set

    End Property

    Public Property SelectedFolder() As String

        Get
            SelectedFolder = mstrSelectedFolder

        End Get
        Set(ByVal Value As String)

            mstrSelectedFolder = Value

        End Set

    End Property

    Public Property LiabilitySpreadsheetPattern() As Boolean

        Get
            LiabilitySpreadsheetPattern = mblnLiabilitySpreadsheetPattern

        End Get
        Set(ByVal Value As Boolean)

            mblnLiabilitySpreadsheetPattern = Value

        End Set

    End Property

    Public Property XMLPattern() As Boolean

        Get
            XMLPattern = mblnXMLPattern

        End Get
        Set(ByVal Value As Boolean)

            mblnXMLPattern = Value

        End Set

    End Property


    Public Property CancelForm() As Boolean

        Get
            CancelForm = mblnCancelForm

        End Get
        Set(ByVal Value As Boolean)

            mblnCancelForm = Value

        End Set

    End Property

    Public Property PDV() As Boolean

        Get
            PDV = mblnPDV

        End Get
        Set(ByVal Value As Boolean)

            mblnPDV = Value

        End Set

    End Property

    Public Property CSV() As Boolean

        Get
            CSV = mblnCSV

        End Get
        Set(ByVal Value As Boolean)

            mblnCSV = Value

        End Set

    End Property

    Public Property CompanyUpdate() As Boolean

        Get
            CompanyUpdate = mblnCompanyUpdate

        End Get
        Set(ByVal Value As Boolean)

            mblnCompanyUpdate = Value

        End Set

    End Property

    Public Property BacsMode() As Boolean

        Get
            BacsMode = mblnBacsMode

        End Get
        Set(ByVal Value As Boolean)

            mblnBacsMode = Value

        End Set

    End Property

    Public Property SetFileName() As Boolean

        Get
            SetFileName = mblnSetFileName

        End Get
        Set(ByVal Value As Boolean)

            mblnSetFileName = Value

        End Set

    End Property

    Public Property ModificationMode() As qgModificationModeEnum

        Get
            ModificationMode = mlngModificationMode

        End Get
        Set(ByVal Value As qgModificationModeEnum)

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

            'sets the value of the variable mblnDirty to reflect whether the form is in the process
            'of being or has been modified, and sets the form state to default or modification.
            'The controls on the form are then set up accordingly.

            On Error GoTo ErrLabel

            Dim lngState As qgFormStateEnum

            ' Ignored until Initialise has finished, so setting the controls' starting values
            ' leaves the OK button state untouched.
            If Populated = True Then

                If Value = True Then

                    lngState = qgFormStateEnum.qgFormStateModification

                Else

                    lngState = qgFormStateEnum.qgFormStateDefault
                    ' Clearing the flag after a save also returns the form to update mode.
                    Me.ModificationMode = qgModificationModeEnum.qgModificationModeUpdate

                End If

                mblnDirty = Value

                Me.EnableControls(lngState)

            End If

NormalExit:

            Exit Property

ErrLabel:

            With Err

                ' Errors whose source is the bare name NORSAVEL get this location written into
                ' Source before being passed up. Handlers that end a user event display the error
                ' instead of raising it again.
                If UCase(Err.Source) = "NORSAVEL" Then .Source = "frmSelectFolder.Dirty (Property Let)"
                .Raise(Err.Number, .Source, Err.Description)

            End With


        End Set

    End Property

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click

        ' Cancel sends the Close action, which hides the form and sets CancelForm without saving
        ' anything.
        On Error GoTo ErrLabel

        Call ModificationActions(qgModificationActionEnum.qgModificationActionClose)

        Exit Sub

ErrLabel:

        With Err

            If UCase(Err.Source) = "NORSAVEL" Then .Source = "frmSelectFolder.cmdCancel_Click"
            Call DisplayErrorMessage(Err)

        End With


    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click

        On Error GoTo ErrLabel

        ' A blank or all-space entry leaves SelectedFileName at its previous value, while
        ' SelectedFolder is always overwritten with the current folder.
        If txtFileName.Text.Trim <> "" Then
            SelectedFileName = txtFileName.Text
        End If
        SelectedFolder = dlbDirectoryList.Path

        If ValidateControl() = True Then

            ' The form hides after a valid OK whether or not the save reported success.
            ' ModificationSave reads the text box and the folder list directly rather than these
            ' two properties.
            Call ModificationActions(qgModificationActionEnum.qgModificationActionSave)
            Me.Hide()

        End If

        Exit Sub

ErrLabel:

        With Err

            If UCase(Err.Source) = "NORSAVEL" Then .Source = "frmSelectFolder.cmdOK_Click"
            Call DisplayErrorMessage(Err)

        End With


    End Sub

    Private Sub dlbDirectoryList_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles dlbDirectoryList.Change

        ' Keeps the file list showing the folder just chosen, and counts the move as an edit.
        filSelection.Path = Me.dlbDirectoryList.Path
        Me.Dirty = True

    End Sub


    Private Sub drlDriveListBox_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles drlDriveListBox.SelectedIndexChanged

        On Error GoTo ErrLabel

        ' Sets the folder list to the path reported by the chosen drive.
        dlbDirectoryList.Path = drlDriveListBox.Drive()

        Exit Sub

ErrLabel:
        ' An unavailable drive is recognised by its error text. The drive list is then set back to
        ' the drive of the stored path, e.g. "D:" from "D:\Exports", and Resume Next carries on
        ' after the failed statement, which leaves the handler.
        If InStr(UCase(Err.Description), "DEVICE UNAVAILABLE") > 0 Then

            DisplayWarningMessage("Device is unavailable")

            drlDriveListBox.Drive() = LeftString(gobjGlobalData.FilePath, 2)
            Resume Next

        End If

        With Err

            If UCase(Err.Source) = "NORSAVEL" Then .Source = "frmSelectFolder.drlDriveListBox_Validate"
            Call DisplayErrorMessage(Err)

        End With


    End Sub

    Private Sub filSelection_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles filSelection.SelectedIndexChanged

        On Error GoTo ErrLabel

        ' Only in file-name mode does picking a file copy its name into the text box; otherwise
        ' the user picks a folder alone.
        If filSelection.Items.Count > 0 And SetFileName = True Then

            txtFileName.Text = filSelection.FileName
            Me.Dirty = True

        End If

        Exit Sub

ErrLabel:

        With Err

            If UCase(Err.Source) = "NORSAVEL" Then .Source = "frmSelectFolder.filSelection_Click"
            Call DisplayErrorMessage(Err)

        End With


    End Sub

    Private Sub frmSelectFolder_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F1 Then
            ShowHelp(Me)
        End If
    End Sub

    Private Sub frmSelectFolder_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        On Error GoTo ErrLabel

        Call Initialise()

NormalExit:

        Exit Sub
ErrLabel:

        With Err

            If UCase(Err.Source) = "NORSAVEL" Then .Source = "frmSelectFolder.Form_Load"
            Call DisplayErrorMessage(Err)

        End With

    End Sub

    Private Sub EnableControls(ByVal vlngState As qgFormStateEnum)

        On Error GoTo ErrLabel

        ' Cancel stays enabled in both states; OK is enabled only while there are unsaved changes.
        Select Case vlngState

            Case qgFormStateEnum.qgFormStateDefault

                cmdOK.Enabled = False
                cmdCancel.Enabled = True


            Case qgFormStateEnum.qgFormStateModification

                cmdOK.Enabled = True
                cmdCancel.Enabled = True

        End Select


NormalExit:

        Exit Sub
ErrLabel:

        With Err

            If UCase(Err.Source) = "NORSAVEL" Then .Source = "frmSelectFolder.EnableControls"
            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Sub

    Private Function ValidateControl() As Boolean

        On Error GoTo ErrLabel

        Dim strMessage As String

        ValidateControl = True

        ' When no file name is required, this check always passes.
        If SetFileName() = True Then

            ' Only checks that the name is not empty or made only of spaces.
            If Len(Trim(txtFileName.Text)) < 1 Then
                strMessage = "Invalid File Name"
                DisplayWarningMessage(strMessage)
                ValidateControl = False
                ' Focus returns to the text box so the user can correct the name straight away.
                txtFileName.Focus()
            End If

        End If


NormalExit:

        Exit Function
ErrLabel:

        With Err

            If UCase(Err.Source) = "NORSAVEL" Then .Source = "frmSelectFolder.ValidateControl"
            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Function

    Private Sub ModificationActions(ByVal vlngAction As qgModificationActionEnum)
        '
        'Perform various permutations of modification utilities for the form
        '*** In  : ByVal vlngAction As qgModificationActionEnum   'the action that should be performed
        '*** Out :
        '

        On Error GoTo ErrLabel

        Select Case vlngAction

            Case qgModificationActionEnum.qgModificationActionSave

                ' Dirty is cleared only when the save reports success, so a failed company update
                ' leaves OK enabled.
                If ModificationSave() = True Then

                    Dirty = False 'also resets form state so that the control enablers are set

                End If

            Case qgModificationActionEnum.qgModificationActionClose

                Me.Hide()
                mblnCancelForm = True

        End Select


NormalExit:

        Exit Sub
ErrLabel:

        With Err

            If UCase(Err.Source) = "NORSAVEL" Then .Source = "frmSelectFolder.ModificationActions"
            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Sub

    Function ModificationSave()

        ' Starts as True; only the default-path branch can change the result, to the value
        ' returned by the company update.
        ModificationSave = True
        Dim strFolder As String
        Dim blnYes As Boolean

        With gobjGlobalData
            ' The global object is updated before the write test. If the test fails, the
            ' unwritable path stays in it unless the user accepts the offered folder.
            .FilePath = dlbDirectoryList.Path
            .FileName = txtFileName.Text
            ' WriteTempFile uses only the folder part of this path, so no file called temp.txt is
            ' created.
            If WriteTempFile(.FilePath & "\temp.txt") = False Then
                strFolder = GetUserFolder
                blnYes = MsgBox(.FilePath & "\" & .FileName & vbCrLf & _
                          "You do not have permissions to save the file in this folder." & vbCrLf & vbCrLf & _
                          "Would you like to save it in folder " & strFolder & " instead ?", _
                          MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Save File") = MsgBoxResult.Yes
                ' Answering No keeps the original folder and still reports success.
                If blnYes Then
                    .FilePath = strFolder
                End If

            ElseIf chkDefaultPath.CheckState = CheckState.Checked Then
                ' Reached only when the write test passed and the box is ticked. The stored
                ' default always ends in a backslash: "D:\Exports" becomes "D:\Exports\", and
                ' "D:\Exports\" is kept as it is.
                If RightString(.FilePath, 1) = "\" Then
                    .CurrentCompany.BACSDefaultPath = .FilePath
                Else : .CurrentCompany.BACSDefaultPath = .FilePath & "\"
                End If
                ModificationSave = gobjVELRERIX.TorteTecUpdateEntity("Company", .CurrentCompany)
            End If
        End With

    End Function

    Private Function Initialise() As Boolean

        On Error GoTo ErrLabel
        Dim currentPanelLocation As New System.Drawing.Point()
        Populated = False

        DisplayFormIcon(Me)

        ' The lists are filled from the global path before the filter is chosen below.
        Call PopulateForm()

        ' Flags are checked in a fixed order, and the first match wins. For example, with both
        ' XMLPattern and CSV set, the filter is "*.xml" and the default-path box is shown. Only
        ' the liability, XML and BACS modes offer to store the folder as the company default.
        If LiabilitySpreadsheetPattern() = True Then
            filSelection.Pattern = "Sent RTIFPS*.xml"
            chkDefaultPath.Visible = True

        ElseIf XMLPattern() = True Then
            filSelection.Pattern = "*.xml"
            chkDefaultPath.Visible = True

        ElseIf BacsMode() = True Then

            filSelection.Pattern = "*.txt"
            chkDefaultPath.Visible = True

        ElseIf PDV() = True Then
            filSelection.Pattern = "*.csv"
            chkDefaultPath.Visible = False

        ElseIf CSV() = True Then

            filSelection.Pattern = "*.csv"
            chkDefaultPath.Visible = False

        ElseIf CompanyUpdate() = True Then

            filSelection.Pattern = "company.csv"
            chkDefaultPath.Visible = False

        Else
            filSelection.Pattern = "*.*"
            chkDefaultPath.Visible = False

        End If

        ' The single-line If makes all four statements depend on PDV: the form is resized to a
        ' height of 450 and the group box is moved to (12, 78).
        If PDV() = True Then Me.Height = 450 : currentPanelLocation.Y = 78 : currentPanelLocation.X = 12 : grpSelectFolder.Location = currentPanelLocation
        ' Set last, so that only changes made after loading count as edits.
        Populated = True


NormalExit:

        Exit Function
ErrLabel:

        With Err

            If UCase(Err.Source) = "NORSAVEL" Then .Source = "frmSelectFolder.Initialise"
            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Function

    Private Sub PopulateForm()

        On Error GoTo ErrLabel

        If gobjGlobalData.FilePath Is Nothing Then               'under some circumstances that form is destroyed on exiting NT by closing all apps. In this case, the vars get wiped from the global object. After that the conditional utterly fails to reset these, so they have to be reset here
            gobjGlobalData.FilePath = My.Application.Info.DirectoryPath

        ElseIf LeftString(gobjGlobalData.FilePath, 1) = "\" Then                               'if the path is aliased to the current drive

            gobjGlobalData.FilePath = My.Application.Info.DirectoryPath

        End If

        ' A stored path that does not exist falls back to the application's own folder.
        If Not IO.Directory.Exists(gobjGlobalData.FilePath) Then

            gobjGlobalData.FilePath = My.Application.Info.DirectoryPath

        End If

        txtFileName.Text = gobjGlobalData.FileName
        ' Switches to a handler that recovers rather than raises if the folder list rejects the
        ' path.
        On Error GoTo ErrLabel1

        dlbDirectoryList.Path = gobjGlobalData.FilePath

        On Error GoTo ErrLabel

        filSelection.Path = gobjGlobalData.FilePath
        ' The drive is the first two characters of the path, e.g. "C:" from "C:\Payroll".
        drlDriveListBox.Drive = LeftString(gobjGlobalData.FilePath(), 2)

        Exit Sub

ErrLabel:

        With Err

            If Err.Number <> 0 Then

                If UCase(Err.Source) = "NORSAVEL" Then .Source = "frmSelectFolder.PopulateForm"
                .Raise(Err.Number, .Source, Err.Description)

            End If

        End With

ErrLabel1:

        ' Uses the application folder instead; Resume Next then continues with the statement after
        ' the one that failed.
        gobjGlobalData.FilePath = My.Application.Info.DirectoryPath
        dlbDirectoryList.Path = gobjGlobalData.FilePath

        Resume Next

    End Sub

    Private Sub txtFileName_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFileName.TextChanged

        ' Any edit, including one made by selecting a file, enables OK once the form is populated.
        Me.Dirty = True

    End Sub

    Private Sub txtFileName_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFileName.Enter
        Call SelectText(txtFileName, 0)
    End Sub

    Private Sub dlbDirectoryList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dlbDirectoryList.SelectedIndexChanged
        ' Does the same work as the Change handler for this control.
        filSelection.Path = Me.dlbDirectoryList.Path
        Me.Dirty = True
    End Sub

    ''' <summary>
    ''' Derives a per-user folder from the system temporary file location by keeping the path up to,
    ''' but not including, its third backslash. For example, a temp folder of "C:\A\B\Temp" gives
    ''' "C:\A\B". If the path has fewer than three backslashes, the whole parent folder is returned.
    ''' </summary>
    Public Function GetUserFolder() As String
        Dim b As String = ""
        Dim lngSlashCount As Long
        Dim i As Long
        Dim bDir As String = ""
        Dim s As String
        ' GetTempFileName creates an empty file on disk, which is deleted once its folder has
        ' been read.
        Dim tFile As String = My.Computer.FileSystem.GetTempFileName
        Try
            b = My.Computer.FileSystem.GetParentPath(tFile)
            bDir = ""
            For i = 0 To b.Length - 1
                s = b.Substring(i, 1)
                If s = "\" Then lngSlashCount += 1
                ' Each character before the third backslash is appended to bDir, so the result
                ' keeps the first two backslashes.
                If lngSlashCount = 3 Then
                    b = bDir
                    Exit For
                Else
                    bDir = bDir & s
                End If
            Next
            IO.File.Delete(tFile)
        Catch ex As Exception
            MsgBox(ex.Message.ToString)
        Finally
            ' Runs on success and on failure, so after a caught error b is returned as it stood:
            ' the untrimmed parent path or an empty string.
            GetUserFolder = b
        End Try
    End Function

    ''' <summary>
    ''' Tests whether the folder can be written to by creating a new, uniquely named file there,
    ''' writing one line and removing it when closed.
    ''' Any failure shows the error text and returns False. The marker-folder checks only add
    ''' step-by-step message boxes.
    ''' </summary>
    Public Function WriteTempFile(ByVal vstrFile As String) As Boolean

        On Error GoTo ErrLabel

        If IO.Directory.Exists("C:\UAC MSG") Then
            MsgBox("Start WriteTempFile")
        End If
        Dim oFp As New System.Security.Permissions.FileIOPermission(Security.Permissions.FileIOPermissionAccess.AllAccess, vstrFile)
        If IO.Directory.Exists("C:\UAC MSG") Then
            MsgBox("oFp.Assert()")
        End If

        oFp.Assert()

        If IO.Directory.Exists("C:\UAC MSG") Then
            MsgBox("Dim objWriter As New IO.StreamWriter(File.Create(vstrFile, IO.FileMode.Open))")
            MsgBox("vstrFile = " & vstrFile)
        End If
        ' Writing to a random name in the target folder means no existing file is touched.
        ' CreateNew fails rather than overwrite if the name is already taken.
        Dim strTestFile As String = IO.Path.Combine(IO.Path.GetDirectoryName(vstrFile), IO.Path.GetRandomFileName())
        ' DeleteOnClose removes the test file when the stream is closed below, so a successful
        ' test leaves nothing behind.
        Dim objWriter As New IO.StreamWriter(New IO.FileStream(strTestFile, IO.FileMode.CreateNew, IO.FileAccess.Write, IO.FileShare.None, 4096, IO.FileOptions.DeleteOnClose))
        If IO.Directory.Exists("C:\UAC MSG") Then
            MsgBox("objWriter.WriteLine('Test')")
        End If
        objWriter.WriteLine("Test")
        objWriter.Flush()
        objWriter.Close()
        If IO.Directory.Exists("C:\UAC MSG") Then
            MsgBox("objWriter = Nothing")
        End If
        objWriter = Nothing
        Return True
    ErrLabel:
        ' Any failure in this method, including a denied folder, lands here. The error text is
        ' shown before False is returned, so the user sees it as well as the caller's own message.
        MsgBox(Err.Description)
        Return False

    End Function

    Private Sub chkDefaultPath_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDefaultPath.CheckedChanged

    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Try
            LinkLabel1.LinkVisited = True
            ' Marks the link as visited, then opens the page with the system's default handler. A
            ' failure to start it is shown as a message instead of raised.
            System.Diagnostics.Process.Start("https://www.gov.uk/paye-online/desktop-viewer")
        Catch ex As Exception
            MsgBox(ex.Message.ToString)
        End Try
    End Sub
End Class
