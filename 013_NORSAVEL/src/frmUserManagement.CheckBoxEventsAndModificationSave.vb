' Handles the user-management form's editing cycle: the permission check boxes, the add, delete,
' lock, print, save and close buttons, and form load and close. Every check box handler marks the
' form Dirty only while Populated is True, so any code that refills the form turns Populated off
' first and back on afterwards. Setting Dirty switches the enabled controls between modification
' and default states, and clearing it puts ModificationMode back to update. A save runs from
' cmdSave_Click through ModificationActions to ModificationSave, which writes the rows, refills
' the form, reselects the tree node and refreshes the global current user.
Option Strict Off
Option Explicit On

Imports VELRERIX.clsUser
Imports VELRERIX.clsUserCompany
Imports VELRERIX.clsDefaultUserManagement
Imports VELRERIX

Partial Friend Class frmUserManagement
	Inherits System.Windows.Forms.Form

	'This procedure layer traps an error then forces the program to
	'raise it to the higher levels.

	Public Property Dirty() As Boolean
		Get
			Dirty = mblnDirty
		End Get
		Set(ByVal Value As Boolean)
			' Errors here are re-raised rather than shown, so the event handler that set Dirty
			' reports them through its own handler.
			On Error GoTo PropertyLet_Dirty_Error

			Dim lngFormState As qgFormStateEnum
			' While Populated is False the value is ignored entirely, so mblnDirty keeps its old
			' value and the controls are not re-enabled; this lets the form be filled without
			' looking edited.
			If Populated Then
				If Value = True Then
					lngFormState = qgFormStateEnum.qgFormStateModification
				Else
					lngFormState = qgFormStateEnum.qgFormStateDefault
					' Clearing Dirty also ends any insert in progress. After a new user is saved,
					' later edits are therefore treated as updates of that row.
					Me.ModificationMode = qgModificationModeEnum.qgModificationModeUpdate
				End If
				mblnDirty = Value
				Me.EnableControls(lngFormState)
			End If
			Exit Property

PropertyLet_Dirty_Error:

			With Err
				' Only a source still equal to the bare project name, compared case-insensitively,
				' is replaced, so a more specific source set by a deeper procedure is kept.
				If UCase(.Source) = "NORSAVEL" Then
					.Source = "frmUserManagement.Dirty (Property Let)"
				End If
				.Raise(Err.Number, .Source, Err.Description)
			End With
		End Set
	End Property
	''' <summary>
	''' Unlike Dirty, setting this has no side effects; it only chooses insert or update in
	''' ModificationSave and the supervisor-count check.
	''' </summary>
	Public Property ModificationMode() As qgModificationModeEnum
		Get
			ModificationMode = mlngModificationMode
		End Get
		Set(ByVal Value As qgModificationModeEnum)
			mlngModificationMode = Value
		End Set
	End Property
	''' <summary>
	''' Set False around any code that writes to the check boxes, so their CheckStateChanged
	''' handlers skip marking the form Dirty.
	''' </summary>
	Public Property Populated() As Boolean
		Get
			Populated = mblnPopulated
		End Get
		Set(ByVal Value As Boolean)
			mblnPopulated = Value
		End Set
	End Property
	Private Sub cmdClose_Click()
		On Error GoTo cmdClose_Click_Error

		' Close only hides the form, so FormClosing and its unsaved-changes prompt do not run on
		' this path.
		Call ModificationActions(qgModificationActionEnum.qgModificationActionClose)

		Exit Sub

