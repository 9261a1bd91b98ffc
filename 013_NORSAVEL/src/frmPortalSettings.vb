''' <summary>
''' A settings form for the portal link that shows either an account panel or an activation panel.
''' On load it applies the shared design and icon, then Initialise and Populate run, then
''' SetDisplayedPanels reads the configuration to pick the panel and fill the login fields. Editing
''' either field enables Save and Undo, but only after the Shown event has cleared the loading flag.
''' Save stores the login through clsAccount and makes the saved values the new Undo baseline. The
''' activation button opens a modal dialog.
''' </summary>
Friend Class frmPortalSettings
    ''' <summary>
    ''' Starts True so that TextChanged events raised while the fields are filled during load do not
    ''' enable Save and Undo.
    ''' </summary>
    Private _blnLoading As Boolean = True
    ''' <summary>
    ''' Holds the last loaded or saved username. Undo restores this value, so it changes only after
    ''' a successful load or save.
    ''' </summary>
    Private _strUsername As String = ""
    Private _strPassword As String = ""
    Private mintFKCompanyAutomatedReport As Integer
    ''' <summary>
    ''' Gathers messages from the business-layer calls. The same list is passed to both the login
    ''' read and the login save.
    ''' </summary>
    Private mlsBLLMessage As New List(Of BRASAVEL.clsBLLMessage)

#Region "Form Events"

    Private Sub FormLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim objDesign As New NORMEVEX.Design.clsDesign
        Dim objDirtyHandler As New NORMEVEX.clsDirtyHandler(Me.pnlFooter) 'Initialise the Dirty Data Handler to the savepanel which houses the "Save" button

        Try
            objDesign.SetFormDesign(Me)
            DisplayFormIcon(Me)

            Initialise()
            ' Runs after Initialise. An exception here is caught by this handler and not by the
            ' ones inside Initialise.
            SetDisplayedPanels()

            objDirtyHandler.SetDirtyHandler(Me)
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

#End Region

#Region "Private Functions"

    Private Function Initialise() As Boolean
        Try
            DisplayFormIcon(Me)

            Populate()
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Function


    Private Sub Populate()
        Try


        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

#End Region

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Me.Close()

    End Sub


    Private Sub btnSubAction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim frm As New frmPortalSettingsActivateLink
            With frm
                .ShowDialog()
            End With
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub


    Private Sub btnClose_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub SetDisplayedPanels()
        Dim blnResult As Boolean
        Dim objAccount As New BRASAVEL.clsAccount
        Dim objConfiguration As New BRASAVEL.clsConfiguration
        Dim dtb As New DORVAVO.Datasets.Standard.dstConfiguration.tblConfigurationDataTable

        'Get Configuration
        blnResult = objConfiguration.GetConfigurationRows(dtb)

        ' Only an activated link shows the account panel and loads the stored login. Otherwise
        ' only the activation panel is visible.
        If objConfiguration.IsPortalLinkActivated(dtb) = True Then
            pnlPortalAccount.Visible = True
            pnlActivate.Visible = False

            blnResult = BRASAVEL.clsAccount.GetLoginForPortal(_strUsername, _strPassword, mlsBLLMessage)

            ' The text boxes are set only when the read returns True. On False they keep their
            ' designer contents.
            If blnResult = True Then
                txtUsername.Text = _strUsername
                txtPassword.Text = _strPassword
            End If
        Else
            pnlPortalAccount.Visible = False
            pnlActivate.Visible = True
        End If
    End Sub

    Private Sub btnSaveAccount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveAccount.Click
        Dim objAccount As BRASAVEL.clsAccount
        Dim strUsername As String
        Dim strPassword As String

        strUsername = txtUsername.Text
        strPassword = txtPassword.Text

        objAccount = New BRASAVEL.clsAccount
        ' The baseline changes only on success. After a failed save the buttons stay enabled, and
        ' Undo still returns to the earlier saved values.
        If objAccount.SavePortalLogin(strUsername, strPassword, mlsBLLMessage) = True Then
            _strUsername = strUsername
            _strPassword = strPassword
            DisableAccountButtons()
        End If
    End Sub

    Private Sub txtUsername_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUsername.TextChanged
        EnableAccountButtons()
    End Sub


    Private Sub EnableAccountButtons()
        ' While loading, neither method touches the buttons. Both become active once Shown has
        ' run.
        If _blnLoading = False Then
            btnSaveAccount.Enabled = True
            btnUndo.Enabled = True
        End If
    End Sub

    Private Sub DisableAccountButtons()
        If _blnLoading = False Then
            btnSaveAccount.Enabled = False
            btnUndo.Enabled = False
        End If
    End Sub

    Private Sub btnUndo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUndo.Click
        ' Setting Text can raise TextChanged, which enables the buttons again. That is why
        ' DisableAccountButtons must come after these assignments.
        txtUsername.Text = _strUsername
        txtPassword.Text = _strPassword
        DisableAccountButtons()
    End Sub

    Private Sub txtPassword_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPassword.TextChanged
        EnableAccountButtons()
    End Sub

    Private Sub frmPortalSettings_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Shown fires after Load has finished filling the fields, so only user edits from here on
        ' enable Save and Undo.
        _blnLoading = False
    End Sub

    Private Sub btnSubAction_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSubAction.Click
        Try
            ' Using disposes the dialog once ShowDialog returns.
            Using frm As New frmPortalSettingsActivateLink
                With frm
                    .ShowDialog()
                End With
            End Using
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub
End Class
