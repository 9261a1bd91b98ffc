' Applies the form's permission checkboxes to a user's UserCompany rows through gobjVELRERIX and
' keeps the supervisor and view-only settings consistent on screen. UpdateUserCompany chooses the
' scope from three option buttons: all of the user's rows, only rows whose company is in the
' current user's current section, or the single row held in mlngUserCompanyId. Each chosen row
' goes through UpdateUserCompanyObject, which copies the checkbox states and saves the row. When
' the user's row count differs from the company count, InsertMissingUserCompanies adds a row for
' each company returned by TorteTecSelectMissingUserCompanies, using the same checkbox states.
' Each handler re-raises its error, renaming a "NORSAVEL" source to the method name.
Option Strict Off
Option Explicit On

Imports NORSAVEL.modUserDefinedData
Imports VELRERIX
Partial Friend Class frmUserManagement
    Inherits System.Windows.Forms.Form

    ' ********************************************************************************
	'  Description: form for adding, editing and Deleting frmUserManagement
	' ********************************************************************************

    Private Function UpdateUserCompany(ByVal vlngCurrentPKUser As Integer) As Boolean

		On Error GoTo TRAP_ERROR


		Dim lblnOK As Boolean
		Dim lobjUserCompanys As clsUserCompanys
		Dim lobjUserCompany As clsUserCompany
		Dim lintOuter As Integer
		Dim lintNoOfCompanys As Integer
		Dim lobjCompanys As clsCompanys
		Dim lintNoOfUserCompanys As Integer


        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        lblnOK = True
        ' The total company count is compared with the user's row count below. For example, 5
        ' companies and 3 UserCompany rows means the insert routine runs.
        lintNoOfCompanys = gobjVELRERIX.TorteTecCountEntity("Company")
		If optAllCompanies.Checked = True Then
			lobjUserCompanys = New clsUserCompanys
			' If this select fails, the loop is skipped and the count stays 0, so the insert
			' routine runs unless there are no companies at all.
			If gobjVELRERIX.TorteTecSelectEntityByFK("UserCompany", "user", vlngCurrentPKUser, lobjUserCompanys, "") Then
				For	Each lobjUserCompany In lobjUserCompanys.CollectionObj
					' A failed update clears the result, but the loop still goes on to the
					' remaining rows.
					If Not UpdateUserCompanyObject(lobjUserCompany) Then lblnOK = False
					lintNoOfUserCompanys = lintNoOfUserCompanys + 1
				Next lobjUserCompany
			End If
			' Only the counts are compared. Working out which companies lack a row is left to
			' InsertMissingUserCompanies.
			If lintNoOfUserCompanys <> lintNoOfCompanys Then
				InsertMissingUserCompanies(vlngCurrentPKUser)
			End If
		ElseIf optCurrentSection.Checked = True Then 
			lobjUserCompanys = New clsUserCompanys
			' The select result is ignored here; the loop walks whatever the collection holds.
			If gobjVELRERIX.TorteTecSelectEntityByFK("UserCompany", "user", vlngCurrentPKUser, lobjUserCompanys, "") Then

			End If

			For	Each lobjUserCompany In lobjUserCompanys.CollectionObj
				lobjCompanys = New clsCompanys
				If gobjVELRERIX.TorteTecSelectEntity("Company", lobjUserCompany.FKCompany, lobjCompanys) Then
					' A row is updated only when its company's FKSection equals the current user's
					' FKCurrentSection. Rows for other sections keep their stored permissions.
					If lobjCompanys(1).FKSection = gobjGlobalData.CurrentUser.FKCurrentSection Then
						'UPGRADE_WARNING: Couldn't resolve default property of object lobjUserCompany. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
						If Not UpdateUserCompanyObject(lobjUserCompany) Then lblnOK = False
					End If
				End If
				' Every row is counted, including those in other sections, so the check below
				' compares all of the user's rows with all companies.
				lintNoOfUserCompanys = lintNoOfUserCompanys + 1
			Next lobjUserCompany
			If lintNoOfUserCompanys <> lintNoOfCompanys Then
				InsertMissingUserCompanies(vlngCurrentPKUser)
			End If
		ElseIf optApplyonly.Checked = True Then 
			' The value -1 means no single row is selected; nothing is saved and the result stays
			' True.
			If mlngUserCompanyId <> -1 Then
				lblnOK = SaveChangesToUserCompany(mlngUserCompanyId)
			End If
		End If

        ' An error is re-raised before this line, so the cursor is not reset on that path.
        System.Windows.Forms.Cursor.Current = Cursors.Default