cmdClose_Click_Error:

		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmUserManagement.cmdClose_Click"
			End If
		End With
		DisplayErrorMessage(Err)
	End Sub
	Private Sub chkApplyAllCompanies_Click()
		' The field is flipped on every call, whatever the check box's own state is.
		If mblnApplyAllCompanies Then
			mblnApplyAllCompanies = False
		Else
			mblnApplyAllCompanies = True
		End If
	End Sub
	Private Sub chkBackProEmp_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkBackProEmp.CheckStateChanged
		If Populated Then
			Me.Dirty = True
			Call SetSupervisorChktoTrue(chkBackProEmp)
		End If

		' This cascade sits outside the Populated guard, so it also runs while the form is being
		' filled. Checking back-processing checks change-employee, whose handler in turn checks
		' view-employee.
		If chkBackProEmp.CheckState = System.Windows.Forms.CheckState.Checked Then
			chkChgEmp.CheckState = System.Windows.Forms.CheckState.Checked
		End If
	End Sub
	Private Sub chkBackupAllowed_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkBackupAllowed.CheckStateChanged
		If Populated Then
			Me.Dirty = True
			Call SetSupervisorChktoTrue(chkBackupAllowed)
		End If
	End Sub
	Private Sub chkChgComp_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkChgComp.CheckStateChanged
		If Populated Then
			Me.Dirty = True
			Call SetSupervisorChktoTrue(chkChgComp)
		End If

		' Change-company implies view-company; chkViewComp_CheckStateChanged re-checks
		' view-company if someone unchecks it while change-company is still checked.
		If chkChgComp.CheckState = System.Windows.Forms.CheckState.Checked Then
			chkViewComp.CheckState = System.Windows.Forms.CheckState.Checked
		End If
	End Sub
	Private Sub chkChgEmp_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkChgEmp.CheckStateChanged
		If Populated Then
			Me.Dirty = True
			Call SetSupervisorChktoTrue(chkChgEmp)
		End If

		' Change-employee implies view-employee, and losing change-employee also removes
		' delete-employee, so delete is never left checked without change.
		If chkChgEmp.CheckState = System.Windows.Forms.CheckState.Checked Then
			chkViewEmp.CheckState = System.Windows.Forms.CheckState.Checked
		Else
			chkDelEmp.CheckState = System.Windows.Forms.CheckState.Unchecked
		End If
	End Sub
	Private Sub chkCreateCompanies_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkCreateCompanies.CheckStateChanged
		If Populated Then
			Me.Dirty = True
		End If
	End Sub
	Private Sub chkDelEmp_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkDelEmp.CheckStateChanged
		If Populated Then
			Me.Dirty = True
			Call SetSupervisorChktoTrue(chkDelEmp)
		End If

		' Delete-employee implies change-employee, which through its own handler also checks
		' view-employee.
		If chkDelEmp.CheckState = System.Windows.Forms.CheckState.Checked Then
			chkChgEmp.CheckState = System.Windows.Forms.CheckState.Checked
		End If
	End Sub
	Private Sub chkFBIAllowed_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkFBIAllowed.CheckStateChanged
		If Populated Then
			Me.Dirty = True
		End If
	End Sub
	Private Sub chkHideBulletins_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkHideBulletins.CheckStateChanged
		If Populated Then
			Me.Dirty = True
		End If
	End Sub
	Private Sub chkLocked_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkLocked.CheckStateChanged
		If Populated Then
			Me.Dirty = True
		End If
	End Sub
	Private Sub chkLoggedOn_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkLoggedOn.CheckStateChanged
		If Populated Then
			Me.Dirty = True
		End If
	End Sub
	Private Sub chkQPayAllowed_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkQPayAllowed.CheckStateChanged
		If Populated Then
			Me.Dirty = True
		End If
	End Sub
    Private Sub chkShowReportSelection_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkShowReportSelection.CheckStateChanged
        If Populated Then
            Me.Dirty = True
        End If
    End Sub
    ''' <summary>
    ''' The whole handler is guarded by Populated, so defaults and record loading never trigger the
    ''' supervisor-count check or SetPermissionsToTrue.
    ''' </summary>
    Private Sub chkSupervisor_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSupervisor.CheckStateChanged
        If Populated Then
            If chkSupervisor.CheckState = System.Windows.Forms.CheckState.Unchecked Then
                ' With fewer than two supervisors in update mode, for example a count of 1,
                ' unchecking is refused. In insert mode the new user is not yet counted, so
                ' unchecking is always allowed.
                If NumberofSupervisors() < 2 And ModificationMode = qgModificationModeEnum.qgModificationModeUpdate Then
                    ' CInt(True) is -1 in Visual Basic and Abs gives 1, which equals
                    ' CheckState.Checked. Setting it raises this event again, and that nested call
                    ' takes the checked branch.
                    chkSupervisor.CheckState = System.Math.Abs(CInt(True))
                    Dim Msg As String = "There must always be at least one supervisor"
                    DisplayWarningMessage(Msg)
                Else
                    Me.Dirty = True
                End If
                mblnCurrentRecMadeSuper = False
            Else
                ' Making a user a supervisor turns on the other permissions before the record is
                ' marked as changed.
                Call SetPermissionsToTrue()
                mblnCurrentRecMadeSuper = True
                Me.Dirty = True
            End If
        End If
    End Sub
	Private Sub chkViewComp_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkViewComp.CheckStateChanged
		If Populated Then
			Me.Dirty = True
			Call SetSupervisorChktoTrue(chkViewComp)
		End If

		' Unchecking view-company while change-company is still checked sets it straight back,
		' which raises this event once more with the state already Checked.
		If chkChgComp.CheckState = System.Windows.Forms.CheckState.Checked Then
			chkViewComp.CheckState = System.Windows.Forms.CheckState.Checked
		End If
	End Sub
	Private Sub chkViewEmp_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkViewEmp.CheckStateChanged
		If Populated Then
			Me.Dirty = True
			Call SetSupervisorChktoTrue(chkViewEmp)
		End If

		' Same rule for employees: view cannot be cleared while change is checked.
		If chkChgEmp.CheckState = System.Windows.Forms.CheckState.Checked Then
			chkViewEmp.CheckState = System.Windows.Forms.CheckState.Checked
		End If
	End Sub
	Private Sub cmdAddNewUser_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAddNewUser.Click
		'throw off the check for a changed record
		mlngModificationMode = qgModificationModeEnum.qgModificationModeInsert
		' Populated is off so that clearing the boxes and applying defaults does not set Dirty.
		' That also stops the Dirty setter from switching the mode back to update.
		Me.Populated = False

		Call EnableContainerControls(True, Me, Me.fraEmployee)
		Call EnableContainerControls(True, Me, Me.fraCompany)
		Call EnableContainerControls(True, Me, Me.fraApplyCompanies)
		Call EnableContainerControls(True, Me, Me.fraGlobalSettings)

		' Boxes are cleared first so that fields SetDefaults does not touch start empty;
		' SetDefaults' result is not checked.
		Call ClearTextAndCheckBoxes()

		SetDefaults()

		Me.cmdAddNewUser.Enabled = False

        ' Turning Populated back on does not set Dirty; the form only becomes dirty once the user
        ' edits something.
        Me.Populated = True
	End Sub
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		Me.Close()
	End Sub
	Private Sub cmdDeleteUser_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDeleteUser.Click
		' Deletion acts on whichever user the tree selection last loaded into mlngCurrentPKUser.
		Call DeleteUser(mlngCurrentPKUser)
	End Sub
	Private Sub cmdLocking_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdLocking.Click
		On Error GoTo cmdLocking_Click_Error

		' Populated is off while chkLocked is set in code, so the lock toggle itself does not mark
		' the record as edited.
		Me.Populated = False
		' mlngAnyLockedUsers acts as a toggle. At 0 this click unlocks everyone and stores 1, so
		' the next click locks everyone and stores 0 again. The button caption always names the
		' next action.
		If mlngAnyLockedUsers = 0 Then
			Call LockUnlockUsers(VELRERIX.clsQTACBL.TorteTecRecLockEnum.qgRecUnLock)
			mlngAnyLockedUsers = 1
			mobjUser.Locked = False
			chkLocked.CheckState = System.Windows.Forms.CheckState.Unchecked
			cmdLocking.Text = "Lockout All"
		Else
			Call LockUnlockUsers(VELRERIX.clsQTACBL.TorteTecRecLockEnum.qgRecLock)
			mlngAnyLockedUsers = 0
			' The box is cleared and then checked, so CheckStateChanged fires even if it was
			' already checked.
			chkLocked.CheckState = System.Windows.Forms.CheckState.Unchecked
			mobjUser.Locked = True
			chkLocked.CheckState = System.Windows.Forms.CheckState.Checked
			cmdLocking.Text = "Unlock All"
		End If

		Call EnableContainerControls(True, Me, Me.fraEmployee)
		Call EnableContainerControls(True, Me, Me.fraCompany)
		Call EnableContainerControls(True, Me, Me.fraApplyCompanies)
		Call EnableContainerControls(True, Me, Me.fraGlobalSettings)

		'the procedure to populate the tree needs to store and return the 
		'mlngCurrentPK key so that if the record is deleted, the correct record 
		'can be selected for the next populate.
		Me.Populated = True

		' The user collection is reloaded from the database so the tree reflects the new lock
		' states.
		mcolUsers = New clsUsers

		Call gobjVELRERIX.TorteTecSelectEntities("User", clsQTACBL.TorteTecFieldSelectionEnum.qgAllFields, mcolUsers)

		Call PopulateTree(mlngCurrentPKUser)

		Dim objNode As System.Windows.Forms.TreeNode = tvwUsers.SelectedNode
		' Calling the node-click handler with synthetic arguments reloads the selected user's
		' details, as if the node had been clicked.
		Call tvwUsers_NodeClick(tvwUsers, New System.Windows.Forms.TreeNodeMouseClickEventArgs(objNode, System.Windows.Forms.MouseButtons.None, 0, 0, 0))

		Exit Sub

