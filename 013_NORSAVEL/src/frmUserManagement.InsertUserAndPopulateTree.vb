Option Strict Off
Option Explicit On

Imports VELRERIX
Imports NORMEVEX
Imports NORSAVEL.modMain
Imports System.Linq


Partial Friend Class frmUserManagement
    Inherits System.Windows.Forms.Form

    Public Function InsertUser() As Boolean

        'UPGRADE_WARNING: Err object has new behaviour. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
        On Error GoTo InsertUser_Error

        Dim objCheckUser As VELRERIX.clsUser
        Dim objNewUser As VELRERIX.clsUser
        Dim strMessage As String

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        'First, check that the username doesn't already exist
        'Check each value in Users collection against this string
        For	Each objCheckUser In mcolUsers.CollectionObj
            ' Names are compared trimmed and upper-cased, matching how they are stored below, so "
            ' bob" and "BOB" count as the same user. Only users already held in mcolUsers are
            ' checked.
            If UCase(Trim(objCheckUser.UserName)) = UCase(Trim(txtUsername.Text)) Then
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                strMessage = "This UserName already exists."
                Call modGeneric.DisplayWarningMessage(strMessage)
                ' A duplicate name returns False before anything is written.
                InsertUser = False
                Exit Function
            End If
        Next

        Dim lblnRtnValue As Boolean

        'Set an object up and copy properties from the form
        objNewUser = New VELRERIX.clsUser
        
        With objNewUser

            'Basic
            .Locked = (chkLocked.CheckState)
            .LoggedOn = (chkLoggedOn.CheckState)
            ' Stored trimmed and upper-case, so later comparisons and logins see one canonical
            ' form.
            .UserName = UCase(Trim(txtUsername.Text))
            .Password = UCase(Trim(txtPassword.Text))
            .DisplayName = Trim(txtDisplayname.Text)
            'Setting the Version and Responder values after the insert
            'Group 2 options granted to the company administrator
            .Supervisor = (chkSupervisor.CheckState)
            .QPayModeAllowed = (chkQPayAllowed.CheckState)
            .ShowReportSelection = (chkShowReportSelection.CheckState)
            .FBIAllowed = (chkFBIAllowed.CheckState)
            .CreateCompanies = (chkCreateCompanies.CheckState)
            'End setting Version and Responder values after insert
            .ReportZoomLevel = 100
            .RestoreGroupingPriority = True
            .BackupAllowed = (chkBackupAllowed.CheckState)
            .HideBulletinMsg = (chkHideBulletins.CheckState)
            .ProcessPortalUpdates = chkProcessPortalUpdates.CheckState
            .SelectNumberOfCompanies = 250
            ' Clears QPayMode when the mode is not allowed. The registration check further down
            ' assigns QPayMode again.
            If Not .QPayModeAllowed Then .QPayMode = False
            ' Without FBIAllowed, the XML message and RTI interface flags are forced off, whatever
            ' else was set.
            If Not .FBIAllowed Then
                .HideXMLMsg = False
                .RTIUIEnabled = False
            End If

        End With


        With objNewUser
            'set the default settings for archive / current
            .Archive = True

            'set the MDI window state on as default
            .MDIWindowState = 0

            'set always on restore settings
            .RestoreCurrentCompany = True
            .RestoreCurrentEmployee = True
            .RestoreWindowState = True

            'set other inherited options on
            .ShowSplashScreen = True

            'Copy the current user values for the PKCurrentSection
            'to the new user values
            .FKCurrentSection = gobjGlobalData.CurrentUser.FKCurrentSection

            ' The path follows the executable's folder, so it changes if the application is
            ' installed elsewhere.
            .HMRCExportFolderPath = My.Application.Info.DirectoryPath + "\HMRC Payments Export"

        End With


        ' This runs after the flags copied from the form. With no registration details QPayMode is
        ' True, and it is cleared again below when QPayModeAllowed is off.
        If gobjGlobalData.RegistrationDetails Is Nothing Then   'added to check for demo version
            objNewUser.QPayMode = True
        Else

            Select Case gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 'copied form frmVariantSetting
                Case 8700, 8802, 8803 'fbi compliant versions
                    objNewUser.QPayMode = False
                Case Else
                    objNewUser.QPayMode = True
            End Select
        End If
        If Not objNewUser.QPayModeAllowed Then objNewUser.QPayMode = False


            ' The user row is written here. UserCompany permissions are not created by this
            ' function.
            lblnRtnValue = gobjVELRERIX.TorteTecInsertEntity("User", objNewUser)

            If lblnRtnValue = True Then
                ' After a successful insert mlngCurrentPKUser points at the newest user, so the
                ' next tree build selects it.
                ResetCurrentUsertoLatest()
            End If

            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

            InsertUser = lblnRtnValue

            Exit Function

