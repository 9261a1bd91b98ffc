' Runs a sign-on form that checks a typed user name and password against the stored user list and
' decides whether to let that user in. Text in both boxes enables OK. OK asks ValidLogin for the
' matching user and a count of signed-on users, then applies the user-limit, lock-out and
' already-signed-on rules, and hides the form on success. A one-minute timer started at load
' counts idle minutes and opens frmAutoClose once a limit passes, unless OK is pressed first.
' Event handlers show their errors; Initialise and ValidLogin re-raise theirs to the calling
' handler.
Option Explicit On

Imports VELRERIX

Friend Class frmSignon
	Inherits System.Windows.Forms.Form
	'
	'Form        frmSignon
	'Abstract    User authentication
	'

	Const mstr_MODULE_NAME As String = "frmSignon"
	
	'UPGRADE_NOTE: DefInt A-Z statement was removed. Variables were explicitly declared as type Short. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="92AFC049-1937-47C6-B317-08C0F081AAE8"'
	Private mblnDirty As Boolean '   TRUE if Login fields have been altered
	''' <summary>
	''' Counts timer ticks since load and is never reset, so the auto-close dialog can appear at
	''' most once per form instance.
	''' </summary>
	Private mlngTimer As Integer
	
	Public Property Dirty() As Boolean
		Get
			Dirty = mblnDirty
		End Get
		Set(ByVal Value As Boolean)
			mblnDirty = Value
			' Tying OK to the flag keeps an incomplete sign-on from being submitted by clicking.
			cmdOK.Enabled = mblnDirty
		End Set
	End Property


	'UPGRADE_WARNING: Event cmdCancel.Click may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		On Error GoTo Err_Renamed
		
		Me.Close()
		
		Exit Sub
		
Err_Renamed: 
		With Err
			' Errors tagged with the project source are relabelled with this handler's name so the
			' message shows where they were caught; errors from other sources keep their own
			' source.
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmSignon.cmdCancel_Click"
			End If
			DisplayErrorMessage(Err)
		End With
		
	End Sub

	Private Sub tmrLogon_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tmrLogon.Tick
		On Error GoTo Err_Renamed
		Dim lngTimerTarget As Integer
		Dim objFrmAutoClose As frmAutoClose
		
		' Ticks come once a minute. With target 1, the counter goes 0 to 1 and then 1 to 2, and
		' the third tick finds 2 > 1, so the dialog shows after about three minutes. With target
		' 100 it shows on the 102nd tick.
		If System.IO.Directory.Exists("C:\catclawpigeon") = True Then
			lngTimerTarget = 100
		Else
			lngTimerTarget = 1
		End If
		
		If mlngTimer > lngTimerTarget Then
			objFrmAutoClose = New frmAutoClose
			objFrmAutoClose.ShowDialog()
			objFrmAutoClose.Dispose()
			' The timer is switched off only after the modal dialog returns.
			tmrLogon.Enabled = False
			objFrmAutoClose = Nothing
		Else
			mlngTimer = mlngTimer + 1
		End If
		
		Exit Sub
		
