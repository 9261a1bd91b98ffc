' Start-up notice: Sub Main shows it before the settings are read and the database is opened, and
' closes it once the configuration has loaded.
Friend Class frmInitial

    Private Const mstr_MODULE_NAME As String = "frmInitial"

    Private Sub frmInitial_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrHandler

        lblMessage.Text = "Starting " & My.Application.Info.Title & ", please wait..."

        Exit Sub
ErrHandler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmInitial.Form_Load"
            End If
            DisplayErrorMessage(Err)
        End With
    End Sub
End Class