InsertUser_Error:

            ' Errors raised with source NORSAVEL, in any case, are relabelled with this method's
            ' name. Others keep their own source. The error is always raised again, so a failure
            ' never comes back as False.
            With Err
                If UCase(.Source) = "NORSAVEL" Then
                    .Source = "frmUserManagement.InsertUser"
                End If
                .Raise(Err.Number, .Source, Err.Description)
            End With

    End Function

    Public Function ResetCurrentUsertoLatest() As Boolean
        'UPGRADE_WARNING: Err object has new behaviour. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
        On Error GoTo ResetCurrentUsertoLatest_Error

        Dim objCurrentUser As New VELRERIX.clsUsers

        If gobjVELRERIX.TorteTecSelectEntityLatest("user", 0, objCurrentUser) Then
            ' Collections are 1-based and only the first returned record is used. If the select
            ' fails, mlngCurrentPKUser keeps its previous value.
            mlngCurrentPKUser = objCurrentUser.Item(1).PKUser
        End If

        Exit Function

ResetCurrentUsertoLatest_Error:

        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmUserManagement.ResetCurrentUsertoLatest"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With


    End Function

    ''' <summary>
    ''' Writes one UserCompany row per company, all with the same permission checkboxes. With 5
    ''' companies, 5 rows are inserted for vlngLastUserFK.
    ''' </summary>
    Public Function InsertUserCompany(ByVal vlngLastUserFK As Integer) As Boolean

        'UPGRADE_WARNING: Err object has new behaviour. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
        On Error GoTo InsertUserCompany_Error

        'Inserts a UserCompany record for the new user
        Dim objUserCompanys As clsCompanys	'Holds a list of all companies
        Dim objUserCompany As clsUserCompany
        Dim lngCount As Integer
        Dim lblnRtnValue As Boolean

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        Dim lngCurrentUserId As New VELRERIX.clsUsers
        Dim lngCurrentUser As New VELRERIX.clsUser


        If gobjVELRERIX.TorteTecSelectEntity("User", vlngLastUserFK, lngCurrentUserId) Then
            ' If the user cannot be read, lngCurrentUser stays a new, empty clsUser, and
            ' FBIAllowed takes that object's default.
            lngCurrentUser = lngCurrentUserId.Item(1)
        End If

        'get all companies
        objUserCompanys = New VELRERIX.clsCompanys
        If gobjVELRERIX.TorteTecSelectEntities("Company", 0, objUserCompanys) Then

            For lngCount = 1 To objUserCompanys.Count
                objUserCompany = New VELRERIX.clsUserCompany

                'UPGRADE_WARNING: Couldn't resolve default property of object chkChgComp.CheckState. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                objUserCompany.CompanyEdit = (chkChgComp.CheckState)
                'UPGRADE_WARNING: Couldn't resolve default property of object chkViewComp.CheckState. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                objUserCompany.CompanyView = (chkViewComp.CheckState)

                'UPGRADE_WARNING: Couldn't resolve default property of object chkBackProEmp.CheckState. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                objUserCompany.EmployeeBackProcess = (chkBackProEmp.CheckState)
                'UPGRADE_WARNING: Couldn't resolve default property of object chkDelEmp.CheckState. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                objUserCompany.EmployeeDelete = (chkDelEmp.CheckState)
                'UPGRADE_WARNING: Couldn't resolve default property of object chkChgEmp.CheckState. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                objUserCompany.EmployeeEdit = (chkChgEmp.CheckState)
                'UPGRADE_WARNING: Couldn't resolve default property of object chkViewEmp.CheckState. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                objUserCompany.EmployeeView = (chkViewEmp.CheckState)


                'set the action after payslip viewing
                If Not lngCurrentUser.FBIAllowed Then
                    ' Users without FBIAllowed get NoAction after payslip viewing. Users with it
                    ' get the FPS XML created for them to confirm.
                    objUserCompany.RTIActionAfterPayslip = qgRTIActionAfterPayslip.qgNoAction
                Else
                    objUserCompany.RTIActionAfterPayslip = qgRTIActionAfterPayslip.qgCreateFPSXML
                End If

                With objUserCompany
                    .FKUser = vlngLastUserFK
                    .FKCompany = objUserCompanys.Item(lngCount).PKCompany	'will need to repeat for each company
                    'insert values if not default
                    lblnRtnValue = (lngCount = 1 OrElse lblnRtnValue) And gobjVELRERIX.TorteTecInsertEntity("UserCompany", objUserCompany)
                End With
            Next
        Else
            ' No permission rows are written in this case, and the function returns False.
            Call DisplayWarningMessage("Could not Create User Company Permissions.")
        End If


        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        ' False is returned if any company's insert failed. If the company select succeeds but
        ' finds no companies, the result is False.
        Return lblnRtnValue

