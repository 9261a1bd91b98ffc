''' <summary>
''' Lets the user enter, test, save or clear the server, instance, system database ID, company
''' database ID and INI folder used to reach the GALRALIA database, keeping them on the global
''' configuration and current company objects. On load, PopulateForm fills the boxes either from
''' saved configuration or from galralia.ini in a default folder, with Populated held False so the
''' resulting TextChanged events do not mark the form dirty. After that, any edit sets Dirty, which
''' enables Save through EnableControls. Save clears Dirty once both updates through gobjVELRERIX
''' succeed, Remove Settings clears it at its end, and closing while dirty asks for confirmation.
''' The On Error routines re-raise with a method-qualified Source when the incoming Source reads
''' NORSAVEL in any case, and keep any other Source as it is.
''' </summary>
Public Class frmGALRALIADatabaseSetup

#Region "Class Constants"
    Private Const mstr_MODULE_NAME As String = "frmGALRALIADatabaseSetup"
#End Region

#Region "Enumeration"

    ''' <summary>
    ''' The two button states EnableControls can apply: default, with Save off, and modification,
    ''' with Save on.
    ''' </summary>
    Private Enum qgFormStateEnum
        qgFormStateDefault
        qgFormStateModification
    End Enum

#End Region

#Region "Member Variables"

    ''' <summary>
    ''' Changes only through the Dirty setter, and only while Populated is True. It is read by
    ''' FormClosing to decide whether to ask before closing.
    ''' </summary>
    Private mblnDirty As Boolean
    ''' <summary>
    ''' False while PopulateForm fills the boxes, so the Dirty setter ignores the TextChanged events
    ''' that filling raises.
    ''' </summary>
    Private mblnPopulated As Boolean

    'A variable which is used to show the type of modification being carried out
    Private mlngModificationMode As modEnums.qgModificationModeEnum

#End Region

#Region "Private Sub Routines"

    Private Sub EnableControls(ByVal vlngState As qgFormStateEnum)

        'To enable/disable any control dependant on the
        'state of the form that cannot be handled through binding.

        On Error GoTo eh

        ' Close stays enabled in both states, so a call here can re-enable a Close button that
        ' PopulateForm turned off. Initialise saves and restores it for that reason.
        Select Case vlngState
            Case qgFormStateEnum.qgFormStateDefault
                cmdSave.Enabled = False
                cmdClose.Enabled = True

            Case qgFormStateEnum.qgFormStateModification
                cmdSave.Enabled = True
                cmdClose.Enabled = True

        End Select

        Exit Sub

eh:
        With Err()
            ' UCase makes the test case-insensitive, so "norsavel" or "NorSavel" is also replaced
            ' with the method name.
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmGALRALIADatabaseSetup.EnableControls"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub

#End Region

#Region "Properties"

    Public Property Populated() As Boolean
        Get
            Populated = mblnPopulated
        End Get
        Set(ByVal blnPopulated As Boolean)
            mblnPopulated = blnPopulated
        End Set
    End Property

    Public Property Dirty() As Boolean
        Get
            Dirty = mblnDirty
        End Get
        Set(ByVal blnSet As Boolean)
            Dim enumState As qgFormStateEnum

            On Error GoTo eh

            ' While Populated is False, the setter does nothing: mblnDirty keeps its old value and
            ' the buttons are left alone. For example, the TextChanged events raised during
            ' PopulateForm do not enable Save.
            If Populated Then

                If blnSet Then
                    enumState = qgFormStateEnum.qgFormStateModification
                Else
                    enumState = qgFormStateEnum.qgFormStateDefault
                End If

                mblnDirty = blnSet

                EnableControls(enumState)

            End If

            Exit Property

eh:
            With Err()
                If UCase(.Source) = "NORSAVEL" Then
                    .Source = "frmGALRALIADatabaseSetup.Dirty (Property Let)"
                End If
                .Raise(Err.Number, .Source, Err.Description)
            End With

        End Set
    End Property

#End Region

#Region "Event Handlers"

    Private Sub cmdTestConnection_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdTestConnection.Click

        Dim lngSystemDatabaseID As Integer
        Dim lngCompanyDatabaseID As Integer
        Dim objSystemDatabase As Object = Nothing
        Dim strServerName As String = ""
        Dim objCursor As Windows.Forms.Cursor
        Dim strInstance As String = ""

        objCursor = Windows.Forms.Cursor.Current
        Try
            ' The four checks are joined with And, not AndAlso, so all four are evaluated.
            ' Whitespace-only input counts as empty because of Trim.
            If txtServerName.Text.Trim <> "" And txtInstanceName.Text.Trim <> "" And txtSystemDatabaseID.Text.Trim <> "" And txtCompanyDatabaseID.Text.Trim <> "" Then
                Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor
                objSystemDatabase = Nothing

                strServerName = txtServerName.Text
                strInstance = txtInstanceName.Text
                ' A non-numeric or out-of-range ID makes CInt throw. The Catch block shows that
                ' message, and Finally restores the cursor.
                lngSystemDatabaseID = CInt(txtSystemDatabaseID.Text)
                lngCompanyDatabaseID = CInt(txtCompanyDatabaseID.Text)

                ' The success message appears only on a True result. When the call returns False,
                ' this handler shows nothing.
                If ConnectToGALRALIADatabase(strServerName, strInstance, lngSystemDatabaseID, lngCompanyDatabaseID, objSystemDatabase) Then
                    Windows.Forms.Cursor.Current = objCursor

                    DisplayInformationMessage("Test Connection successful")
                End If
            Else
                MsgBox("All values must be entered before attempting a successful connection.")
            End If
        Catch ex As Exception
            If ex.InnerException Is Nothing Then
                MsgBox(ex.Message.ToString)
            Else
                MsgBox(ex.Message.ToString & vbNewLine & ex.InnerException.ToString)
            End If
        Finally
            objSystemDatabase = Nothing
            Windows.Forms.Cursor.Current = objCursor
        End Try

    End Sub
    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Close()
    End Sub
    Private Sub cmdPopulate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPopulate.Click

        Dim strGALRALIALocation As String = ""
        Dim strServerName As String = ""
        Dim strInstance As String = ""
        Dim lngSystemDatabaseID As Integer
        Dim strSystemDatabaseID As String = ""
        Try
            ' The file name is appended after a backslash with no check for one already there.
            strGALRALIALocation = Me.txtINILocation.Text & "\" & "galralia.ini"
            If GetGALRALIAServerName(strGALRALIALocation, strServerName) Then
                Me.txtServerName.Text = strServerName
            End If
            If GetGALRALIAInstance(strGALRALIALocation, strInstance) Then
                Me.txtInstanceName.Text = strInstance
            End If
            If GetGALRALIASystemDatabaseID(strGALRALIALocation, strSystemDatabaseID) Then
                ' The stored value is expected to carry the word System before the number. For
                ' example, "System3" becomes "3" and then 3, so the box shows 3. Leftover text
                ' that is not numeric makes CInt throw, and the Catch shows the message.
                strSystemDatabaseID = strSystemDatabaseID.Replace("System", "")
                lngSystemDatabaseID = CInt(strSystemDatabaseID)
                ' Each box is set only when its reader reports success. Because Populated is True
                ' by now, each change fires TextChanged and marks the form dirty. The company
                ' database ID is not read from the INI here and keeps its current text.
                Me.txtSystemDatabaseID.Text = lngSystemDatabaseID.ToString
            End If
        Catch ex As Exception
            If ex.InnerException Is Nothing Then
                MsgBox(ex.Message.ToString)
            Else
                MsgBox(ex.Message.ToString & vbNewLine & ex.InnerException.ToString)
            End If
        End Try

    End Sub

    Private Sub frmGALRALIADatabaseSetup_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Dim intMsgResult As Integer

        Dim strPrompt As String

        On Error GoTo eh

        ' A form that is not dirty closes without a prompt.
        If Dirty Then

            strPrompt = "Are you sure you want to lose these changes?"
            intMsgResult = MsgBox(strPrompt, vbQuestion + vbYesNo, gobjGlobalData.CurrentVariant.ApplicationTitle)

            ' Yes lets the close go ahead and drops the unsaved edits. Any other answer cancels
            ' the close.
            If intMsgResult = MsgBoxResult.Yes Then
                'don't save.
                e.Cancel = False
            Else
                e.Cancel = True
            End If
        Else
        End If

        Exit Sub

eh:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmGALRALIADatabaseSetup.Form_Unload"
            End If
            ' Errors here are shown to the user rather than re-raised, because the handler is
            ' called by the framework and not by form code.
            DisplayErrorMessage(Err())
        End With

    End Sub
    Private Sub frmGALRALIADatabaseSetup_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' F1 opens help for this form through ShowHelp.
        If e.KeyCode = Keys.F1 Then ShowHelp(Me)
    End Sub
    Private Sub frmGALRALIADatabaseSetup_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A failure in Initialise is swallowed by the empty Catch. Finally still sets Populated to
        ' True, so later edits are tracked even if population stopped part way.
        Try
            Initialise()
        Catch ex As Exception
        Finally
            Populated = True
        End Try
    End Sub

#End Region

#Region "Public Functions"

    Private Function Initialise() As Boolean

        'Initialises member variables and puts fields into an initial state.

        Dim blnCloseEnabled As Boolean

        On Error GoTo eh

        DisplayFormIcon(Me)

        ' Populated must be False before PopulateForm and True after it. Otherwise the text
        ' assignments inside PopulateForm would set Dirty and enable Save on an unchanged form.
        Populated = False

        PopulateForm()

        Populated = True

        ' This runs after PopulateForm, so the Close state set by PopulateForm is kept and
        ' restored.
        blnCloseEnabled = cmdClose.Enabled
        ' Sets the default state, so Save is disabled until the user edits a box.
        EnableControls(qgFormStateEnum.qgFormStateDefault)
        cmdClose.Enabled = blnCloseEnabled

        Exit Function

eh:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmGALRALIADatabaseSetup.Initialise"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    Private Sub PopulateForm()
        Dim lngSystemDatabaseID As Integer
        Dim strGALRALIALocation As String = ""
        Dim strMAMUTINI As String = ""
        Dim strServerName As String = ""
        Dim strInstance As String = ""
        Dim strSystemDatabaseID As String = ""
        On Error GoTo eh

        ' A non-empty saved server name is treated as the sign that settings exist. In that case
        ' every box is filled from the saved configuration and Close is allowed.
        If gobjGlobalData.CurrentConfiguration.GALRALIAServerName.ToString.Trim <> "" Then
            With gobjGlobalData

                txtServerName.Text = .CurrentConfiguration.GALRALIAServerName
                txtInstanceName.Text = .CurrentConfiguration.GALRALIAInstanceName
                ' -1 marks that no GALRALIA settings have been saved, and it shows as an empty box.
                If .CurrentConfiguration.GALRALIASystemDatabaseID = -1 Then
                    txtSystemDatabaseID.Text = ""
                Else
                    txtSystemDatabaseID.Text = .CurrentConfiguration.GALRALIASystemDatabaseID
                End If
                If .CurrentConfiguration.GALRALIASystemDatabaseID = -1 Then
                    txtCompanyDatabaseID.Text = ""
                Else
                    txtCompanyDatabaseID.Text = .CurrentCompany.GALRALIACompanyDatabaseID
                End If
                txtINILocation.Text = .CurrentConfiguration.GALRALIAIniLocation

                cmdClose.Enabled = True

            End With
        Else
            ' With no saved settings, Close is disabled. It is enabled again only by a successful
            ' Save or Remove Settings.
            cmdClose.Enabled = False
            strGALRALIALocation = "C:\Documents and Settings\All Users\Public Galralia\Galralia"
            strMAMUTINI = "galralia.ini"
            ' Adds a separator only when the folder lacks one. For example, the default folder has
            ' no trailing backslash, so the path becomes that folder followed by \galralia.ini.
            If Not strGALRALIALocation.ToString.EndsWith("\") Then
                strMAMUTINI = strGALRALIALocation & "\" & strMAMUTINI
            Else
                strMAMUTINI = strGALRALIALocation & strMAMUTINI
            End If
            ' If the INI file is absent, every box is left as designed, and only Close has been
            ' changed.
            If System.IO.File.Exists(strMAMUTINI) Then
                txtINILocation.Text = strGALRALIALocation
                If GetGALRALIAServerName(strMAMUTINI, strServerName) Then
                    txtServerName.Text = strServerName
                End If
                If GetGALRALIAInstance(strMAMUTINI, strInstance) Then
                    txtInstanceName.Text = strInstance
                End If
                If GetGALRALIASystemDatabaseID(strMAMUTINI, strSystemDatabaseID) Then
                    strSystemDatabaseID = strSystemDatabaseID.Replace("System", "")
                    lngSystemDatabaseID = CInt(strSystemDatabaseID)
                    txtSystemDatabaseID.Text = lngSystemDatabaseID.ToString
                End If
                ' -1 means no settings have been saved, so the company ID box defaults to "1".
                ' Otherwise the current company's stored ID is used.
                If gobjGlobalData.CurrentConfiguration.GALRALIASystemDatabaseID = -1 Then
                    txtCompanyDatabaseID.Text = "1"
                Else
                    txtCompanyDatabaseID.Text = gobjGlobalData.CurrentCompany.GALRALIACompanyDatabaseID
                End If

            End If

        End If


        Exit Sub

eh:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmGALRALIADatabaseSetup.PopulateForm"
            End If
            ' Re-raised rather than shown, so the error reaches Initialise and then the Load
            ' handler's Catch.
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub

#End Region

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim lngSystemDatabaseID As Integer
        Dim lngCompanyDatabaseID As Integer
        Try
            ' If either CInt throws, no setting is assigned in memory,
            ' nothing is written, and Dirty stays True.
            lngSystemDatabaseID = CInt(txtSystemDatabaseID.Text)
            lngCompanyDatabaseID = CInt(txtCompanyDatabaseID.Text)
            ' The in-memory objects are changed before the database writes. If a write then fails,
            ' they keep the new values even though the table does not.
            gobjGlobalData.CurrentConfiguration.GALRALIAIniLocation = txtINILocation.Text
            gobjGlobalData.CurrentConfiguration.GALRALIAServerName = txtServerName.Text
            gobjGlobalData.CurrentConfiguration.GALRALIAInstanceName = txtInstanceName.Text
            gobjGlobalData.CurrentConfiguration.GALRALIASystemDatabaseID = lngSystemDatabaseID
            gobjGlobalData.CurrentCompany.GALRALIACompanyDatabaseID = lngCompanyDatabaseID

            ' Configuration is written first. If it fails, the company update is not attempted.
            If Not gobjVELRERIX.TorteTecUpdateEntity("Configuration", gobjGlobalData.CurrentConfiguration) Then
                MsgBox("The Configuration table could not be updated.")
            ElseIf Not gobjVELRERIX.TorteTecUpdateEntity("company", gobjGlobalData.CurrentCompany) Then
                MsgBox("The Company table could not be updated.")
            Else
                ' Enabling Close here matters when PopulateForm had disabled it because no
                ' settings were saved.
                cmdClose.Enabled = True
                ' Dirty is cleared only when the updates succeeded.
                Me.Dirty = False
            End If

        Catch ex As Exception
            MsgBox(ex.Message.ToString)
        Finally

        End Try

    End Sub

    Private Sub cmdBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowse.Click
        Dim mfrmSelectFolder As frmSelectFolder
        Dim strPath As String

        Try
            mfrmSelectFolder = New frmSelectFolder

            strPath = txtINILocation.Text
            ' The starting folder and the fixed file name reach the dialog through gobjGlobalData.
            ' The chosen folder comes back the same way once the modal dialog closes.
            gobjGlobalData.FilePath = strPath
            gobjGlobalData.FileName = "galralia.ini"

            ' Only the folder can be picked; the file name is fixed as galralia.ini.
            mfrmSelectFolder.txtFileName.Enabled = False
            mfrmSelectFolder.lblFileName.Enabled = False

            With mfrmSelectFolder
                .Text = "Select Location of GALRALIA.INI"
                .ShowDialog()
            End With

            mfrmSelectFolder = Nothing
            ' A changed folder fires TextChanged and marks the form dirty. Any exception in this
            ' handler is swallowed by the empty Catch.
            txtINILocation.Text = gobjGlobalData.FilePath
        Catch ex As Exception

        End Try

    End Sub

    Private Sub txtINILocation_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtINILocation.TextChanged
        ' Each of the five text boxes marks the form dirty on any change. This has an effect only
        ' once Populated is True.
        Me.Dirty = True
    End Sub

    Private Sub txtServerName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtServerName.TextChanged
        Me.Dirty = True
    End Sub

    Private Sub txtInstanceName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInstanceName.TextChanged
        Me.Dirty = True
    End Sub

    Private Sub txtSystemDatabaseID_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSystemDatabaseID.TextChanged
        Me.Dirty = True
    End Sub

    Private Sub txtCompanyDatabaseID_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCompanyDatabaseID.TextChanged
        Me.Dirty = True
    End Sub

    Private Sub cmdRemoveSettings_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdRemoveSettings.Click

        Dim mclsCompany As New VELRERIX.clsCompany
        Dim mclsCompanies As New VELRERIX.clsCompanys
        Dim mobjCursor As Windows.Forms.Cursor = Windows.Forms.Cursors.Default

        Try
            mobjCursor = Windows.Forms.Cursor.Current
            Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor
            gobjGlobalData.CurrentConfiguration.GALRALIAIniLocation = ""
            gobjGlobalData.CurrentConfiguration.GALRALIAServerName = ""
            gobjGlobalData.CurrentConfiguration.GALRALIAInstanceName = ""
            ' -1 is the marker PopulateForm reads as no saved settings. The next time the form
            ' opens, it takes the INI-file path and disables Close.
            gobjGlobalData.CurrentConfiguration.GALRALIASystemDatabaseID = -1
            gobjGlobalData.CurrentCompany.GALRALIACompanyDatabaseID = 0

            ' Only the Configuration row is written from the in-memory object. Company rows are
            ' reset one by one below.
            If Not gobjVELRERIX.TorteTecUpdateEntity("Configuration", gobjGlobalData.CurrentConfiguration) Then
                MsgBox("The Configuration table could not be updated.")
            Else
                ' Clearing these boxes fires TextChanged, which sets Dirty. The Dirty = False at
                ' the end resets that and turns Save off again.
                txtServerName.Text = ""
                txtInstanceName.Text = ""
                txtCompanyDatabaseID.Text = ""
                txtSystemDatabaseID.Text = ""
                txtINILocation.Text = ""
                If gobjVELRERIX.TorteTecSelectCompanies(mclsCompanies) Then
                    ' Every company returned has its GALRALIA ID set to 0 and is saved on its own.
                    ' A failure shows a message for that company and the loop carries on. Close is
                    ' enabled if at least one update succeeds.
                    For Each mclsCompany In mclsCompanies.CollectionObj
                        mclsCompany.GALRALIACompanyDatabaseID = 0
                        If Not gobjVELRERIX.TorteTecUpdateEntity("company", mclsCompany) Then
                            MsgBox("The Company table could not be updated.")
                        Else
                            cmdClose.Enabled = True
                        End If
                    Next
                End If


            End If

            Me.Dirty = False

        Catch ex As Exception
            MsgBox(ex.Message.ToString)
        Finally
            mclsCompany = Nothing
            mclsCompanies = Nothing
            ' The cursor saved before the wait cursor is put back whether or not an exception
            ' occurred.
            Windows.Forms.Cursor.Current = mobjCursor

        End Try

    End Sub
End Class
