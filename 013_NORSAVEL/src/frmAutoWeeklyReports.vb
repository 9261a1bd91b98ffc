''' <summary>
''' Form for automatic weekly reports whose shown code only closes the form when its close button is
''' clicked and passes the form to ShowHelp when F1 is pressed.
''' </summary>
Friend Class frmAutoWeeklyReports
	Inherits System.Windows.Forms.Form

	Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
		Me.Close()

	End Sub

	Private Sub frmAutoWeeklyReports_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
		'=========================================================================
		'code to read any keydown  - in this case displays help
		'Last updated 22/05/2014
		'=========================================================================
		If e.KeyCode = Keys.F1 Then
			' Other keys are ignored, and the form itself is passed so the help call gets the
			' calling window.
			ShowHelp(Me)
		End If
	End Sub
End Class
