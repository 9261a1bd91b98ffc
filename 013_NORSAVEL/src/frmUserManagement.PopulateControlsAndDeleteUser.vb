Option Strict Off
Option Explicit On
Partial Friend Class frmUserManagement
	Inherits System.Windows.Forms.Form
	
	
	Private Function PopulateControls(ByVal vlngPKUser As Integer, ByVal vlngPKCompany As Integer) As Boolean
		
		Dim strSQL As String
		Dim objRecordset As ADODB.Recordset
		Dim varUser As Object
		
		On Error GoTo Err_Handler
		
		Populated = False
		mlngUserCompanyId = -1
		
		objRecordset = New ADODB.Recordset
		strSQL = "Select * from tblUserCompany where lngFKUser = " & vlngPKUser & " and lngFKCompany = " & vlngPKCompany
		gobjVELRERIX.TorteTecSelectRecordset(strSQL, objRecordset, ADODB.LockTypeEnum.adLockOptimistic)
		
		With objRecordset
			If .RecordCount > 0 Then
				.MoveFirst()
				If .Fields("blnEmployeeBackProcess").Value = True Then
					chkBackProEmp.CheckState = System.Windows.Forms.CheckState.Checked
				Else
					chkBackProEmp.CheckState = System.Windows.Forms.CheckState.Unchecked
				End If
				If .Fields("blnEmployeeEdit").Value = True Then
					chkChgEmp.CheckState = System.Windows.Forms.CheckState.Checked
				Else
					chkChgEmp.CheckState = System.Windows.Forms.CheckState.Unchecked
				End If
				If .Fields("blnEmployeeView").Value = True Then
					chkViewEmp.CheckState = System.Windows.Forms.CheckState.Checked
				Else
					chkViewEmp.CheckState = System.Windows.Forms.CheckState.Unchecked
				End If
				If .Fields("blnEmployeeDelete").Value = True Then
					chkDelEmp.CheckState = System.Windows.Forms.CheckState.Checked
				Else
					chkDelEmp.CheckState = System.Windows.Forms.CheckState.Unchecked
				End If
				If .Fields("blnCompanyEdit").Value = True Then
					chkChgComp.CheckState = System.Windows.Forms.CheckState.Checked
				Else
					chkChgComp.CheckState = System.Windows.Forms.CheckState.Unchecked
				End If
				If .Fields("blnCompanyView").Value = True Then
					chkViewComp.CheckState = System.Windows.Forms.CheckState.Checked
				Else
					chkViewComp.CheckState = System.Windows.Forms.CheckState.Unchecked
				End If
				mlngUserCompanyId = .Fields("lngPKUserCompany").Value
			End If
			
		End With
		
		objRecordset.Close()
		
		
		For	Each varUser In mcolUsers.CollectionObj
			
			If varUser.PKUser = vlngPKUser Then
				mobjUser = varUser
				If varUser.Supervisor = True Then
					chkSupervisor.CheckState = System.Windows.Forms.CheckState.Checked
				Else
					chkSupervisor.CheckState = System.Windows.Forms.CheckState.Unchecked
				End If
				If varUser.LoggedOn = True Then
					chkLoggedOn.CheckState = System.Windows.Forms.CheckState.Checked
				Else
					chkLoggedOn.CheckState = System.Windows.Forms.CheckState.Unchecked
				End If
				If varUser.Locked = True Then
					chkLocked.CheckState = System.Windows.Forms.CheckState.Checked
				Else
					chkLocked.CheckState = System.Windows.Forms.CheckState.Unchecked
				End If
				If varUser.QPayModeAllowed = True Then
					chkQPayAllowed.CheckState = System.Windows.Forms.CheckState.Checked
				Else
					chkQPayAllowed.CheckState = System.Windows.Forms.CheckState.Unchecked
				End If
				If varUser.ShowReportSelection = True Then
					chkShowReportSelection.CheckState = System.Windows.Forms.CheckState.Checked
				Else
					chkShowReportSelection.CheckState = System.Windows.Forms.CheckState.Unchecked
				End If
				
				If varUser.CreateCompanies = True Then
					chkCreateCompanies.CheckState = System.Windows.Forms.CheckState.Checked
				Else
					chkCreateCompanies.CheckState = System.Windows.Forms.CheckState.Unchecked
				End If
				If varUser.FBIAllowed = True Then
					chkFBIAllowed.CheckState = System.Windows.Forms.CheckState.Checked
				Else
					chkFBIAllowed.CheckState = System.Windows.Forms.CheckState.Unchecked
				End If
				
				txtUsername.Text = varUser.Username
				txtPassword.Text = varUser.Password
				txtDisplayname.Text = varUser.Displayname
				
				If varUser.BackupAllowed = True Then
					chkBackupAllowed.CheckState = System.Windows.Forms.CheckState.Checked
				Else
					chkBackupAllowed.CheckState = System.Windows.Forms.CheckState.Unchecked
				End If
				
				If varUser.HideBulletinMsg = True Then
					chkHideBulletins.CheckState = System.Windows.Forms.CheckState.Checked
				Else
					chkHideBulletins.CheckState = System.Windows.Forms.CheckState.Unchecked
				End If
				
				If varUser.ProcessPortalUpdates = True Then
					chkProcessPortalUpdates.CheckState = System.Windows.Forms.CheckState.Checked
				Else
					chkProcessPortalUpdates.CheckState = System.Windows.Forms.CheckState.Unchecked
				End If
				
				Exit For
				
			End If
			
		Next 
		
		If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
			optCurrentSection.Enabled = True
		Else
			optCurrentSection.Enabled = False
		End If
		
		Populated = True
		
		Exit Function
		
