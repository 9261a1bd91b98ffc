''' <summary>
''' Subscribes to its base class Load event with a handler that takes no action.
''' </summary>
Public Class frmMainModern

    Private Sub frmMainModern_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

    End Sub

End Class
