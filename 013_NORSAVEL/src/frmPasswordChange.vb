' Lets the signed-in user change their password. On load it takes the current user from the global
' data, shows the new and confirm boxes in display colours, and disables Save. Once the typed
' current password matches the stored one, or the confirm box text changes after loading, the
' boxes switch to edit colours and Save is enabled. Save re-checks the current password, checks
' each text box in the password frame for length and for a matching confirmation, then writes the
' new password through the shared VELRERIX object and closes the form if the save succeeded. Each
' handler and helper renames an error source of NORSAVEL to its own name; click and load handlers
' display the error, while helpers re-raise it to their caller.
Option Strict Off
Option Explicit On
Imports VELRERIX

Friend Class frmPasswordChange
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Set to True by edits in the confirm box and back to False only when a save succeeds;
	''' cmdSave_Click closes the form only when this is False.
	''' </summary>
	Private mblnDirty As Boolean
	''' <summary>
	''' Stays False for the whole of Initialise, so the Dirty setter ignores text changes made while
	''' the form is loading.
	''' </summary>
	Private mblnPopulated As Boolean
	''' <summary>
	''' The Dirty setter sets Update and the current-password check sets Insert; only Update makes
	''' ModificationSave write anything.
	''' </summary>
	Private mlngModificationMode As qgModificationModeEnum
	
	' user object
	Private mobjUser As clsUser

	Private Const mstr_MODULE_NAME As String = "frmPasswordChange"
	Private Const mbln_DEBUG_MODE As Boolean = False
	
	' Constants
	Private Const mlngMinPasswordLen As Integer = 3
	
	''' <summary>
	''' Modification and PasswordConfirmed share the value 1, so EnableControls treats both as the
	''' editable state.
	''' </summary>
	Private Enum qgFormStateEnum
		qgFormStateDefault = 0
		qgFormStateModification = 1
		qgFormStatePasswordConfirmed = 1
	End Enum 
	
	Public Property Dirty() As Boolean
		Get
			Dirty = mblnDirty
		End Get
		Set(ByVal value As Boolean)
			'UPGRADE_NOTE: Err object has new behaviours. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="1CA008C9-1A8F-4782-8716-6ACD40AF0E2F"'
			On Error GoTo Err_Dirty
			
			Dim lngState As qgFormStateEnum
			
			' Before population the assigned value is dropped. Afterwards any assignment, even
			' False after a successful save, forces Update mode and re-enables the edit controls.
			If Me.Populated Then
				lngState = qgFormStateEnum.qgFormStateModification
				Me.ModificationMode = qgModificationModeEnum.qgModificationModeUpdate
				
				mblnDirty = value
				
				Call EnableControls(lngState)
			End If
			
			Exit Property
			
Err_Dirty: 
			With Err
				' The comparison ignores case, so a source of "norsavel" is renamed too.
				If UCase(.Source) = "NORSAVEL" Then
					.Source = "frmPasswordChange.Dirty (Property Let)"
				End If
				
				' Re-raised so the calling event handler can display it.
				.Raise(Err.Number, .Source, Err.Description)
			End With
		End Set
	End Property
	
	Public Property ModificationMode() As modEnums.qgModificationModeEnum
		Get
			ModificationMode = mlngModificationMode
		End Get
		Set(ByVal Value As modEnums.qgModificationModeEnum)
			mlngModificationMode = Value
		End Set
	End Property
	
	
	Public Property Populated() As Boolean
		Get
			Populated = mblnPopulated
		End Get
		Set(ByVal value As Boolean)
			mblnPopulated = value
		End Set
	End Property
	
	
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click

		'UPGRADE_NOTE: Err object has new behaviours. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="1CA008C9-1A8F-4782-8716-6ACD40AF0E2F"'
		On Error GoTo Err_cmdCancel_Click

		Call ModificationActions(qgModificationActionEnum.qgModificationActionClose)
		
		Exit Sub
		