Err_Handler: 
		
		With Err
			
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmUserManagement.PopulateControls"
			End If
			
			.Raise(.Number, .Source, .Description)
			
		End With
		
	End Function
	
	Private Sub tvwUsers_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles tvwUsers.KeyUp
		
		Dim KeyAscii As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
			
		Dim nodSelectedNode As System.Windows.Forms.TreeNode
		
		With Me
			nodSelectedNode = Me.tvwUsers.SelectedNode
			If nodSelectedNode IsNot Nothing Then RefreshForm(nodSelectedNode.Name)
		End With
		
	End Sub
	
	Private Sub tvwUsers_NodeClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles tvwUsers.NodeMouseClick
		
		Dim Node As System.Windows.Forms.TreeNode = eventArgs.Node
		
		Dim Response As Integer
		
		On Error GoTo Err_Handler
		
		If Node Is Nothing Then
			Node = Me.tvwUsers.Nodes.Item(0).Nodes.Item(0).Nodes.Item(0)
		End If
		
		If Populated Then
			mstrNodeText = Node.Text
			
			If Node.Text = "VIEWONLY" Then
				
				fraEmployee.Enabled = False
				fraCompany.Enabled = False
				fraApplyCompanies.Enabled = False
				fraGlobalSettings.Enabled = True
				
				chkLoggedOn.Enabled = True
				chkLocked.Enabled = True
				chkSupervisor.Enabled = False
				chkQPayAllowed.Enabled = False
				chkShowReportSelection.Enabled = False
				chkCreateCompanies.Enabled = False
				chkFBIAllowed.Enabled = False
				chkBackupAllowed.Enabled = False
				chkHideBulletins.Enabled = False
				chkProcessPortalUpdates.Enabled = False

			Else
				
				fraEmployee.Enabled = True
				fraCompany.Enabled = True
				fraApplyCompanies.Enabled = True
				fraGlobalSettings.Enabled = True
				
				chkLoggedOn.Enabled = True
				chkLocked.Enabled = True
				chkSupervisor.Enabled = True
				chkQPayAllowed.Enabled = True
				chkShowReportSelection.Enabled = True
				chkCreateCompanies.Enabled = True
				chkFBIAllowed.Enabled = True
				chkBackupAllowed.Enabled = True
				chkHideBulletins.Enabled = True
				chkProcessPortalUpdates.Enabled = True

			End If
			
		End If
		
		
		If Dirty Then
			If mblnChangeUserBack Then
				mblnChangeUserBack = False
				Exit Sub
			End If
			
			Response = MsgBox("Are you sure you want to lose the changes you have made?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, gobjGlobalData.CurrentVariant.ApplicationTitle)
			If Response = MsgBoxResult.No Then
				mblnChangeUserBack = True
				tvwUsers_NodeClick(Me.tvwUsers, New System.Windows.Forms.TreeNodeMouseClickEventArgs(mnodCurrent, System.Windows.Forms.MouseButtons.None, 0, 0, 0))
				Exit Sub
			Else
				Dirty = False
			End If
		End If
		
		If Me.tvwUsers.SelectedNode Is Nothing Then
			Me.tvwUsers.SelectedNode = Me.tvwUsers.Nodes.Item(0).Nodes.Item(0).Nodes.Item(0)
		End If
		mnodCurrent = Me.tvwUsers.SelectedNode
		RefreshForm(Node.Name)
		
		Exit Sub
		
Err_Handler: 
		
		With Err
			
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmUserManagement.tvwUsers_NodeClick"
			End If
			
			.Raise(.Number, .Source, .Description)
			
		End With
		
	End Sub
	
	Private Function AnyUsersLockedOut() As Boolean
		
		Dim varUser As Object
		
		On Error GoTo Err_Handler
		
		For	Each varUser In mcolUsers.CollectionObj
			
			If varUser.Locked = True Then
				
				AnyUsersLockedOut = True
				
				Exit For
				
			End If
		Next 
		
		Exit Function
		
Err_Handler: 
		
		With Err
			
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmUserManagement.AnyUsersLockedOut"
			End If
			
			.Raise(.Number, .Source, .Description)
			
		End With
		
	End Function
	
	Private Function LockUnlockUsers(ByVal vlngLockUnlock As VELRERIX.clsQTACBL.TorteTecRecLockEnum) As Boolean
		
		Dim varUser As Object
		Dim blnLockUnlock As Boolean
		
		On Error GoTo Err_Handler
		
		If vlngLockUnlock = VELRERIX.clsQTACBL.TorteTecRecLockEnum.Locked Then
			
			blnLockUnlock = False
			vlngLockUnlock = VELRERIX.clsQTACBL.TorteTecRecLockEnum.Unlocked
			
		Else
			
			blnLockUnlock = True
			vlngLockUnlock = VELRERIX.clsQTACBL.TorteTecRecLockEnum.Locked
			
		End If
		
		
		For	Each varUser In mcolUsers.CollectionObj
			
			varUser.Locked = blnLockUnlock
			
			gobjVELRERIX.TorteTecLockUnlockUser(varUser.PKUser, vlngLockUnlock)
			
		Next 
		
		Exit Function
		
Err_Handler: 
		
		With Err
			
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmUserManagement.LockUnlockUsers"
			End If
			
			.Raise(.Number, .Source, .Description)
			
		End With
		
	End Function
	
	Private Function DeleteUser(ByVal vlngPKUser As Integer) As Boolean
		
		Dim varUser As Object
		Dim lngCounter As Integer
		Dim lngNumUsers As Integer
		Dim blnOnlyOneLeft, blnDeleted As Boolean
		Dim strMessage As String
		
		On Error GoTo Err_Handler
		
		blnOnlyOneLeft = False
		blnDeleted = False
		
		lngNumUsers = mcolUsers.Count
		
		If lngNumUsers <= 1 Then
			strMessage = "You must have at least one User."
			DisplayWarningMessage((strMessage))
			Exit Function
		ElseIf lngNumUsers = 2 Then 
			blnOnlyOneLeft = True
		End If
		
		
		For	Each varUser In mcolUsers.CollectionObj
			
			lngCounter = lngCounter + 1
			
			If varUser.PKUser = vlngPKUser Then
				
				If varUser.Supervisor = True Then
					
					strMessage = "You can not delete a supervisor."
					DisplayWarningMessage((strMessage))
					
				Else
					
					If gobjVELRERIX.TorteTecDeleteEntity("User", varUser) Then
						mcolUsers.Remove(lngCounter)
						gobjGlobalData.UsersCount = gobjGlobalData.UsersCount - 1
						mlngCurrentPKUser = 0
						PopulateTree(mlngCurrentPKUser)
						PopulateControls(mlngCurrentPKUser, CInt(gobjGlobalData.CurrentCompany.PKCompany))
						blnDeleted = True
					End If
					
				End If
			End If
			
		Next 
		
		If blnOnlyOneLeft And blnDeleted Then
			varUser = mcolUsers.Item(1)
			If varUser.Supervisor = False Then
				varUser.Supervisor = True
				gobjVELRERIX.TorteTecUpdateEntity("User", varUser)
			End If
		End If
		
		DeleteUser = blnDeleted
		
		Exit Function
		
Err_Handler: 
		
		With Err
			
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmUserManagement.DeleteUser"
			End If
			
			.Raise(.Number, .Source, .Description)
			
		End With
	End Function
	
	Private Sub ClearTextAndCheckBoxes()
		
		On Error GoTo Err_Handler
		
		With Me
			
			.txtUsername.Text = ""
			.txtPassword.Text = ""
			.txtDisplayname.Text = ""
			
			.chkChgComp.CheckState = System.Windows.Forms.CheckState.Unchecked
			.chkChgEmp.CheckState = System.Windows.Forms.CheckState.Unchecked
			.chkViewComp.CheckState = System.Windows.Forms.CheckState.Unchecked
			.chkDelEmp.CheckState = System.Windows.Forms.CheckState.Unchecked
			.chkViewEmp.CheckState = System.Windows.Forms.CheckState.Unchecked
			.chkBackProEmp.CheckState = System.Windows.Forms.CheckState.Unchecked
			.chkLoggedOn.CheckState = System.Windows.Forms.CheckState.Unchecked
			.chkLocked.CheckState = System.Windows.Forms.CheckState.Unchecked
			.chkSupervisor.CheckState = System.Windows.Forms.CheckState.Unchecked
			.chkQPayAllowed.CheckState = System.Windows.Forms.CheckState.Checked
			.chkShowReportSelection.CheckState = System.Windows.Forms.CheckState.Checked
			.chkCreateCompanies.CheckState = System.Windows.Forms.CheckState.Checked
			.chkFBIAllowed.CheckState = System.Windows.Forms.CheckState.Checked
			.chkBackupAllowed.CheckState = System.Windows.Forms.CheckState.Checked
			.chkHideBulletins.CheckState = System.Windows.Forms.CheckState.Unchecked
			.chkProcessPortalUpdates.CheckState = System.Windows.Forms.CheckState.Unchecked
		End With
		
		Exit Sub
		
Err_Handler: 
		
		With Err
			
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmUserManagement.ClearTextAndCheckBoxes"
			End If
			
			.Raise(.Number, .Source, .Description)
			
		End With
		
	End Sub
	
	Private Sub txtPassword_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPassword.TextChanged
		If Populated Then Dirty = True
	End Sub
	
	Private Sub txtPassword_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPassword.Enter
		SelectText(txtPassword, 0)
	End Sub
	
	Private Sub txtPassword_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtPassword.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		KeyAscii = Asc(UCase(Chr(KeyAscii)))
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	Private Sub txtUsername_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtUsername.TextChanged
		If Populated Then Dirty = True
	End Sub
	
	Private Function UpdateUser() As Boolean
		
		On Error GoTo Err_Handler
		
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
		With mobjUser
			.Locked = chkLocked.CheckState
			.LoggedOn = chkLoggedOn.CheckState
			.UserName = txtUsername.Text
			.Password = txtPassword.Text
			.DisplayName = Trim(txtDisplayname.Text)
			.Supervisor = chkSupervisor.CheckState
			.QPayModeAllowed = chkQPayAllowed.CheckState
			.ShowReportSelection = chkShowReportSelection.CheckState
			.CreateCompanies = chkCreateCompanies.CheckState
			.FBIAllowed = chkFBIAllowed.CheckState
			.BackupAllowed = chkBackupAllowed.CheckState
			.HideBulletinMsg = chkHideBulletins.CheckState
			.ProcessPortalUpdates = chkProcessPortalUpdates.CheckState

			If .QPayModeAllowed = False Then .QPayMode = False
			If .FBIAllowed = False Then
				.HideXMLMsg = False
				.RTIUIEnabled = False
			End If
		End With
		UpdateUser = gobjVELRERIX.TorteTecUpdateEntity("User", mobjUser)
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
		Exit Function

Err_Handler:

		With Err

			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmUserManagement.UpdateUser"
			End If

			.Raise(.Number, .Source, .Description)

		End With

	End Function

	Private Function NumberofSupervisors() As Integer

		Dim varUser As Object

		On Error GoTo Err_Handler

		For Each varUser In mcolUsers.CollectionObj

			If varUser.Supervisor = True Then NumberofSupervisors = NumberofSupervisors + 1

		Next
		
		If mblnCurrentRecMadeSuper Then NumberofSupervisors = NumberofSupervisors + 1

		Exit Function

Err_Handler:

		With Err

			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmUserManagement.NumberofSupervisors"
			End If

			.Raise(.Number, .Source, .Description)

		End With

	End Function

End Class
