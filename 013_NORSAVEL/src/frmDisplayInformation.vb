' Information window: shows a longer piece of information text, read-only, with an OK button.
' SetCompanyInTreeView (modMain.47) holds a reference of this type for its company messages.
Friend Class frmDisplayInformation

    Private Const mstr_MODULE_NAME As String = "frmDisplayInformation"

    ' ** Information text shown in the window **
    Public Property InformationText() As String
        Get
            InformationText = txtInformation.Text
        End Get
        Set(ByVal Value As String)
            txtInformation.Text = Value
        End Set
    End Property

    Private Sub frmDisplayInformation_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.F1 Then ShowHelp(Me)
    End Sub

    Private Sub frmDisplayInformation_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrHandler

        DisplayFormIcon(Me)
        If Me.Text = "" Then Me.Text = gobjGlobalData.ApplicationTitle

        Exit Sub
ErrHandler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmDisplayInformation.Form_Load"
            End If
            DisplayErrorMessage(Err)
        End With
    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