Err_Renamed: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmSignon.tmrLogon_Timer"
			End If
			DisplayErrorMessage(Err)
		End With
		
	End Sub

	'UPGRADE_WARNING: Event cmdOK.Click may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
		On Error GoTo Err_Renamed
		Dim blnNoRegDetails As Boolean
		Dim blnLogin As Boolean
		Dim blnLoggedin As Boolean
		Dim lngUsersCount As Integer
		Dim strMessage As String
		Dim objTempUser As New clsUser
		
		blnLogin = False
		
		' Stopped on every OK press, even a failed one, so auto-close no longer fires; only
		' Initialise turns the timer back on.
		tmrLogon.Enabled = False
		
		If System.IO.Directory.Exists("TALMEVIK DEV MSG") = True Then
			MsgBox("ValidLogin")
		End If
		
		' ValidLogin's count includes the signing-in user unless the name is VIEWONLY, and it sets
		' blnNoRegDetails when no registration details are loaded, which skips the limit check
		' below.
		If ValidLogin(blnLoggedin, lngUsersCount, objTempUser, blnNoRegDetails) Then
			'UPGRADE_WARNING: Couldn't resolve default property of object gobjGlobalData.UsersCount. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			gobjGlobalData.UsersCount = lngUsersCount
			
			'UPGRADE_WARNING: Couldn't resolve default property of object gobjGlobalData.MaxUsers. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			If gobjGlobalData.UsersCount >= (gobjGlobalData.MaxUsers + 1) And Not blnNoRegDetails Then
				' Reached when the count exceeds MaxUsers. For example, MaxUsers 5 with five
				' others signed on gives 6 >= 6. A supervisor gets in here even if locked.
				If objTempUser.Supervisor Then
					SetUserToLoggedIn(objTempUser)
					blnLogin = True
					'UPGRADE_WARNING: Couldn't resolve default property of object gobjGlobalData.RegistrationDetails.RegistrationPINGroup3. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				ElseIf (gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 8802 Or gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 8803) And gobjGlobalData.MaxUsers = 99 Then 
					If objTempUser.Locked Then
						strMessage = "WARNING - User " & objTempUser.UserName & " is locked out. Please see your supervisor for assistance."
						DisplayWarningMessage((strMessage))
					Else
						SetUserToLoggedIn(objTempUser)
						blnLogin = True
					End If
				Else
					strMessage = "WARNING - The Maximum number of users are already logged on."
					DisplayWarningMessage((strMessage))
				End If
			Else
				' Under the limit, a lock-out blocks only non-supervisors.
				If objTempUser.Locked Then
					If Not (objTempUser.Supervisor) Then
						strMessage = "WARNING - User " & objTempUser.UserName & " is locked out. Please see your supervisor for assistance."
						DisplayWarningMessage((strMessage))
						blnLogin = False
					Else
						SetUserToLoggedIn(objTempUser)
						blnLogin = True
					End If
				Else
					' blnLoggedin is the matched user's own LoggedOn flag, so this refuses a
					' second session for the same name.
					If blnLoggedin Then
						'UPGRADE_WARNING: Couldn't resolve default property of object objTempUser.Supervisor. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
						'UPGRADE_WARNING: Couldn't resolve default property of object gobjGlobalData.CurrentConfiguration.DisableLoginCount. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
						If (objTempUser.Supervisor) Or (gobjGlobalData.CurrentConfiguration.DisableLoginCount) Then
							SetUserToLoggedIn(objTempUser)
							blnLogin = True
						ElseIf UCase(objTempUser.UserName) = "VIEWONLY" Then 
							SetUserToLoggedIn(objTempUser)
							blnLogin = True
						Else
							strMessage = "This user name is already logged in." & vbNewLine & vbNewLine & "Please see your supervisor for assistance."
							DisplayWarningMessage((strMessage))
							blnLogin = False
						End If
					Else
						SetUserToLoggedIn(objTempUser)
						blnLogin = True
					End If
				End If
			End If
		Else
			strMessage = "Invalid Login, try again!"
			DisplayInformationMessage((strMessage))
			txtUserName.Focus()
		End If
		
		If System.IO.Directory.Exists("TALMEVIK DEV MSG") = True Then
			MsgBox("finish login")
		End If
		
		' Hide does not raise FormClosed, so Tidyup does not run on a successful sign-on.
		If blnLogin Then
			Me.Hide()
		End If
		
		Exit Sub
		
Err_Renamed: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmSignon.cmdOK_Click"
			End If
			DisplayErrorMessage(Err)
		End With
		
	End Sub
	
	Private Sub frmSignon_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F1 opens help from anywhere on the form.
        If e.KeyCode = Keys.F1 Then ShowHelp(Me)
	End Sub
	
	'UPGRADE_WARNING: Event frmSignon.Load may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
	Private Sub frmSignon_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		On Error GoTo Err_Renamed
		
		Initialise()
		
		Exit Sub
		