Err_cmdCancel_Click: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmPasswordChange.cmdCancel_Click"
			End If
			' Shown here rather than re-raised, because nothing above a click handler would catch
			' it.
			Call DisplayErrorMessage(Err)
		End With
	End Sub
	
	Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click

		'UPGRADE_NOTE: Err object has new behaviours. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="1CA008C9-1A8F-4782-8716-6ACD40AF0E2F"'
		On Error GoTo Err_cmdSave_Click

		' Checked again here because the Validating handler only clears a wrong entry; it does not
		' stop focus leaving the box.
		If Not ValidPassword(txtCurrentPassword.Text) Then
			Call DisplayValidationMessage("Current password is invalid")
			Call SelectText(txtCurrentPassword, 0)
			Me.cmdSave.Enabled = False
			Exit Sub
		End If

		Dim ctlCurrentControl As System.Windows.Forms.Control
		' Each TextBox in the frame goes through ValidateControlPassedIn, and the first failure
		' stops the save. Names other than the new and confirm boxes always pass.
		For	Each ctlCurrentControl In Me.fraPassword.Controls
			If TypeOf ctlCurrentControl Is System.Windows.Forms.TextBox Then
				If Not ValidateControlPassedIn(ctlCurrentControl.Name, ctlCurrentControl.Text) Then
					Call SelectText(ctlCurrentControl, 0)
                    ' Must come after validation: clearing the confirm box fires its TextChanged
                    ' handler, which sets Dirty and re-enables Save.
                    Me.cmdSave.Enabled = False
					Exit Sub
				End If
			End If
		Next 
		
		Call ModificationActions(qgModificationActionEnum.qgModificationActionSave)
		
		' Dirty is still True if ModificationSave returned False, so the form stays open and the
		' user can retry.
		If Not Me.Dirty Then Me.Close()
		
		Exit Sub
		
Err_cmdSave_Click: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmPasswordChange.cmdSave_Click"
			End If
			Call DisplayErrorMessage(Err)
		End With
	End Sub
	
	Private Sub frmPasswordChange_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
		If e.KeyCode = Keys.F1 Then
			Call ShowHelp(Me)
		End If
	End Sub
	
	Private Sub frmPasswordChange_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

		'UPGRADE_NOTE: Err object has new behaviours. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="1CA008C9-1A8F-4782-8716-6ACD40AF0E2F"'
		On Error GoTo Err_frmPasswordChange_Load
		
		Call Initialise()
		
		Exit Sub
		
Err_frmPasswordChange_Load: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmPasswordChange.Form_Load"
			End If
			Call DisplayErrorMessage(Err)
		End With
	End Sub
	
	Private Sub txtConfirmPassword_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtConfirmPassword.TextChanged
		' Marks the form dirty, which also switches it to Update mode and enables Save.
		Me.Dirty = True
	End Sub
	
	Private Sub txtConfirmPassword_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtConfirmPassword.Enter
		Call SelectText(txtConfirmPassword, 0) ' select text on entering control
	End Sub
	
	Private Sub txtConfirmPassword_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtConfirmPassword.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		' A result of 0 means the key was rejected. Handled then stops the character reaching the
		' box; any other value replaces the typed character.
		KeyAscii = ValidAlphaNumeric(KeyAscii, True, False)
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	Private Sub txtCurPassword_LostFocus()
	End Sub

	
	Private Sub txtCurrentPassword_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCurrentPassword.Enter
		Call SelectText(txtCurrentPassword, 0) ' select text on entering control
	End Sub
	
	Private Sub txtCurrentPassword_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtCurrentPassword.Validating
		' Cancel is written back unchanged, so this check never keeps focus in the box.
		Dim Cancel As Boolean = eventArgs.Cancel
		If Trim(txtCurrentPassword.Text) <> "" Then
			If ValidPassword(txtCurrentPassword.Text) Then
				' matched password
				mlngModificationMode = qgModificationModeEnum.qgModificationModeInsert ' possible insert
				' The insert mode value is cast straight to a form state; EnableControls acts only
				' on 0 and 1 and does nothing for any other value.
				Call EnableControls(CType(mlngModificationMode, qgFormStateEnum))
			Else
				' did not match password
				Call DisplayValidationMessage("Current password is invalid")
				' Clearing the box means a wrong entry is not kept for the later Save check.
				txtCurrentPassword.Text = ""
			End If
		End If
		eventArgs.Cancel = Cancel
	End Sub
	
	Private Sub txtNewPassword_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNewPassword.Enter
		Call SelectText(txtNewPassword, 0) ' select text on entering control
	End Sub
	
	Private Sub txtNewPassword_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtNewPassword.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		KeyAscii = ValidAlphaNumeric(KeyAscii, True, False)
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	Private Sub ModificationActions(ByVal vlngAction As qgModificationActionEnum)
		'UPGRADE_NOTE: Err object has new behaviours. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="1CA008C9-1A8F-4782-8716-6ACD40AF0E2F"'
		On Error GoTo Err_ModificationActions
		
		Select Case vlngAction
			Case qgModificationActionEnum.qgModificationActionSave
				' Dirty drops to False only on success, which is what lets cmdSave_Click close the
				' form.
				If ModificationSave() = True Then
					Me.Dirty = False
				End If
			Case qgModificationActionEnum.qgModificationActionClose
				Me.Close()
		End Select
		
		Exit Sub
		
