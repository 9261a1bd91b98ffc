' Shows either a licence-renewal order message or an end-of-year message, chosen by which suppress
' flag the caller sets before the form loads, since Load reads those flags once to set title,
' text, layout and control visibility. When OK is pressed with the checkbox ticked, each flag that
' was set is copied into the current configuration, which is then saved through gobjVELRERIX.
' Cancel closes without saving anything. The renew button builds a web address from the variant's
' renewal site and the registration PIN, then opens it with ShellExecute.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Friend Class frmOrderMessage
	Inherits System.Windows.Forms.Form
	
	'---------------------------------------------------------------------------
	'
	' Project   : 08642_QHD1.1_EOY2001ChangePension
	'
	' Module    : frmOrderMessage.frm
	'
	' Description : Message screen.
	'
	'---------------------------------------------------------------------------
	
	Private Const mstr_MODULE_NAME As String = "frmOrderMessage"
	
	' ** Class level Variables
	Private mblnSuppressEOYMessage As Boolean
	Private mblnSuppressOrderMessage As Boolean
	
	''' <summary>
	''' Set this before showing the form, because Load reads it only once.
	''' </summary>
	Public Property SuppressEOYMessage() As Boolean
		Get
			SuppressEOYMessage = mblnSuppressEOYMessage
		End Get
		Set(ByVal Value As Boolean)
			mblnSuppressEOYMessage = Value
		End Set
	End Property
	
	Public Property SuppressOrderMessage() As Boolean
		Get
			SuppressOrderMessage = mblnSuppressOrderMessage
		End Get
		Set(ByVal Value As Boolean)
			mblnSuppressOrderMessage = Value
		End Set
	End Property
	
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		Me.Close()
	End Sub
	
	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
		
		On Error GoTo Err_Handler
		
		' ** Save supress message flag
		If chkSuppress.CheckState = System.Windows.Forms.CheckState.Checked Then
			' Only flags the caller set are copied, so ticking the box never clears a suppression
			' already saved; with neither flag set, the configuration is still saved unchanged.
			If mblnSuppressOrderMessage Then
				gobjGlobalData.CurrentConfiguration.SuppressOrderMessage = True
			End If
			If mblnSuppressEOYMessage Then
				gobjGlobalData.CurrentConfiguration.SuppressEOYMessage = True
			End If
			' If this save raises an error, control jumps to the handler and skips the Close
			' below, so the form stays open after the error message.
			gobjVELRERIX.TorteTecUpdateEntity("Configuration", gobjGlobalData.CurrentConfiguration)
		End If
		
		Me.Close()
		
Exit_Handler: 
		
		Exit Sub
		
Err_Handler: 
		
		Call DisplayErrorMessage(Err)
		
		GoTo Exit_Handler
		
	End Sub
	
	Private Sub frmOrderMessage_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
		If e.KeyCode = System.Windows.Forms.Keys.F1 Then Call ShowHelp(Me)
	End Sub
	
	Private Sub frmOrderMessage_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		On Error GoTo Err_Handler
		
		' * Set Form Icon
		Call DisplayFormIcon(Me)	'08642_QHD1.1_EOY2001ChangePension
		
		Me.lblMessage2.Text = "You can renew your software licence for next year online by clicking the button below. You will receive order confirmation from WorldPay and a separate email with your PIN number for the 2018-2019 software."
		
		' The two branches are independent; when both flags are set, the end-of-year block runs
		' second and overrides the title, message and renewal controls.
		If mblnSuppressOrderMessage Then
			
			' The order text and title are changed only for the TALMEVIK variant; other variants
			' keep their designer text.
			If gobjGlobalData.CurrentVariant.VariantType = GalneRen.Payroll.Enums.VariantType.TALMEVIK Then
				Me.lblMessage.Text = "Please ensure that you place your order for next year's software as soon as possible to avoid delays."
				Me.Text = "Order Message"
			End If
			
			' Bureau or Specialist installations never see the renewal controls.
			If gobjGlobalData.Bureau = True Or gobjGlobalData.Specialist = True Then
				Me.lblMessage2.Visible = False
				Me.lblMessage3.Visible = False
				Me.btnRenew.Visible = False
			Else
				Me.lblMessage2.Visible = True
				Me.lblMessage3.Visible = True
				Me.btnRenew.Visible = True
			End If
		End If
		
		If mblnSuppressEOYMessage Then
			Me.Text = "End of Year Message"
			Me.lblMessage.Text = "You can migrate any company once the final pay period has been closed."
			' The renewal controls are hidden, so the buttons and checkbox move up to top 44 and
			' the form shrinks to height 125.
			Me.cmdOK.Top = 44
			Me.cmdCancel.Top = 44
			Me.Height = 125
			Me.chkSuppress.Top = 44
			Me.lblMessage2.Visible = False
			Me.lblMessage3.Visible = False
			Me.btnRenew.Visible = False
		End If
		
Exit_Handler: 
		
		Exit Sub
		
Err_Handler: 
		
		Call DisplayErrorMessage(Err)
		
		GoTo Exit_Handler
		
	End Sub
	
	Private Sub btnRenew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRenew.Click
		Dim strURL As String
		
		Try
			' The four PIN groups are joined with no separator after "?pin=".
			strURL = gobjGlobalData.CurrentVariant.RenewWebsite & "?pin=" & gobjGlobalData.RegistrationDetails.RegistrationPINGroup1 & gobjGlobalData.RegistrationDetails.RegistrationPINGroup2 & gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 & gobjGlobalData.RegistrationDetails.RegistrationPINGroup4
			ShellExecute(Me.Handle.ToInt32, "open", strURL, vbNullString, "", 0)
		Catch ex As Exception
			' Errors here appear in a plain message box prefixed with the handler's name, not
			' through DisplayErrorMessage.
			MsgBox("btnRenew_Click " & ex.Message)
		End Try
		
	End Sub
End Class
