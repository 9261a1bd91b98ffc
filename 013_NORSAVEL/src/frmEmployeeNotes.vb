''' <summary>
''' Shows the current employee's notes from shared global data in a label, closes on the button and
''' opens help on F1.
''' </summary>
Friend Class frmEmployeeNotes

    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

	Private Sub frmEmployeeNotes_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
		If e.KeyCode = Keys.F1 Then
			ShowHelp(Me)
		End If
	End Sub

    Private Sub frmEmployeeNotes_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        DisplayFormIcon(Me)

		' The notes are copied once at load, so later changes don't show until the form is
		' reopened.
		lblNotes.Text = gobjGlobalData.CurrentEmployee.Notes
    End Sub
End Class
