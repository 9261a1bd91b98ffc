' Counts down to ending the whole program unless a key is pressed first. Load sets up a 0 to 50
' progress bar and starts tmrClose at 100 ms. Each tick advances mlngCount and the bar, and the
' 50th tick (about five seconds) calls End. A keypress in txtFocus starts tmrHide, whose first
' tick stops both timers and closes only this form. Errors in Load, tmrHide and KeyPress are
' shown; Initialise and tmrClose_Tick re-raise theirs.
Option Strict Off
Option Explicit On

Friend Class frmAutoClose
    Inherits System.Windows.Forms.Form

	Private Const mstr_MODULE_NAME As String = "frmAutoClose"
	
	''' <summary>
	''' Ticks of tmrClose so far, also used as the progress bar value, so it must stay within 0 to
	''' 50.
	''' </summary>
	Private mlngCount As Integer
	
	Private Sub frmAutoClose_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
		If e.KeyCode = Keys.F1 Then
			ShowHelp(Me)
			
		End If
	End Sub
	
	Private Sub frmAutoClose_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		On Error GoTo Form_Load_Error
		
		Call Initialise()
		
Form_Load_End: 
		
		Exit Sub
		
Form_Load_Error: 
		
		If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmAutoClose.Form_Load"
		Call DisplayErrorMessage(Err)
		
	End Sub
	
	Private Function Initialise() As Boolean
		
		On Error GoTo Initialise_Error
		
		Call DisplayFormIcon(Me)
		
		With prgAutoClose
			.Minimum = 0
			' The maximum of 50 matches the tick count at which tmrClose_Tick calls End, so the
			' bar is full exactly then.
			.Maximum = 50
		End With
		
		With tmrClose
			.Interval = 100
			.Enabled = True
		End With
		
Initialise_End: 
		
		Exit Function
		
Initialise_Error: 
		
		If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmAutoClose.Initialise"
		Call Err.Raise(Err.Number, Err.Source, Err.Description)
		
	End Function
	
	Private Sub tmrClose_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tmrClose.Tick
		On Error GoTo tmrClose_Timer_Error
		
		mlngCount = mlngCount + 1
		
		With prgAutoClose
			.Value = mlngCount
		End With
		
		With txtFocus
			.Text = ""
		End With
		
		If mlngCount = 50 Then
			
            End
			
		End If
		
tmrClose_Timer_End: 
		
		Exit Sub
		
tmrClose_Timer_Error: 
		
		If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmAutoClose.tmrClose_Timer"
		Call Err.Raise(Err.Number, Err.Source, Err.Description)
		
	End Sub
	
	Private Sub tmrHide_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tmrHide.Tick
		On Error GoTo tmrHide_Timer_Error
		
		' Both timers stop before closing, so tmrClose can no longer reach End.
		tmrClose.Enabled = False
		tmrHide.Enabled = False
		
		Me.Close()
		
tmrHide_Timer_End: 
		
		Exit Sub
		
tmrHide_Timer_Error: 
		
		If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmAutoClose.tmrHide_Timer"
		Call DisplayErrorMessage(Err)
		
	End Sub
	
	Private Sub txtFocus_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtFocus.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		On Error GoTo txt_KeyPress_Error
		
		With tmrHide
			' The form closes on the next tick, about 100 ms after the key.
			.Enabled = True
			.Interval = 100
		End With
		
	txt_KeyPress_End: 
		
		
		' The key passes through unchanged; only a zero character is marked handled.
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
		
		Exit Sub
		
txt_KeyPress_Error: 
		
		If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmAutoClose.txtFocus_KeyPress"
		Call DisplayErrorMessage(Err)
		
		GoTo txt_KeyPress_End
		
	End Sub
End Class
