''' <summary>
''' A Windows form whose KeyDown handler passes the form itself to ShowHelp when F1 is pressed.
''' </summary>
Friend Class frmAdditionsList
    Inherits System.Windows.Forms.Form

    Private Sub frmAdditionsList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim KeyCode As Short = e.KeyCode

        ' KeyCode excludes modifier bits, so Shift+F1 or Ctrl+F1 also opens help.
        If KeyCode = System.Windows.Forms.Keys.F1 Then
            ShowHelp(Me)
        End If

    End Sub

End Class