TidyUpAndExit: 
		UpdateUserCompany = lblnOK
		Exit Function
TRAP_ERROR: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "frmUserManagement.UpdateUserCompany"
		End If
		' Err.Raise inside the handler passes the error to the caller, so the GoTo that follows
		' does not run.
		Err.Raise(Err.Number, Err.Source, Err.Description)
		GoTo TidyUpAndExit
		
	End Function
	
	Private Sub RefreshForm(ByVal vstrNodeKey As String)
		
		On Error GoTo TRAP_ERROR

		Dim lobjComboItm As DataItem
		
		' Child nodes ("chd" prefix) and the root node carry no user and leave the form unchanged.
		If LeftString(vstrNodeKey,  3) = "chd" Then Exit Sub
		If vstrNodeKey = "Root" Then Exit Sub
		
		' Everything after the first four characters is taken as the user PK and converted
		' implicitly under Option Strict Off. For example, "ABCD123" gives 123; a non-numeric tail
		' raises an error.
		mlngCurrentPKUser = RightString(vstrNodeKey,  Len(vstrNodeKey) - 4)
		
        'UPGRADE_WARNING: Couldn't resolve default property of object lobjComboItm. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        lobjComboItm = lstCompany.Items(lstCompany.SelectedIndex)
		' The company ID comes from the item selected in lstCompany, so a company must be selected
		' before a node is chosen.
		PopulateControls(mlngCurrentPKUser, lobjComboItm.ID)
		mblnCurrentRecMadeSuper = False
		' From here on, a save of this record is an update rather than an insert.
		mlngModificationMode = qgModificationModeEnum.qgModificationModeUpdate

TidyUpAndExit: 
		Exit Sub
TRAP_ERROR: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "frmUserManagement.RefreshForm"
		End If
		Err.Raise(Err.Number, Err.Source, Err.Description)
		GoTo TidyUpAndExit
		
	End Sub
	
	
	Private Sub txtUsername_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtUsername.Enter
        SelectText(txtUsername, 0)
    End Sub

    ''' <summary>
    ''' Scans every user and raises rlngMaxUserPK to the largest PKUser found. The caller's starting
    ''' value is the floor: passing 0 with PKs 3, 7 and 5 leaves 7.
    ''' </summary>
    Private Function GetMaxUserPK(ByRef rlngMaxUserPK As Integer) As Boolean

        Dim lobjUsers As New clsUsers
        Dim lblnOK As Boolean
        Dim lobjUser
        Dim lintMaxPk As Integer

        On Error GoTo ErrLabel


        lblnOK = gobjVELRERIX.TorteTecSelectEntities("User", clsQTACBL.TorteTecFieldSelectionEnum.qgFieldsAll, lobjUsers, Nothing, 0)

        'UPGRADE_WARNING: Couldn't resolve default property of object lobjUsers.CollectionObj. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        For Each lobjUser In lobjUsers.CollectionObj
            ' lobjUser is untyped, so PKUser is resolved late-bound at run time.
            If lobjUser.PKUser > rlngMaxUserPK Then
                rlngMaxUserPK = lobjUser.PKUser
            End If
        Next

TidyUpAndExit:

        Exit Function
