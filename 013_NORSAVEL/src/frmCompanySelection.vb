' Company selection dialog whose Cancel and Continue buttons both just close the form, while
' pressing F1 passes the form to ShowHelp.
Option Strict Off
Option Explicit On
Friend Class frmCompanySelection
	Inherits System.Windows.Forms.Form

  Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
    Me.Close()
  End Sub

	Private Sub cmdContinue_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdContinue.Click
		Me.Close()
	End Sub

	''' <summary>
	''' Only F1 is acted on here; every other key is left unhandled.
	''' </summary>
	Private Sub frmCompanySelection_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

    '-- Show help if F1 pressed
    If e.KeyCode = Windows.Forms.Keys.F1 Then
      ShowHelp(Me)
    End If

  End Sub

End Class