InsertUserCompany_Error:

        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmUserManagement.InsertUserCompany"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
    Private Function Initialise() As Boolean

        'UPGRADE_WARNING: Err object has new behaviour. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
        On Error GoTo Initialise_Error

        ' Inputs  : None.
        ' Outputs : None.
        ' Returns : True or False.

        Populated = False

        'Set the Form Icon for standard MS Windows apps
        Call modMain.DisplayFormIcon(Me)

        ' Checking this option raises optApplyonly_CheckedChanged, which sets Dirty to True. That
        ' is why Dirty is cleared again only after PopulateForm has run.
        optApplyonly.Checked = True
        'UPGRADE_WARNING: Couldn't resolve default property of object gobjGlobalData.CurrentUser. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        Call modMain.SelectVersionResponerUserInfo(gobjGlobalData.CurrentUser)

        'Populate the form with details
        Call PopulateForm()

        'Dirty = False while loading from DB
        Populated = True
        ' Clearing Dirty here covers every change event raised while the form was filled,
        ' including the default option set above.
        Dirty = False

        Exit Function

Initialise_Error:

        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmUserManagement.Initialise"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' In view-only mode the employee, company and apply-to frames are disabled. Global settings
    ''' stay enabled in both branches.
    ''' </summary>
    Private Sub EnableControls(ByVal vlngState As qgFormStateEnum)


        On Error GoTo EnableControls_Error

        If mstrNodeText = "VIEWONLY" Then

            Call EnableContainerControls(False, Me, Me.fraEmployee)
            Call EnableContainerControls(False, Me, Me.fraCompany)
            Call EnableContainerControls(False, Me, Me.fraApplyCompanies)
            Call EnableContainerControls(True, Me, Me.fraGlobalSettings)

        Else
            Call EnableContainerControls(True, Me, Me.fraEmployee)
            Call EnableContainerControls(True, Me, Me.fraCompany)
            Call EnableContainerControls(True, Me, Me.fraApplyCompanies)
            Call EnableContainerControls(True, Me, Me.fraGlobalSettings)
        End If

        ' States other than Default and Modification leave both buttons as they were.
        Select Case vlngState
            Case qgFormStateEnum.qgFormStateDefault
                cmdSave.Enabled = False

                cmdAddNewUser.Enabled = True

            Case qgFormStateEnum.qgFormStateModification

                cmdSave.Enabled = True
                cmdAddNewUser.Enabled = True

        End Select


        '-----
        'Only show the redownload option if we are connected to Central
        lblProcessRecordsFromPortal.Visible = False
        ' Hidden first, so the portal option stays hidden unless the condition below holds.
        chkProcessPortalUpdates.Visible = False

        If gobjGlobalData.CurrentConfiguration.EnumFeatureSet = 1 And Not gobjGlobalData.CurrentVariant.VariantType = 2 Then
            lblProcessRecordsFromPortal.Visible = True
            chkProcessPortalUpdates.Visible = True
        End If
        '-----

        Exit Sub

