' Form whose only behaviour is passing itself to ShowHelp when the F1 key is pressed.
Option Strict Off
Option Explicit On

Friend Class frmPayrollLabels
	Inherits System.Windows.Forms.Form
	
	Private Sub frmPayrollLabels_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
		' Every other key is ignored here.
		If eventArgs.KeyCode = System.Windows.Forms.Keys.F1 Then
			ShowHelp(Me)
		End If
	End Sub
End Class