cmdLocking_Click_Error:

		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmUserManagement.cmdLocking_Click"
			End If
		End With
		DisplayErrorMessage(Err)
	End Sub
	Private Sub cmdPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPrint.Click
		On Error GoTo cmdPrint_Click_Error

        Dim objReportDefs As New NORSAVEL.clsReportValues

        ' The form only chooses the report definition by its id; InitReport does the printing.
        objReportDefs.ReportId = 48
        InitReport(objReportDefs)

		objReportDefs = Nothing

		Exit Sub

cmdPrint_Click_Error:

		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmUserManagement.cmdPrint_Click"
			End If
		End With
		DisplayErrorMessage(Err)
	End Sub
	Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click
		On Error GoTo cmdSave_Click_Error

        ' Trim makes whitespace-only entries count as empty, so both fields need real text before
        ' any save is tried.
        If Not Trim(txtUsername.Text) = "" And Not Trim(txtPassword.Text) = "" Then
            Call ModificationActions(qgModificationActionEnum.qgModificationActionSave)

        Else

            DisplayWarningMessage("Username and Password must be entered")

        End If

        ' The frames are re-enabled after both outcomes, including when the warning was shown.
        Call EnableContainerControls(True, Me, Me.fraEmployee)
        Call EnableContainerControls(True, Me, Me.fraCompany)
        Call EnableContainerControls(True, Me, Me.fraApplyCompanies)
        Call EnableContainerControls(True, Me, Me.fraGlobalSettings)

        Exit Sub