EnableControls_Error:

        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmUserManagement.EnableControls"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub

    Private Sub PopulateForm()

        'UPGRADE_WARNING: Err object has new behaviour. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
        On Error GoTo PopulateForm_Error

        'Purpose : To populate the form with detailsthen set state to view mode.

        Dim objSortCols As Collection   'Sort order for collection
        Dim objUser As VELRERIX.clsUser
        Dim objSearchCols As Collection 'Search criteria for collection

        'Only return Supervisors in collection
        objSearchCols = New Collection
        objSearchCols.Add("strUsername", , , )

        objSortCols = New Collection
        objUser = New VELRERIX.clsUser
        objSortCols.Add(objUser.Supervisor, , , )

        'Set screen collection object
        mcolUsers = New VELRERIX.clsUsers

        ' Users must be loaded before PopulateTree, which builds the tree from mcolUsers.
        ' PopulateTree takes mlngCurrentPKUser by reference, and when it is 0 fills it with the
        ' first user's key before PopulateControls reads it.
        gobjVELRERIX.TorteTecSelectEntities("User", 2, mcolUsers, objSearchCols)	 'Execute on server

        'Populate the companies list box
        Call PopulatelstCompany()

        'Populate the treeview control
        Call PopulateTree(mlngCurrentPKUser)

        'PopulateCombos
        Call PopulateControls(mlngCurrentPKUser, gobjGlobalData.CurrentCompany.PKCompany)
        ' mlngAnyLockedUsers is 0 when someone is locked out, and 1 otherwise. The button caption
        ' changes only in the locked case.
        If AnyUsersLockedOut Then
            mlngAnyLockedUsers = 0
            cmdLocking.Text = "Unlock All"
        Else
            mlngAnyLockedUsers = 1
        End If
        Call SetFrameTitle()

        Exit Sub

PopulateForm_Error:

        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmUserManagement.PopulateForm"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub

    Private Sub SetFrameTitle()

        'UPGRADE_WARNING: Err object has new behaviour. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
        On Error GoTo SetFrameTitle_Error

        Dim strCompany As String

        ' A single & in a WinForms caption marks an access key and is not shown. Doubling it
        ' displays the company name as written, e.g. "A & B" becomes "A && B".
        strCompany = Replace(lstCompany.Text, "&", "&&")

        fraEmployee.Text = LeftString((strCompany), 31)
        fraCompany.Text = LeftString((strCompany), 18)
        optApplyonly.Text = "Apply to " & strCompany & " Only"

        Exit Sub

SetFrameTitle_Error:

        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmUserManagement.SetFrameTitle"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub

    Private Function ValidateControl() As Boolean

        'UPGRADE_WARNING: Err object has new behaviour. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
        On Error GoTo ValidateControl_Error

        ' Purpose : To check the current edited control for valid data.

        ' Inputs  : None.
        ' Outputs : Control passes validity test.
        ' Returns : True or False.

        ValidateControl = True

        With Me.ActiveControl
            Select Case .Name
                Case "txtUserName", "txtPassword"
                    ' The length check applies to the untrimmed text. Any other active control
                    ' always passes.
                    If Len(.Text) < 3 Then ValidateControl = False
                Case Else
            End Select
        End With

        Exit Function