Err_Renamed: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmSignon.Form_Load"
			End If
			DisplayErrorMessage(Err)
		End With
		
	End Sub
	
	Private Sub frmSignon_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		
		On Error GoTo Err_Renamed
		
		Tidyup()
		
		Exit Sub
		
Err_Renamed: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmSignon.Form_Unload"
			End If
			DisplayErrorMessage(Err)
		End With
		
	End Sub

	''' <summary>
	''' Both text handlers apply the same test, so the order in which the boxes are filled doesn't
	''' matter.
	''' </summary>
	Private Sub txtPassword_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPassword.TextChanged
		On Error GoTo Err_Renamed
		
		'   Set the dirty flag if appropriate, enable OK button
		If txtPassword.Text <> "" And txtUserName.Text <> "" Then
			Dirty = True
		Else
			Dirty = False
		End If
		
		Exit Sub
		
Err_Renamed: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmSignon.txtPassword_Change"
			End If
			DisplayErrorMessage(Err)
		End With
		
	End Sub

	Private Sub txtUsername_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtUserName.TextChanged
		On Error GoTo Err_Renamed
		
		'   Set the dirty flag if appropriate, enable OK button
		If txtPassword.Text <> "" And txtUserName.Text <> "" Then
			Dirty = True
		Else
			Dirty = False
		End If
		
		Exit Sub
		
Err_Renamed: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmSignon.txtUsername_Change"
			End If
			DisplayErrorMessage(Err)
		End With
		
	End Sub

	Private Sub txtPassword_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPassword.Enter
		On Error GoTo Err_Renamed
		
		'Select contents of this text box, on entry
		'UPGRADE_ISSUE: TextBox property txtPassword.SelStart was not upgraded. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="FAE78A8D-8978-4FD4-8208-5B7324A8F795"'
		SelectText(txtPassword, 0)
		
		Exit Sub
		
Err_Renamed: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmSignon.txtPassword_GotFocus"
			End If
			DisplayErrorMessage(Err)
		End With
		
	End Sub

	Private Sub txtUsername_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtUserName.Enter
		On Error GoTo Err_Renamed
		
		'Select contents of this text box, on entry
		'UPGRADE_ISSUE: TextBox property txtUsername.SelStart was not upgraded. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="FAE78A8D-8978-4FD4-8208-5B7324A8F795"'
		SelectText(txtUserName, 0)
		
		Exit Sub
		
Err_Renamed: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmSignon.txtUsername_GotFocus"
			End If
			DisplayErrorMessage(Err)
		End With
		
	End Sub

	Private Sub txtPassword_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtPassword.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		
		On Error GoTo Err_Renamed
		
		'   Ignore invalid keys
		If (KeyAscii < 65 Or KeyAscii > 90) And (KeyAscii < 97 Or KeyAscii > 122) And (KeyAscii < 48 Or KeyAscii > 57) And (KeyAscii < 96 Or KeyAscii > 105) And KeyAscii <> 8 Then
			KeyAscii = 0
		End If
		
		GoTo EventExitSub
		
Err_Renamed: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmSignon.txtPassword_KeyPress"
			End If
			DisplayErrorMessage(Err)
		End With
		
EventExitSub: 
		' Also reached after an error, so the key is still written back.
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	Private Sub Initialise()
		On Error GoTo Err_Renamed
		
		Dirty = False
		' Interval is in milliseconds, so 60000 gives one tick per minute for tmrLogon_Tick's
		' counter.
		tmrLogon.Enabled = True
		tmrLogon.Interval = 60000
		
		
		
		GoTo EventExitSub
		
