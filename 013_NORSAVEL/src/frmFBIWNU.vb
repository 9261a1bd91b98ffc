''' <summary>
''' Form whose only code of its own reacts to the F1 key by passing the form itself to ShowHelp.
''' </summary>
Friend Class frmFBIWNU
    Inherits System.Windows.Forms.Form

    Private Const mstr_MODULE_NAME As String = "frmFBIWNU"

    Private Sub frmFBIWNU_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.F1 Then
            Call ShowHelp(Me)
        End If
    End Sub

End Class
