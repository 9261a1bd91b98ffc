' A startup form for choosing between two exclusive modes, held in two Boolean fields and exposed
' through the Manager and Professional properties. On load it checks optPayMan and sets Manager
' true and Professional false. Each option button's CheckedChanged handler then sets one flag true
' and the other false. Continue only hides the form, so the instance and its properties remain
' readable afterwards.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Windows.Forms
Friend Class frmLoad
    Inherits System.Windows.Forms.Form
	'---------------------------------------------------------------------------------------
	' Module    : frmLoad
	' Purpose   : Start up a Manager or Professional version 
	'---------------------------------------------------------------------------------------
	
	Const mstr_MODULE_NAME As String = "frmLoad"
	Private mblnProfessional As Boolean
	Private mblnManager As Boolean
	
	Public Property Professional() As Boolean
		Get
			Professional = mblnProfessional
		End Get
		Set(ByVal Value As Boolean)
			mblnProfessional = Value
		End Set
	End Property
	Public Property Manager() As Boolean
		Get
			Manager = mblnManager
		End Get
		Set(ByVal Value As Boolean)
			mblnManager = Value
		End Set
	End Property
	
	Private Function Initialise() As Boolean
        Const PROCEDURE_NAME As String = mstr_MODULE_NAME & ".Initialise"

        ' Any error jumps to SetupError. If its source is "NORSAVEL", the source is replaced with
        ' this procedure's name, and the error is re-raised to the caller.
        On Error GoTo SetupError

        ' Setting Checked raises no CheckedChanged event if the button is already checked, so the
        ' flags are also assigned directly.
        optPayMan.Checked = True
        Professional = False
        Manager = True


        Exit Function

SetupError:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = PROCEDURE_NAME
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With


    End Function
	Private Sub cmdContinue_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdContinue.Click
		Hide()
	End Sub
	
	Private Sub frmLoad_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
		'----------------------------------------------------------------------------------
		' Decription: Process the KeyDown event
		'-----------------------------------------------------------------------------------
		If e.KeyCode = Keys.F1 Then
			ShowHelp(Me)
		End If
	End Sub
	
	Private Sub frmLoad_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Initialise()
		
	End Sub
	
	Private Sub optPayMan_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optPayMan.CheckedChanged
		' CheckedChanged also fires on the button being unchecked. Testing Checked lets only the
		' newly selected button set the flags.
		If eventSender.Checked Then
            Manager = True
            Professional = False
		End If
	End Sub
	
	Private Sub optpayPro_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optpayPro.CheckedChanged
		If eventSender.Checked Then
            Manager = False
            Professional = True
		End If
	End Sub
End Class