ValidateControl_Error:

        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmUserManagement.ValidateControl"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    Private Sub PopulatelstCompany()

        'UPGRADE_WARNING: Err object has new behaviour. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
        On Error GoTo PopulatelstCompany_Error

        ' Purpose : To populate the companies drop down list.

        ' Inputs  : None.
        ' Outputs : Companies drop down list.

        On Error GoTo PopulatelstCompany_Error

        Dim objCompanys As New VELRERIX.clsCompanys

        Dim objOldCursor As System.Windows.Forms.Cursor

        ' The earlier cursor is saved and put back afterwards, rather than always resetting to the
        ' default.
        objOldCursor = System.Windows.Forms.Cursor.Current

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        Dim objCompany As VELRERIX.clsCompany

        If ReturnCompaniesUserCanView(objCompanys) Then

            With Me.lstCompany
                .Items.Clear()
                'Now loop THROUGH the users COLLECTION and save them to the LIST BOX

                For Each objCompany In objCompanys.CollectionObj
                    ' The client number is shown only when the option is on and the company has
                    ' one. Either way the item ID holds PKCompany as text.
                    If gobjGlobalData.CompanyClientCode And Len(objCompany.ClientNumber) > 0 Then
                        .Items.Add(New DataItem(CStr(objCompany.PKCompany), objCompany.ClientNumber))
                    Else
                        .Items.Add(New DataItem(CStr(objCompany.PKCompany), objCompany.CompanyName))
                    End If
                Next


                If .Items.Count > 0 Then
                    ' Setting SelectedIndex raises SelectedIndexChanged. During Initialise,
                    ' Populated is False, so that handler only records the index.
                    If Not gobjGlobalData.CurrentCompany Is Nothing Then
                        'UPGRADE_WARNING: Couldn't resolve default property of object gobjGlobalData.CurrentCompany.PKCompany. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        .SelectedIndex = GetListIndexFromItemDataListBox(Me.lstCompany, gobjGlobalData.CurrentCompany.PKCompany)
                    Else
                        .SelectedIndex = 0
                    End If
                End If

                ' If the current company is not in the list, the first company is selected.
                If lstCompany.SelectedIndex = -1 Then
                    'UPGRADE_WARNING: Couldn't resolve default property of object lstCompany.SelectedIndex. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    lstCompany.SelectedIndex = 0
                End If

                ' Remembered so that a declined company change can be reverted to this index.
                mlngCompanyListIndex = lstCompany.SelectedIndex
            End With
        End If

        'Reinstate the original mousepointer
        System.Windows.Forms.Cursor.Current = objOldCursor

        Exit Sub

PopulatelstCompany_Error:

        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmUserManagement.PopulatelstCompany"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub

    Private Sub TidyForm()

        'UPGRADE_WARNING: Err object has new behaviour. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
        On Error GoTo TidyForm_Error

        ' Purpose : To tidy UP resources on closedown

        ' Inputs  : None.
        ' Outputs : None.
        ' Returns : Nothing.

        'UPGRADE_NOTE: Object mcolUsers may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        mcolUsers = Nothing

        Exit Sub

TidyForm_Error:

        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmUserManagement.TidyForm"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub

    Private Sub frmUserManagement_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub

    Private Sub lstCompany_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstCompany.SelectedIndexChanged

        'UPGRADE_WARNING: Err object has new behaviour. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
        On Error GoTo lstCompany_Click_Error

        Dim strMsg As String
        Dim intMsg As Integer
        Dim objDataItem As DataItem


        ' Purpose : Redisplay the companies permissions after company change

        ' Inputs  : None.
        ' Outputs : None.
        ' Returns : Nothing.

        If Populated Then

            'Check that data is not dirty/unsaved
            If Dirty Then
                ' Choosing No puts the old index back, and that raises this event again. The flag
                ' is set first so the nested call leaves at once, with Dirty still set and the
                ' remembered index untouched.
                If mblnChangeCompanyBack Then
                    mblnChangeCompanyBack = False
                    Exit Sub
                End If
                'Ask to save changes
                strMsg = "Are you sure you want to lose the changes you have made?"
                'UPGRADE_WARNING: Couldn't resolve default property of object gobjGlobalData.CurrentVariant.ApplicationTitle. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                intMsg = MsgBox(strMsg, MsgBoxStyle.Question + MsgBoxStyle.YesNo, gobjGlobalData.CurrentVariant.ApplicationTitle)

                If intMsg = MsgBoxResult.No Then
                    ' Must be set before SelectedIndex is reset, because the reset fires this
                    ' handler again before the next line runs.
                    mblnChangeCompanyBack = True
                    'UPGRADE_WARNING: Couldn't resolve default property of object lstCompany.SelectedIndex. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    lstCompany.SelectedIndex = mlngCompanyListIndex
                    Exit Sub
                End If

                Dirty = False
            End If

            ' Permissions are reloaded only in update mode. In other modes the handler just
            ' records the new index.
            If mlngModificationMode = modEnums.qgModificationModeEnum.qgModificationModeUpdate Then
                'UPGRADE_WARNING: Couldn't resolve default property of object lstCompany.SelectedItem. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                objDataItem = Me.lstCompany.Items(Me.lstCompany.SelectedIndex)
                ' The item ID holds PKCompany as text, so CInt gives back the company key.
                PopulateControls(mlngCurrentPKUser, CInt(objDataItem.ID))

                'Reset frame caption
                SetFrameTitle()
            End If
        End If

        'UPGRADE_WARNING: Couldn't resolve default property of object lstCompany.SelectedIndex. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        mlngCompanyListIndex = lstCompany.SelectedIndex

        Exit Sub