cmdSave_Click_Error:

        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmUserManagement.cmdSave_Click"
            End If
        End With
        DisplayErrorMessage(Err)
    End Sub
    Private Sub ModificationActions(ByVal vlngAction As qgModificationActionEnum)

        'this function carries out the selected action. Selected action
        'is passed into the function. There is the potential error trap
        '(vblngAction) raising the error so that the calling procedure
        'can handle it.
        On Error GoTo ModificationActions_Error

        ' Action values other than close and save fall through and do nothing.
        Select Case vlngAction
            Case qgModificationActionEnum.qgModificationActionClose
                Me.Hide()
            Case qgModificationActionEnum.qgModificationActionSave
                ' Dirty is cleared only when ModificationSave returns True; an insert whose
                ' InsertUser fails leaves the form dirty so the user can retry.
                If ModificationSave() Then
                    Me.Dirty = False
                End If
        End Select

        Exit Sub

ModificationActions_Error:

        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmUserManagement.ModificationActions"
            End If
            .Raise(.Number, .Source, .Description)
        End With
    End Sub
    Private Sub frmUserManagement_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        'This procedure runs when the form is closed.

        On Error GoTo frmUserManagement_Unload_Err

        Dim lngResponse As Integer
        Dim strMsg As String

        ' A clean form closes without a prompt; TidyForm runs on every path that lets the close go
        ' ahead.
        If Dirty Then
            strMsg = "Are you sure you want to lose the changes you have made?"
            lngResponse = MsgBox(strMsg, MsgBoxStyle.Question + MsgBoxStyle.YesNo, gobjGlobalData.CurrentVariant.ApplicationTitle)
            ' 6 is the Yes result of MsgBox; any other answer cancels the close and keeps the
            ' unsaved edits.
            If lngResponse = 6 Then
                Call TidyForm()
                e.Cancel = False
            Else
                e.Cancel = True
            End If
        Else
            Call TidyForm()
        End If

        Exit Sub