ErrLabel:

        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmUserManagement.GetMaxUserPK"
        End If

        Err.Raise(Err.Number, Err.Source, Err.Description)

        GoTo TidyUpAndExit

    End Function

    ''' <summary>
    ''' Copies the six per-company checkbox states onto the row and sets RTIActionAfterPayslip from
    ''' the owning user's FBIAllowed. The row is then saved, and the save result is returned. CBool
    ''' of a CheckState gives False for Unchecked (0) and True for Checked (1) or Indeterminate (2).
    ''' </summary>
    Private Function UpdateUserCompanyObject(ByRef robjUserCompany As clsUserCompany) As Boolean

		On Error GoTo HandleUnexpectedError

		Dim lblnOK As Boolean
		Dim lobjUsers As clsUsers
		Dim lobjUser As clsUser


		lobjUsers = New clsUsers
		lobjUser = New clsUser
		
		' If the user cannot be loaded, the blank clsUser created above decides FBIAllowed.
		If gobjVELRERIX.TorteTecSelectEntity("User", robjUserCompany.FKUser, lobjUsers) Then
			lobjUser = lobjUsers.Item(1)
			
		End If
		
		
		robjUserCompany.CompanyEdit = CBool(chkChgComp.CheckState)
		robjUserCompany.CompanyView = CBool(chkViewComp.CheckState)
		robjUserCompany.EmployeeBackProcess = CBool(chkBackProEmp.CheckState)
		robjUserCompany.EmployeeDelete = CBool(chkDelEmp.CheckState)
		robjUserCompany.EmployeeEdit = CBool(chkChgEmp.CheckState)
		robjUserCompany.EmployeeView = CBool(chkViewEmp.CheckState)

		' A user without FBIAllowed gets 0; one with it gets 2.
		If lobjUser.FBIAllowed = False Then
			robjUserCompany.RTIActionAfterPayslip = 0
		Else
			robjUserCompany.RTIActionAfterPayslip = 2
		End If
		
		
		lblnOK = gobjVELRERIX.TorteTecUpdateEntity("UserCompany", robjUserCompany)


TidyUpAndExit: 
		UpdateUserCompanyObject = lblnOK
		Exit Function
		
HandleUnexpectedError: 
        If UCase(Err.Source) = "NORSAVEL" Then

            Err.Source = "frmUserManagement.UpdateUserCompanyObject"

        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
		GoTo TidyUpAndExit
	End Function
	
	''' <summary>
	''' Loads a single UserCompany row by its primary key and applies the checkbox states to it. The
	''' function returns True whenever no error is raised, whatever the update itself reports.
	''' </summary>
	Private Function SaveChangesToUserCompany(ByVal vlngUserCompanyId As Integer) As Boolean
		On Error GoTo HandleUnexpectedError
		
		
		Dim lblnOK As Boolean
		Dim lobjUserCompanys As clsUserCompanys
		Dim lobjUserCompany As clsUserCompany
		
		lobjUserCompanys = New clsUserCompanys
		If gobjVELRERIX.TorteTecSelectEntity("UserCompany", vlngUserCompanyId, lobjUserCompanys) Then
			UpdateUserCompanyObject(lobjUserCompanys(1))
		End If
  
		SaveChangesToUserCompany = True
		
TidyUpAndExit: 
		'UPGRADE_NOTE: Object lobjUserCompanys may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		'UPGRADE_NOTE: Object lobjUserCompany may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		Exit Function
		
HandleUnexpectedError: 
        If UCase(Err.Source) = "NORSAVEL" Then

            Err.Source = "frmUserManagement.SaveChangesToUserCompany"

        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
		GoTo TidyUpAndExit
	End Function

    Private Sub txtUsername_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtUsername.KeyPress
        ' Typed characters are forced to upper case, so the username is stored and compared in
        ' capitals, as the "VIEWONLY" check relies on.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        KeyAscii = Asc(UCase(Chr(KeyAscii)))
        eventArgs.KeyChar = Chr(KeyAscii)
        ' KeyAscii is 0 only for a NUL character, which is then swallowed.
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' While Supervisor is checked, any permission box the user clears is set back to checked and a
    ''' message explains why. Otherwise the box is left alone. The function returns True when no
    ''' error occurs.
    ''' </summary>
    Private Function SetSupervisorChktoTrue(ByRef rchkPassedin As System.Windows.Forms.CheckBox) As Boolean

		' this function is called whenever any changes are made to the checkboxes
        'if the Supervisor chkbox has  a tick (check state is true)
        ' set to trueall othe user permissions (except online feedback)
		On Error GoTo ErrLabel

		Dim lblnOK As Boolean
		Dim lstrMsg As String
		Dim chkSupervisorval As Boolean
		

        If chkSupervisor.CheckState = System.Windows.Forms.CheckState.Checked Then 'If the Supervisor chkbox is checked
            If rchkPassedin.CheckState = System.Windows.Forms.CheckState.Checked Then
                ' do nothing
            Else
                ' Changing CheckState here raises the checkbox's change events again.
                rchkPassedin.CheckState = System.Windows.Forms.CheckState.Checked
                lstrMsg = "Supervisor has full permissions"
                DisplayInformationMessage(lstrMsg)
            End If
        End If

        SetSupervisorChktoTrue = True