lstCompany_Click_Error:

        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmUserManagement.lstCompany_Click"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub

    Private Sub optAllCompanies_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optAllCompanies.CheckedChanged
        ' CheckedChanged fires both for the option being cleared and for the one being set. Only
        ' the one becoming checked acts.
        If eventSender.Checked Then
            mblnApplyAllCompanies = True
            Dirty = True
        End If
    End Sub

    Private Sub optApplyonly_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optApplyonly.CheckedChanged
        If eventSender.Checked Then
            mblnApplyAllCompanies = False
            Dirty = True
        End If
    End Sub

    Private Sub optCurrentSection_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optCurrentSection.CheckedChanged
        If eventSender.Checked Then
            Dirty = True
        End If
    End Sub

    Private Sub tvwUsers_BeforeLabelEdit(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.NodeLabelEditEventArgs) Handles tvwUsers.BeforeLabelEdit
        Dim Cancel As Boolean = eventArgs.CancelEdit


        Cancel = True
        eventArgs.CancelEdit = Cancel

    End Sub

    ''' <summary>
    ''' Image 1 marks a collapsed group and 2 an expanded one. Groups are added with 1 because they
    ''' start collapsed, and user nodes use 3.
    ''' </summary>
    Private Sub tvwUsers_AfterCollapse(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.TreeViewEventArgs) Handles tvwUsers.AfterCollapse
        Dim Node As System.Windows.Forms.TreeNode = eventArgs.Node


        'UPGRADE_WARNING: Couldn't resolve default property of object Node.ImageIndex. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        Node.ImageIndex = 1

    End Sub

    Private Sub tvwUsers_AfterExpand(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.TreeViewEventArgs) Handles tvwUsers.AfterExpand
        Dim Node As System.Windows.Forms.TreeNode = eventArgs.Node


        'UPGRADE_WARNING: Couldn't resolve default property of object Node.ImageIndex. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        Node.ImageIndex = 2

    End Sub

    ''' <summary>
    ''' Rebuilds the whole tree. Every user appears under All Users, under Locked when locked, and
    ''' under exactly one of Logged On or Logged Off.
    ''' </summary>
    Private Function PopulateTree(Optional ByRef rlngFirstPKUser As Integer = 0) As Boolean

        'UPGRADE_WARNING: Err object has new behaviour. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
        On Error GoTo PopulateTree_Error

        ' Purpose : To populate tree view with company names

        ' Inputs  : None.
        ' Outputs : None.
        ' Returns : True if successful

        On Error GoTo PopulateTree_Error

        Dim nodX As New System.Windows.Forms.TreeNode
        Dim lblnFirstPKUser As Boolean
        Dim lstrUserName As String
        Dim llngPKUser As Integer
        Dim llngUserCounter As Integer

        PopulateTree = False


        'remove all old nodes
        With Me.tvwUsers
            .Nodes.Clear()
            .ImageList = Me.ilsTreeview

            'Reset the root node
            .Nodes.Add("Root", CStr(gobjGlobalData.CurrentVariant.ApplicationTitle & " User List"), 1)

            'Root Company
            .Nodes.Find("Root", True)(0).Nodes.Add("chdAllUsers", "All Users", 1)
            .Nodes.Find("Root", True)(0).Nodes.Add("chdLocked", "Locked", 1)
            .Nodes.Find("Root", True)(0).Nodes.Add("chdLoggedOff", "Logged Off", 1)
            .Nodes.Find("Root", True)(0).Nodes.Add("chdLoggedOn", "Logged On", 1)
            'UPGRADE_WARNING: Couldn't resolve default property of object nodX. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            'Loop COLLECTION AND add a new NODE FOR each AREA
            If Not mcolUsers Is Nothing Then
                For llngUserCounter = 1 To mcolUsers.Count
                    lstrUserName = mcolUsers.Item(llngUserCounter).UserName
                    llngPKUser = mcolUsers.Item(llngUserCounter).PKUser
                    'UPGRADE_WARNING: Couldn't resolve default property of object rlngFirstPKUser. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    If Not lblnFirstPKUser And rlngFirstPKUser = 0 Then
                        'UPGRADE_WARNING: Couldn't resolve default property of object rlngFirstPKUser. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        rlngFirstPKUser = llngPKUser
                        lblnFirstPKUser = True
                    End If
                    ' intial display nodes to allow expanding first


                    .Nodes.Find("chdAllUsers", True)(0).Nodes.Add("User" & CStr(llngPKUser), lstrUserName, 3)
                    ' The key prefixes User, Lock, LgOn and LOff keep keys unique across groups,
                    ' so a Find on "User" plus a key reaches only the All Users entry.
                    If mcolUsers.Item(llngUserCounter).Locked Then
                        .Nodes.Find("chdLocked", True)(0).Nodes.Add("Lock" & CStr(llngPKUser), lstrUserName, 3)
                    End If
                    If mcolUsers.Item(llngUserCounter).LoggedOn Then
                        .Nodes.Find("chdLoggedOn", True)(0).Nodes.Add("LgOn" & CStr(llngPKUser), lstrUserName, 3)
                    Else
                        .Nodes.Find("chdLoggedOff", True)(0).Nodes.Add("LOff" & CStr(llngPKUser), lstrUserName, 3)
                    End If

                Next

                'UPGRADE_WARNING: Couldn't resolve default property of object rlngFirstPKUser. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                nodX = .Nodes.Find("User" & CStr(rlngFirstPKUser), True).FirstOrDefault()
                'Make the first node in the list the current one
                tvwUsers_NodeClick(Me.tvwUsers, New System.Windows.Forms.TreeNodeMouseClickEventArgs(nodX, System.Windows.Forms.MouseButtons.None, 0, 0, 0))
                ' True only when a user collection was present. With no collection the tree keeps
                ' just the root and its four groups.
                PopulateTree = True
            End If
        End With

        ' If mcolUsers is Nothing, mnodCurrent gets the empty node created when nodX was declared.
        mnodCurrent = nodX

        Exit Function