Err_ModificationActions: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmPasswordChange.ModificationActions"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Sub
	
	''' <summary>
	''' Without an As clause this returns Object. It is True in every mode except Update, where it
	''' becomes UpdateUser's result.
	''' </summary>
	Public Function ModificationSave()

		ModificationSave = True

		Select Case Me.ModificationMode
			Case qgModificationModeEnum.qgModificationModeUpdate
				ModificationSave = UpdateUser()
		End Select


	End Function
	

	Public Function UpdateUser() As Boolean

		'UPGRADE_NOTE: Err object has new behaviours. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="1CA008C9-1A8F-4782-8716-6ACD40AF0E2F"'
		On Error GoTo Err_UpdateUser

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

		' update entity
		mobjUser.Password = txtNewPassword.Text

		' The result is returned as the success flag that decides whether Dirty is cleared.
		UpdateUser = gobjVELRERIX.TorteTecUpdateEntity("User", mobjUser)

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

		Exit Function

Err_UpdateUser:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPasswordChange.UpdateUser"
            End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function

	Private Sub EnableControls(ByVal vlngState As qgFormStateEnum)

		'UPGRADE_NOTE: Err object has new behaviours. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="1CA008C9-1A8F-4782-8716-6ACD40AF0E2F"'
		On Error GoTo Err_EnableControls
		
		Select Case vlngState
			Case qgFormStateEnum.qgFormStateDefault
				' The default state greys the new and confirm boxes and their labels until the
				' current password is confirmed.
				cmdSave.Enabled = False
                Call modMain.ShowControlColourTextBox(Me.txtNewPassword, qgControlTypeEnum.qgControlTypedisplay)
                Call modMain.ShowControlColourTextBox(Me.txtConfirmPassword, qgControlTypeEnum.qgControlTypedisplay)
                lblConfirmPassword.Enabled = False
                lblNewPassword.Enabled = False
			Case qgFormStateEnum.qgFormStateModification
				cmdSave.Enabled = True
				' The modification state shows both boxes as editable, enables their labels, and
				' turns Save on.
				Call modMain.ShowControlColourTextBox(Me.txtNewPassword, qgControlTypeEnum.qgControlTypeEdit)
				Call modMain.ShowControlColourTextBox(Me.txtConfirmPassword, qgControlTypeEnum.qgControlTypeEdit)
                lblConfirmPassword.Enabled = True
                lblNewPassword.Enabled = True
		End Select
		Exit Sub
		
Err_EnableControls: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmPasswordChange.EnableControls"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Sub
	
	Private Function Initialise() As Boolean
		
		'UPGRADE_NOTE: Err object has new behaviours. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="1CA008C9-1A8F-4782-8716-6ACD40AF0E2F"'
		On Error GoTo Err_Initialise
		
		' Populated is held False during loading and set True only after the controls reach their
		' default state.
		Me.Populated = False
		Call DisplayFormIcon(Me)
	
		PopulateForm()
		Call EnableControls(qgFormStateEnum.qgFormStateDefault)
		
		Me.Populated = True
		
		Exit Function
		