frmUserManagement_Unload_Err:

        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmUserManagement.Form_Unload"
            End If
        End With
        DisplayErrorMessage(Err)

    End Sub
    Private Sub frmUserManagement_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error GoTo frmUserManagement_Load_Error

        Call Initialise()

        Exit Sub

frmUserManagement_Load_Error:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmUserManagement.Form_Load"
            End If
        End With
        DisplayErrorMessage(Err)
    End Sub
    ''' <summary>
    ''' Fills every permission check box from the first DefaultUserManagement row and returns True,
    ''' or returns False and leaves the boxes as they were if the select fails.
    ''' </summary>
    Function SetDefaults()

        'Purpose : To set the values of the checkboxes to be those of the defaults.

        Dim blnResult As Boolean = False
        Dim fOK As Boolean
        Dim objDefaults As New clsDefaultUserManagements

        fOK = gobjVELRERIX.TorteTecSelectEntities("DefaultUserManagement", _
                                          clsQTACBL.TorteTecFieldSelectionEnum.qgAllFields, objDefaults)
        If fOK Then
            With Me


                ' Order matters because the cascade handlers still run here. For example, with
                ' DeleteEmployee True and ChangeEmployee False, checking delete first checks
                ' change; setting change to Unchecked afterwards then unchecks delete again.
                .chkChgComp.CheckState = IIf(objDefaults(1).ChangeCompany = True, System.Windows.Forms.CheckState.Checked, System.Windows.Forms.CheckState.Unchecked)
                .chkViewComp.CheckState = IIf(objDefaults(1).ViewCompany = True, System.Windows.Forms.CheckState.Checked, System.Windows.Forms.CheckState.Unchecked)
                .chkBackProEmp.CheckState = IIf(objDefaults(1).BackProcessEmployee = True, System.Windows.Forms.CheckState.Checked, System.Windows.Forms.CheckState.Unchecked)
                .chkDelEmp.CheckState = IIf(objDefaults(1).DeleteEmployee = True, System.Windows.Forms.CheckState.Checked, System.Windows.Forms.CheckState.Unchecked)
                .chkChgEmp.CheckState = IIf(objDefaults(1).ChangeEmployee = True, System.Windows.Forms.CheckState.Checked, System.Windows.Forms.CheckState.Unchecked)
                .chkViewEmp.CheckState = IIf(objDefaults(1).ViewEmployee = True, System.Windows.Forms.CheckState.Checked, System.Windows.Forms.CheckState.Unchecked)
                .chkSupervisor.CheckState = IIf(objDefaults(1).Supervisor = True, System.Windows.Forms.CheckState.Checked, System.Windows.Forms.CheckState.Unchecked)
                ' A supervisor default also selects the all-companies option; a non-supervisor
                ' default leaves the company option as ClearTextAndCheckBoxes left it.
                If objDefaults(1).Supervisor = True Then
                    .optAllCompanies.Checked = True
                End If
                .chkQPayAllowed.CheckState = IIf(objDefaults(1).AllowPayrollMode = True, System.Windows.Forms.CheckState.Checked, System.Windows.Forms.CheckState.Unchecked)
                .chkShowReportSelection.CheckState = IIf(objDefaults(1).ShowReportSelection = True, System.Windows.Forms.CheckState.Checked, System.Windows.Forms.CheckState.Unchecked)
                .chkCreateCompanies.CheckState = IIf(objDefaults(1).CreateCompanies = True, System.Windows.Forms.CheckState.Checked, System.Windows.Forms.CheckState.Unchecked)
                .chkFBIAllowed.CheckState = IIf(objDefaults(1).FBI = True, System.Windows.Forms.CheckState.Checked, System.Windows.Forms.CheckState.Unchecked)
                .chkBackupAllowed.CheckState = IIf(objDefaults(1).BackupAllowed = True, System.Windows.Forms.CheckState.Checked, System.Windows.Forms.CheckState.Unchecked)
                .chkHideBulletins.CheckState = IIf(objDefaults(1).HideBulletinMsg = True, System.Windows.Forms.CheckState.Checked, System.Windows.Forms.CheckState.Unchecked)
                .chkProcessPortalUpdates.CheckState = IIf(objDefaults(1).ProcessPortalUpdates = True, System.Windows.Forms.CheckState.Checked, System.Windows.Forms.CheckState.Unchecked)
            End With

            blnResult = True
        End If

        objDefaults = Nothing

        SetDefaults = blnResult
    End Function
	Function ModificationSave() As Boolean

		'Purpose to insert or update a record
        '' Returns : Boolean

        Dim vintPK As Integer
        Dim fOK As Boolean

		' Any mode other than insert or update writes nothing but still refreshes the form and
		' returns True.
		Select Case Me.ModificationMode
			Case qgModificationModeEnum.qgModificationModeInsert
                ' A failed insert jumps to Exit_Function, so the function returns its default
                ' False and none of the refresh steps run.
                If Not InsertUser() Then
                    GoTo Exit_Function
                Else
                    'need to get the user pk to insert usercompanys
                    GetMaxUserPK(vintPK)
                    ' vintPK is handed to GetMaxUserPK and then to InsertUserCompany, so the
                    ' company rows are written after the user row exists.
                    InsertUserCompany(vintPK)
                End If
            Case qgModificationModeEnum.qgModificationModeUpdate
                ' The update results are not checked; the refresh below runs whatever they return.
                UpdateUser()
                UpdateUserCompany(mlngCurrentPKUser)
		End Select
		' Populated is still True here, so this also puts the mode back to update and resets the
		' controls to their default state.
		Dirty = False
		' Populated is off while PopulateForm refills the controls, so their change events do not
		' set Dirty again.
		Me.Populated = False
		PopulateForm()
		Me.Populated = True

		'reselect tree node
		Dim objNode As System.Windows.Forms.TreeNode = tvwUsers.SelectedNode
		' Reloading the selected node brings the detail controls in line with the refreshed data.
		Call tvwUsers_NodeClick(tvwUsers, New System.Windows.Forms.TreeNodeMouseClickEventArgs(objNode, System.Windows.Forms.MouseButtons.None, 0, 0, 0))


        'update the current user global object to reflect any changes to the current user
        For Each objUser As clsUser In mcolUsers.CollectionObj

            ' The names are compared case-insensitively. If several users match, the last one
            ' found wins; if none matches, the global user is left as it was.
            If UCase(objUser.UserName) = UCase(gobjGlobalData.CurrentUser.UserName) Then
                gobjGlobalData.CurrentUser = objUser
            End If
        Next

        'reset the current user company

        Dim objUserCompanys As New clsUserCompanys


        ' The current user-company row is read again by its key, so permission changes saved above
        ' apply to the running session.
        fOK = gobjVELRERIX.TorteTecSelectEntity("UserCompany", gobjGlobalData.CurrentUserCompany.PKUserCompany, objUserCompanys)

        ' If the reread fails, the previous CurrentUserCompany object stays in use.
        If fOK Then
            gobjGlobalData.CurrentUserCompany = objUserCompanys(1)
        End If

        ' The main menu is refreshed so menu items follow the possibly changed permissions of the
        ' current user.
        frmMDI.EnableMenu()

        ModificationSave = True

' Shared exit for the insert-failure path; the return value is False unless it was set to True
' above.
Exit_Function: Exit Function


    End Function
End Class
