''' <summary>
''' Shows a progress window whose loading only sets the form icon and help via DisplayFormIcon. The
''' Load handler calls Initialise, which relabels and re-raises any error it hits. The handler then
''' catches that error and shows it with DisplayErrorMessage, so a failure to set up the form does
''' not escape the Load event.
''' </summary>
Friend Class frmProgress
	Inherits System.Windows.Forms.Form

	'---------------------------------------------------------------------------------------
	' Module    : frmProgress
	' DateTime  : 25/11/2004 13:16
	' Purpose   : Display Progress Form
	'---------------------------------------------------------------------------------------

	'Private CONSTANTS
	'===============================================================================
	Private Const mstr_MODULE_NAME As String = "frmProgress"
	'===============================================================================

	'Private FUNCTIONS/SUBS
	'===============================================================================
	Private Sub frmProgress_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

		' EXAMPLE/TEMPLATE INITIALISE SECTION
		On Error GoTo GotError
		Initialise()

		On Error GoTo 0
		Exit Sub
GotError:
		' An error whose source is EVLALIO, in any letter case, is relabelled with this handler's
		' name so the message shows where it happened.
		If UCase(Err.Source) = "EVLALIO" Then
			Err.Source = "frmProgress.Form_Load"
		End If
        DisplayErrorMessage(Err)
	End Sub

	Private Function Initialise() As Boolean

		' EXAMPLE/TEMPLATE INITIALISE SECTION
		On Error GoTo GotError
		DisplayFormIcon(Me, Me.HelpProvider1)
		Initialise = True
		On Error GoTo 0
		Exit Function
GotError:
		If UCase(Err.Source) = "EVLALIO" Then
			Err.Source = "frmProgress.Initialise"
		End If
		' Re-raising passes the relabelled error back to the caller, which is the Load handler.
		Err.Raise(Err.Number, Err.Source, Err.Description)
	End Function
End Class
