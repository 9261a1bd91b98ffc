''' <summary>
''' A small form that closes itself when its close button is clicked and opens help, passing itself
''' in, when F1 reaches its KeyDown handler.
''' </summary>
Friend Class frmAutoMonthlyReports
	Inherits System.Windows.Forms.Form
	
	Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
		Me.Close()
	End Sub

    Private Sub frmAutoMonthlyReports_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then modGeneric.ShowHelp(Me)
    End Sub
End Class