Err_Renamed: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmSignon.Initialise"
			End If
			' Re-raised rather than shown, so frmSignon_Load's handler displays it.
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
EventExitSub: 
		
	End Sub
	
	''' <summary>
	''' Returns True when the name and password match a stored user or the codeword check passes.
	''' The matched user goes into rObjUser, its LoggedOn flag into rblnLoggedin, and the signed-on
	''' count into rlngNumUsers.
	''' </summary>
	Private Function ValidLogin(ByRef rblnLoggedin As Boolean, ByRef rlngNumUsers As Integer, ByRef rObjUser As clsUser, ByRef rblnNoRegDetails As Boolean) As Boolean
		Dim strPIN As String
		Dim strStoredPIN As String
		Dim strPassword As String
		Dim objTempUsers As clsUsers
		Dim objTempUser As New clsUser
		
		On Error GoTo PROC_ERR
		
		ValidLogin = False
		
		rblnLoggedin = False
		rlngNumUsers = 0
		
		' strPassword holds the user name and strPIN the password, both upper-cased so matching
		' ignores case; only the name is trimmed.
		strPassword = UCase(Trim(txtUserName.Text))
		strPIN = UCase(txtPassword.Text)
		
		'UPGRADE_WARNING: Use of Null/IsNull() detected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
		If gobjGlobalData.RegistrationDetails Is Nothing Then 
			' With no registration details the expected codeword password is the literal "SVR".
			rblnNoRegDetails = True
			strStoredPIN = "SVR"
		Else
			rblnNoRegDetails = False
			' Joins one character from RightString of PIN group 1, two from LeftString of group 2,
			' then characters 1, 2 and 4 of the time text. For a time text of "14:35:07" that last
			' part is "143", so the value changes every ten minutes.
			strStoredPIN = RightString(gobjGlobalData.RegistrationDetails.RegistrationPINGroup1, 1) & _
				LeftString(gobjGlobalData.RegistrationDetails.RegistrationPINGroup2, 2) & _
				LeftString(CStr(TimeOfDay), 2) & Mid(CStr(TimeOfDay), 4, 1)
		End If
		
		objTempUsers = New clsUsers
		' If the user list can't be loaded, the function returns False with a count of 0.
		If gobjVELRERIX.TorteTecSelectEntities("User", clsQTACBL.TorteTecFieldSelectionEnum.QG_FIELDS_ALL, objTempUsers, Nothing, clsQTACBL.TorteTecSortOrderEnum.QG_SORT_NONE) Then
			For	Each objTempUser In objTempUsers.CollectionObj
				' If several users match, each adds to the count and the last one is returned.
				If strPassword = UCase(objTempUser.UserName) And _
						 strPIN = UCase(objTempUser.Password) Then
					If strPassword = "VIEWONLY" Then
						rblnLoggedin = objTempUser.LoggedOn
						ValidLogin = True
						rObjUser = objTempUser
					Else	
						rblnLoggedin = objTempUser.LoggedOn
						rlngNumUsers = rlngNumUsers + 1
						ValidLogin = True
						rObjUser = objTempUser
					End If
				Else
					' Non-matching users count only when already signed on; a matching user counts
					' whether signed on or not.
					If objTempUser.LoggedOn Then
						rlngNumUsers = rlngNumUsers + 1
					End If
				End If
			Next objTempUser
			
			'   Check for Super Cryptic Codeword
			If strPassword = UCase("SVR") And strPIN = UCase(strStoredPIN) Then
				' The last supervisor in the collection becomes the returned user.
				For	Each objTempUser In objTempUsers.CollectionObj
					If objTempUser.Supervisor Then
						rObjUser = objTempUser
					End If
				Next objTempUser
				' With no supervisor stored, rObjUser keeps whatever it held before, so the
				' codeword succeeds only if that user is a supervisor.
				If rObjUser.Supervisor Then
					rlngNumUsers = rlngNumUsers + 1
					ValidLogin = True
				End If
			End If
			
		End If
		
		
		
PROC_EXIT: 
		Exit Function
		
PROC_ERR: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmSignon.ValidLogin"
			End If
			' Re-raised so cmdOK_Click's handler shows it; the ByRef outputs keep whatever was set
			' before the error.
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Function
End Class