Err_Initialise: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmPasswordChange.Initialise"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function
	
	
	Private Sub PopulateForm()

		'UPGRADE_NOTE: Err object has new behaviours. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="1CA008C9-1A8F-4782-8716-6ACD40AF0E2F"'
		On Error GoTo Err_PopulateForm
		
		With gobjGlobalData
			Call SelectVersionResponerUserInfo(.CurrentUser)
		End With
		
		' Stores the user whose Password is checked by ValidPassword and updated by UpdateUser.
		Call SetUser(gobjGlobalData.CurrentUser)
		
		Exit Sub
		
Err_PopulateForm: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmPasswordChange.PopulateForm"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Sub
	
	
	Private Function SetUser(ByVal vobjUser As clsUser) As Boolean

		'UPGRADE_NOTE: Err object has new behaviours. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="1CA008C9-1A8F-4782-8716-6ACD40AF0E2F"'
		On Error GoTo Err_SetUser
		
		mobjUser = vobjUser
		
		Exit Function
		
Err_SetUser: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmPasswordChange.SetUser"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function
	
	Private Function ValidPassword(ByVal vstrPassword As String) As Boolean

		'UPGRADE_NOTE: Err object has new behaviours. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="1CA008C9-1A8F-4782-8716-6ACD40AF0E2F"'
		On Error GoTo Err_ValidPassword
		
		Dim lblnOK As Boolean
		
		lblnOK = False
		
		' The comparison ignores case and surrounding spaces. For example, " abc " typed against a
		' stored "ABC" matches.
		If UCase(Trim(mobjUser.Password)) = UCase(Trim(vstrPassword)) Then
			lblnOK = True
		End If
		
		
		ValidPassword = lblnOK
		
		Exit Function
		
Err_ValidPassword: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmPasswordChange.ValidPassword"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function
	
	Private Function ValidateControlPassedIn(ByVal vstrControlName As String, ByVal vStrControlText As String) As Boolean
		'UPGRADE_NOTE: Err object has new behaviours. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="1CA008C9-1A8F-4782-8716-6ACD40AF0E2F"'
		On Error GoTo Err_ValidateControlPassedIn
		
		Dim lblnOK As Boolean
		Dim lstrMessage As String
		
		lblnOK = True
		
		' New password: fewer than 3 characters fails, so "ab" fails and "abc" passes. The confirm
		' box is also compared with the new box.
		Select Case vstrControlName
			Case "txtNewPassword"
				If Len(vStrControlText) < mlngMinPasswordLen Then
					lblnOK = False
					lstrMessage = "Password is not of the minimum length of " & mlngMinPasswordLen & ". Please re-enter both"
					Call DisplayValidationMessage(lstrMessage)
				End If
			Case "txtConfirmPassword"
				If Len(vStrControlText) < mlngMinPasswordLen Then
					lblnOK = False
					lstrMessage = "Password is not of the minimum length of " & mlngMinPasswordLen & ". Please re-enter both"
					Call DisplayValidationMessage(lstrMessage)
				End If
				' Runs even after a length failure, so a short, mismatched confirmation shows both
				' messages.
				If txtNewPassword.Text <> txtConfirmPassword.Text Then
					lblnOK = False
					lstrMessage = "CONFIRM password is not the same as NEW password. Please re-enter both"
					Call DisplayValidationMessage(lstrMessage)
				End If
		End Select
		' Any failure clears both new boxes and moves focus to the new password, so the two are
		' always re-entered together.
		If lblnOK = False Then
			' clear both
			txtNewPassword.Text = ""
			txtConfirmPassword.Text = ""
			txtNewPassword.Focus()
		End If
		ValidateControlPassedIn = lblnOK
		Exit Function
Err_ValidateControlPassedIn: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmPasswordChange.ValidateControlPassedIn"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function
End Class