TidyUpAndExit:

		Exit Function
ErrLabel:

        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmUserManagement.SetSupervisorChktoTrue"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
		GoTo TidyUpAndExit
	End Function
	
	''' <summary>
	''' Checks the six per-company permission boxes plus backup-allowed, the set that
	''' UpdateUserCompanyObject and InsertMissingUserCompanies read.
	''' </summary>
	Private Sub SetPermissionsToTrue()
		On Error GoTo ErrLabel
		
		chkBackProEmp.CheckState = System.Windows.Forms.CheckState.Checked
		chkChgComp.CheckState = System.Windows.Forms.CheckState.Checked
		chkChgEmp.CheckState = System.Windows.Forms.CheckState.Checked
		chkDelEmp.CheckState = System.Windows.Forms.CheckState.Checked
		chkViewComp.CheckState = System.Windows.Forms.CheckState.Checked
		chkViewEmp.CheckState = System.Windows.Forms.CheckState.Checked
		chkBackupAllowed.CheckState = System.Windows.Forms.CheckState.Checked
  
TidyUpAndExit: 
		Exit Sub
		
ErrLabel: 
        If UCase(Err.Source) = "NORSAVEL" Then

            Err.Source = "frmUserManagement.SetPermsisionsToTrue"

        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
		GoTo TidyUpAndExit
	End Sub
	
	Private Sub txtUsername_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtUsername.Validating
        ' Cancel is read and written back unchanged, so this check never stops focus from leaving
        ' the box.
        Dim Cancel As Boolean = eventArgs.Cancel

        ' Only for a new record whose name is exactly "VIEWONLY" is the form locked into a
        ' view-only profile. It keeps view rights and clears and disables the edit, delete,
        ' back-process, logon, lock, create and FBI boxes.
        If txtUsername.Text = "VIEWONLY" And mlngModificationMode = qgModificationModeEnum.qgModificationModeInsert Then
            With Me
                .chkSupervisor.CheckState = System.Windows.Forms.CheckState.Unchecked
                .chkSupervisor.Enabled = False
                .chkViewEmp.CheckState = System.Windows.Forms.CheckState.Checked
                .chkViewComp.CheckState = System.Windows.Forms.CheckState.Checked
                ' Selecting all companies and disabling apply-only means this user's permissions
                ' are applied across every company.
                .optAllCompanies.Checked = True
                .optApplyonly.Enabled = False
                .chkQPayAllowed.CheckState = System.Windows.Forms.CheckState.Checked
                .chkShowReportSelection.CheckState = System.Windows.Forms.CheckState.Checked
                .chkChgEmp.CheckState = System.Windows.Forms.CheckState.Unchecked
                .chkChgEmp.Enabled = False
                .chkDelEmp.CheckState = System.Windows.Forms.CheckState.Unchecked
                .chkDelEmp.Enabled = False
                .chkBackProEmp.CheckState = System.Windows.Forms.CheckState.Unchecked
                .chkBackProEmp.Enabled = False
                .chkChgComp.CheckState = System.Windows.Forms.CheckState.Unchecked
                .chkChgComp.Enabled = False
                .chkLoggedOn.CheckState = System.Windows.Forms.CheckState.Unchecked
                .chkLoggedOn.Enabled = False
                .chkLocked.CheckState = System.Windows.Forms.CheckState.Unchecked
                .chkLocked.Enabled = False
                .chkCreateCompanies.CheckState = System.Windows.Forms.CheckState.Unchecked
                .chkCreateCompanies.Enabled = False
                .chkFBIAllowed.CheckState = System.Windows.Forms.CheckState.Unchecked
                .chkFBIAllowed.Enabled = False
                .chkBackupAllowed.CheckState = System.Windows.Forms.CheckState.Unchecked
                .chkHideBulletins.CheckState = System.Windows.Forms.CheckState.Unchecked
                .chkProcessPortalUpdates.CheckState = System.Windows.Forms.CheckState.Unchecked

            End With

        End If
        eventArgs.Cancel = Cancel
    End Sub

    ''' <summary>
    ''' Builds one new UserCompany row per returned company from the current checkbox states, for
    ''' user vlngLastUserFK. RTIActionAfterPayslip is not set here. The result reflects only the
    ''' last insert, so it stays False when no companies are returned or the select fails; in the
    ''' failure case a warning is also shown.
    ''' </summary>
    Function InsertMissingUserCompanies(ByVal vlngLastUserFK As Integer) As Boolean
        ' Date        :9/Oct 06
        ' Version     :1.5
        ' Function to insert companies added since user was added into the 
        'user Company table

        Dim lblnOK As Boolean
        Dim lobjCompanys As New clsCompanys
        Dim lintcount As Integer
        Dim lobjUserCompany As clsUserCompany
        Dim llngNewPK As Long

        On Error GoTo ErrLabel

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        If gobjVELRERIX.TorteTecSelectMissingUserCompanies(vlngLastUserFK, lobjCompanys) Then
            For lintcount = 1 To lobjCompanys.Count
                lobjUserCompany = New clsUserCompany
                lobjUserCompany.CompanyEdit = CBool(chkChgComp.CheckState)
                lobjUserCompany.CompanyView = CBool(chkViewComp.CheckState)
                lobjUserCompany.EmployeeBackProcess = CBool(chkBackProEmp.CheckState)
                lobjUserCompany.EmployeeDelete = CBool(chkDelEmp.CheckState)
                lobjUserCompany.EmployeeEdit = CBool(chkChgEmp.CheckState)
                lobjUserCompany.EmployeeView = CBool(chkViewEmp.CheckState)
                lobjUserCompany.FKUser = vlngLastUserFK
                lobjUserCompany.FKCompany = lobjCompanys.Item(lintcount).PKCompany
                ' The result is overwritten on each pass, so an earlier failed insert is not
                ' reported.
                lblnOK = gobjVELRERIX.TorteTecInsertEntity("UserCompany", lobjUserCompany, -1)
            Next lintcount
        Else
            DisplayWarningMessage("Could not Create User Company Permissions.")

        End If

TidyUpAndExit:

        System.Windows.Forms.Cursor.Current = Cursors.Default
        InsertMissingUserCompanies = lblnOK
        Exit Function

ErrLabel:

        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmUserManagement.InsertMissingUserCompanies"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
        GoTo TidyUpAndExit
    End Function


    Private Sub chkChgEmp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkChgEmp.CheckedChanged


    End Sub

    Private Sub chkSupervisor_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSupervisor.CheckedChanged

    End Sub

    ''' <summary>
    ''' The form only gets this key while a child control has focus if KeyPreview is on.
    ''' </summary>
    Private Sub frmUserManagement_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then
            ShowHelp(Me)
        End If
    End Sub

    Private Sub txtDisplayname_TextChanged(sender As Object, e As System.EventArgs) Handles txtDisplayname.TextChanged
        ' The Populated guard keeps changes made while loading the controls from marking the
        ' record as changed.
        If Populated Then
            Dirty = True
        End If
    End Sub

    Private Sub chkProcessPortalUpdates_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkProcessPortalUpdates.CheckedChanged
        If Populated Then
            Dirty = True
        End If
    End Sub

    Private Enum qgFormStateEnum As Integer
        qgFormStateDefault = 0
        qgFormStateModification = 1
    End Enum
End Class
