Option Strict Off
Option Explicit On
Public Class frmNoEmployees
	Inherits System.Windows.Forms.Form
	
	'---------------------------------------------------------------------------
	'
	' Project   : 09268_MessageToHMRC
	'
	' Module    : frmNoEmployees.frm
	'
	' Description : Information screen.
	'
	'---------------------------------------------------------------------------
	
	Private Const mstr_MODULE_NAME As String = "frmNoEmployees"
	
	Private Function Initialise() As Boolean
		
		On Error GoTo Err_Handler
		
		' ** Set form icon
		Call DisplayFormIcon(Me)			'08642_QHD1.1_EOY2001ChangePension
		
		' Replaces the designer caption with the application title.
		Me.Text = gobjGlobalData.ApplicationTitle
		
Exit_Handler: 
		
		Exit Function
		
Err_Handler: 
		
		With Err
			' Errors still tagged with the bare project name are retagged with this module and
			' procedure, so the caller can tell where they arose. The match ignores case.
			If UCase(.Source) = "NORSAVEL" Then
				.Source = mstr_MODULE_NAME & ".Initialise"
			End If
			' Re-raised with the original number and description; nothing is shown to the user
			' here.
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Function
	
	Private Sub frmNoEmployees_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
		
		' KeyPreview is on, so F1 reaches the form even while a button has focus.
		If e.KeyCode = System.Windows.Forms.Keys.F1 Then Call ShowHelp(Me)
		
	End Sub
	
	Private Sub frmNoEmployees_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		
		Call Initialise()
		
	End Sub
	
	Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
		Me.Close()
	End Sub
	
	Private Sub cmdBusinessLink_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBusinessLink.Click
		
		On Error GoTo Err_Handler
		
		' *** Use ShellExecute API call, as this appears to be the
		' *** only way to open a web page without having problems
		' *** when Internet Explorer is not set as the default browser
		Call ShellExecute(Me.Handle.ToInt32, "open", "http://www.businesslink.gov.uk/noemployerreturn", vbNullString, "", 0)
		
Exit_Handler: 
		
		Exit Sub
		
Err_Handler: 
		
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = mstr_MODULE_NAME & ".cmdBusinessLink_Click"
			End If
			Call DisplayErrorMessage(Err)
		End With
		
		GoTo Exit_Handler
		
	End Sub
	
	Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click
		
	End Sub
End Class