PopulateTree_Error:

        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmUserManagement.PopulateTree"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Builds a comma-separated list of user keys. Users 4, 9 and 12 give "4,9,12".
    ''' </summary>
    Private Function UsersIdsForCompany(ByVal vlngPKCompanyId As Integer, ByRef rstrUserids As String) As Boolean

        'UPGRADE_WARNING: Err object has new behaviour. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
        On Error GoTo UsersIdsForCompany_Error

        'Purpose : To return allowed users id's in rstrUserids with an overall result = return value

        ' Inputs  : PKCompanyId	   - User id to check for Company
        '           rUserids      - Returned Users ids collected.
        ' Outputs : None.
        ' Returns : True if Allowed.

        On Error GoTo UsersIdsForCompany_Error

        Dim objUserCompanys As VELRERIX.clsUserCompanys
        Dim lngCounter As Integer


        UsersIdsForCompany = False

        objUserCompanys = New VELRERIX.clsUserCompanys

        'Returns all active Companys in the collection object
        If gobjVELRERIX.TorteTecSelectUserCompanysForCompany(vlngPKCompanyId, objUserCompanys) Then
            ' True even when no rows come back. In that case, and on failure, rstrUserids is left
            ' as the caller passed it and not cleared.
            UsersIdsForCompany = True
            'collect user ids for usercompany
            With objUserCompanys
                'All done?
                For lngCounter = 1 To .Count
                    If lngCounter = 1 Then
                        'UPGRADE_WARNING: Couldn't resolve default property of object .Item().FKUser. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        rstrUserids = CStr(.Item(lngCounter).FKUser)
                    Else
                        'UPGRADE_WARNING: Couldn't resolve default property of object .Item().FKUser. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        rstrUserids = rstrUserids & "," & CStr(.Item(lngCounter).FKUser)
                    End If
                Next
            End With
        End If

        Exit Function

UsersIdsForCompany_Error:

        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmUserManagement.UsersIdsForCompany"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function


End Class
