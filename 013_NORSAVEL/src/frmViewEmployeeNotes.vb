''' <summary>
''' Shows the current employee's notes: on load it sets the form icon and copies
''' gobjGlobalData.CurrentEmployee.Notes into txtNotes, and the Close button dismisses the form.
''' </summary>
Friend Class frmViewEmployeeNotes
	Inherits System.Windows.Forms.Form
	
	Const mstr_MODULE_NAME As String = "frmViewEmployeeNotes"
	
	Private Sub frmViewEmployeeNotes_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		On Error GoTo ErrLabel

		Initialise()

TidyUpAndExit: 
		Exit Sub
ErrLabel: 
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmViewEmployeeNotes.Form_Load"
        End If
        ' Load errors are shown rather than re-raised, so the form still opens.
        DisplayErrorMessage(Err)
		GoTo TidyUpAndExit
		
	End Sub
	
	Private Function Initialise() As Boolean
		
		Try
			
			DisplayFormIcon(CType(Me, System.Windows.Forms.Form))
			
			' ToString throws if Notes is Nothing; the exception is caught below and shown,
			' leaving the box empty.
			txtNotes.Text = gobjGlobalData.CurrentEmployee.Notes.ToString
			
		Catch ex As Exception
			
			gobjMessage.DisplayExceptionError(ex)
			
		End Try
		
	End Function
	
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
