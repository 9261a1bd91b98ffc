' Shows and edits tree-view display preferences for one company at a time, together with the
' current user's own options and that user's RTI actions for the company. Load calls Initialise,
' which fills the combos, reads the user settings and the selected company's settings, and then
' turns on the Populated flag. After that, any control change sets Dirty. The Dirty setter locks
' the company record and switches the form into modification state. Save validates the three level
' combos, then UpdateData writes the company, user and user-company records in one transaction and
' releases the lock. Closing with unsaved changes asks for confirmation and releases the lock,
' while closing after a save refreshes the main form's tree view.
Option Strict Off
Option Explicit On

Imports ADODB
Imports VELRERIX
Friend Class frmDisplayPreferences
    Inherits System.Windows.Forms.Form
	''' <summary>
	''' Values 0 to 3 match the order in which PopulateLevelCombos adds items to each level combo,
	''' so a combo's SelectedIndex, its item ID and this enum are interchangeable. The constants 1
	''' to 3 are also reused as level positions 1, 2 and 3 in the company's ViewBy fields.
	''' </summary>
	Private Enum qgLevelContentsOrderEnum
		qgLevelNone = 0
		qgLevelDivision = 1
		qgLevelDepartment = 2
		qgLevelLocation = 3
	End Enum
	
	''' <summary>
	''' Indexes into the optSortBy control array: staff number is element 0 and staff name is
	''' element 1.
	''' </summary>
	Private Enum qgSortByEnum
		qgSortByStaffNumber = 0
		qgSortByStaffName = 1
		qgSortByCurrentTaxPeriod = 2
	End Enum
	
    ''' <summary>
    ''' The two states EnableControls handles. Default lets the user switch company and disables
    ''' Save and the apply-to-all buttons; modification locks the company choice and enables them.
    ''' </summary>
    Private Enum qgFormStateEnum
        qgFormStateDefault
        qgFormStateModification
    End Enum

	''' <summary>
	''' Company record for the selected combo entry, loaded by PopulateCurrentCompanyDetails. Its
	''' Locked, LockedBy and LockedDate mirror the database lock this form takes and releases. It is
	''' the object CopyControlsToCompanyObject fills before saving, and TidyForm sets it to Nothing.
	''' </summary>
	Private mobjCompany As clsCompany
	
    Private Const mstr_MODULE_NAME As String = "frmDisplayPreferences"
    Private Const mbln_DEBUG_MODE As Boolean = False

	'-------------------------------------------------------------------------------
	' Private variables used by public properties
	'-------------------------------------------------------------------------------
    Private mblnDirty As Boolean
    ''' <summary>
    ''' While False, the Dirty setter ignores every change, so control events raised while the form
    ''' fills itself neither take a lock nor enter modification state.
    ''' </summary>
    Private mblnPopulated As Boolean ' Display data flag
    ''' <summary>
    ''' Set only after a successful save; FormClosing reads it to decide whether to reload the
    ''' global current company and refresh the main tree view.
    ''' </summary>
    Private mblnChangesSaved As Boolean
    ''' <summary>
    ''' Only Update mode makes the Dirty setter request a lock; the setter resets the mode to Update
    ''' whenever Dirty becomes False.
    ''' </summary>
    Private mlngModificationMode As qgModificationModeEnum
    ''' <summary>
    ''' Primary key of the company to select when the form opens; -1 selects the first combo entry.
    ''' </summary>
    Private mlngStartPKCompany As Integer
	
	'-------------------------------------------------------------------------------
	Public Property Populated() As Boolean
		Get
			Populated = mblnPopulated
		End Get
		Set(ByVal Value As Boolean)
			mblnPopulated = Value
		End Set
	End Property
	Public Property ChangesSaved() As Boolean
		Get
			ChangesSaved = mblnChangesSaved
		End Get
		Set(ByVal Value As Boolean)
			mblnChangesSaved = Value
		End Set
	End Property
	Public Property ModificationMode() As qgModificationModeEnum
		Get
			ModificationMode = mlngModificationMode
		End Get
		Set(ByVal Value As qgModificationModeEnum)
			mlngModificationMode = Value
		End Set
	End Property
	Public Property StartPKCompany() As Integer
		Get
			StartPKCompany = mlngStartPKCompany
		End Get
		Set(ByVal Value As Integer)
			mlngStartPKCompany = Value
		End Set
	End Property

	''' <summary>
	''' Central state switch for the form. Reading returns the stored flag. Writing does nothing at
	''' all unless Populated is True. On the first change from clean to dirty in Update mode, it
	''' requests a lock on the selected company. If that lock fails, it shows who holds it, reloads
	''' the company's settings and forces the value back to False. The resulting value is stored,
	''' and EnableControls switches the controls to the matching state.
	''' </summary>
	Public Property Dirty() As Boolean
		Get
			Dirty = mblnDirty
			
		End Get
		Set(ByVal Value As Boolean)
			Dim lngState As qgFormStateEnum
			Dim oDataItem As DataItem
			Dim varPK As Integer
			Dim rdtmLockDate As Date
            Dim rstrUserName As String
			
            On Error GoTo ErrorTrap
			
			'only process if the form is populated with data.
			If Me.Populated Then
				
				'changing from  mblnDirty = False to value = True?
				'unless we lock the record we will not be allowed to edit it.
				If Not mblnDirty Then
					
					' Only the transition from clean to dirty requests a lock. Many change events
					' can fire for one edit, and while the form is already dirty they make no
					' further lock requests.
					If Value Then
						
						Select Case Me.ModificationMode
							
							Case qgModificationModeEnum.qgModificationModeUpdate
								
								rstrUserName = gobjGlobalData.CurrentUser.UserName
								
								' Get a lock on the company record before we try to edit it
                                If (Me.cboCompany.SelectedIndex >= 0) Then
                                    ' The combo's DataItem carries the company key as its ID; with
                                    ' nothing selected, the request is made for key 0.
                                    oDataItem = cboCompany.Items(cboCompany.SelectedIndex)
                                    varPK = oDataItem.ID
                                Else
                                    varPK = 0
                                End If
								
								' rstrUserName and rdtmLockDate are passed ByRef to the lock call;
								' the warning below prints whatever user name and date that call
								' returned in them.
								If Me.LockUnlockCompany(varPK, clsQTACBL.TorteTecRecLockEnum.qgRecLockRequest, rstrUserName, rdtmLockDate) Then
									
									With mobjCompany
										.Locked = True
										.LockedBy = rstrUserName
										.LockedDate = rdtmLockDate
									End With
								Else
									' Somehow the record has become locked by someone else so exit update mode.
									'Warn the user of this unusual state.
									'Do not let him edit this record
									DisplayWarningMessage("Company record was locked by " & rstrUserName & " at " & CStr(rdtmLockDate) & ".")
									' Populated is turned off while the controls are reloaded, so
									' the change events they raise do not re-enter this setter; it
									' is turned back on before the state below is applied.
									Me.Populated = False
									PopulateCurrentCompanyDetails()
									Me.Populated = True
									' Forcing Value to False leaves the form in default state, so
									' the user cannot edit a record another user holds.
									Value = False
								End If
						End Select
					End If
				End If
            
				
				If Value Then
					lngState = qgFormStateEnum.qgFormStateModification
				Else
					lngState = qgFormStateEnum.qgFormStateDefault
					' Leaving modification state always returns the mode to Update, so the next
					' edit requests a lock again.
					Me.ModificationMode = qgModificationModeEnum.qgModificationModeUpdate
				End If
				mblnDirty = Value
				
				' Call this procedure to ensure that controls are enabled or disabled as appropriate.
				EnableControls((lngState))
			End If
			
			Exit Property
			
ErrorTrap: 
			
			' Errors whose source is this project get the method name as their source, so the
			' re-raised error shows where it happened; errors from other sources keep their own.
			' Every error trap in this form follows the same pattern.
			If UCase(Err.Source) = "NORSAVEL" Then
				Err.Source = "frmDisplayPreferences.Dirty (Property Let)"
			End If
			Err.Raise(Err.Number, Err.Source, Err.Description)
			
		End Set
	End Property
	
	''' <summary>
	''' Fills every control with Populated off, then turns Populated on and selects the starting
	''' company. If that changes the selected index, cboCompany_SelectedIndexChanged reloads the
	''' details for the new company; if the index stays the same, the details loaded first already
	''' match. The closing Dirty = False runs with Populated on, so it applies default control state
	''' and sets Update mode.
	''' </summary>
	Private Function Initialise() As Boolean
		
		On Error GoTo ErrorTrap

		Me.Populated = False
        DisplayFormIcon(Me)
		Call PopulateForm()
		Call PopulateCurrentCompanyDetails()
		
		Me.Populated = True

        If StartPKCompany = -1 Then
            cboCompany.SelectedIndex = 0
        Else
            cboCompany.SelectedIndex = GetListIndexFromItemDataCbo(cboCompany, StartPKCompany)
        End If

        ' If the key lookup leaves no selection, the first company is selected instead.
        If cboCompany.SelectedIndex = -1 Then
            cboCompany.SelectedIndex = 0
        End If
		
		Me.Dirty = False
		
		Exit Function
		
ErrorTrap: 
		
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "frmDisplayPreferences.Initialise"
		End If
		Err.Raise(Err.Number, Err.Source, Err.Description)
		
	End Function
	
	''' <summary>
	''' Applies the control pattern for the given state. The RTI options frame is set independently
	''' of the state: it is enabled only when the configuration, the current company and the current
	''' user all allow RTI, and disabled otherwise.
	''' </summary>
	Private Sub EnableControls(ByVal vlngState As qgFormStateEnum)
		
		On Error GoTo ErrorTrap
		
		Select Case vlngState
			
            Case qgFormStateEnum.qgFormStateDefault
				Me.cboCompany.Enabled = True
				Me.cmdSave.Enabled = False
                Me.cmdSetAllRTIOptions.Enabled = False
                Me.cmdSetTreeViewOptions.Enabled = False
				Me.cmdClose.Enabled = True
			Case qgFormStateEnum.qgFormStateModification
				' The company combo is disabled while editing, so the user cannot switch to
				' another company while this one is locked.
				Me.cboCompany.Enabled = False
				Me.cmdSave.Enabled = True
                ' Users without FBIAllowed leave this button as it was, which the default state
                ' sets to disabled.
                If gobjGlobalData.CurrentUser.FBIAllowed Then Me.cmdSetAllRTIOptions.Enabled = True
                Me.cmdSetTreeViewOptions.Enabled = True
                Me.cmdClose.Enabled = True
			Case Else
		End Select
        If gobjGlobalData.CurrentConfiguration.RTIEnabled And gobjGlobalData.CurrentCompany.RTIEnabled And gobjGlobalData.CurrentUser.FBIAllowed Then
            fraRTIIOptions.Enabled = True
        Else
            fraRTIIOptions.Enabled = False
        End If
		
		Exit Sub
		
ErrorTrap: 
		
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "frmDisplayPreferences.EnableControls"
		End If
		Err.Raise(Err.Number, Err.Source, Err.Description)
		
	End Sub
	
	
	''' <summary>
	''' Drops the form's reference to the loaded company; FormClosing calls it on both closing
	''' paths.
	''' </summary>
	Private Sub TidyForm()
		
		On Error GoTo ErrorTrap
		
		mobjCompany = Nothing
		
		Exit Sub
		
ErrorTrap: 
		
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "frmDisplayPreferences.TidyForm"
		End If
		Err.Raise(Err.Number, Err.Source, Err.Description)
		
	End Sub
	
	''' <summary>
	''' Passes the key, the action and the ByRef user name and date straight to the shared lock
	''' service and returns its Boolean result. The same routine serves both lock requests and lock
	''' releases.
	''' </summary>
	Private Function LockUnlockCompany(ByVal vlngPKCompany As Object, ByVal vlngAction As clsQTACBL.TorteTecRecLockEnum, ByRef rstrUserName As String, ByRef rdtmLockDate As Date) As Boolean
		
		On Error GoTo ErrorTrap
		
		Dim objCompanys As clsCompanys
		
		LockUnlockCompany = False
		objCompanys = New clsCompanys
		
		LockUnlockCompany = gobjVELRERIX.TorteTecLockUnlockCompany(vlngPKCompany, vlngAction, rstrUserName, rdtmLockDate)
		
		Exit Function
		
ErrorTrap: 
		
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "frmDisplayPreferences.LockUnlockCompany"
		End If
		Err.Raise(Err.Number, Err.Source, Err.Description)
		
	End Function
	
	''' <summary>
	''' Fills the company combo, then the level combos, then the user's own options from
	''' CurrentUser, then the RTI buttons from CurrentUserCompany.
	''' </summary>
	Private Sub PopulateForm()
		
		On Error GoTo ErrorTrap

        ''Set Version Responder and User Name
        SelectVersionResponerUserInfo(gobjGlobalData.CurrentUser)

        ' Selecting the first company here happens while Populated is False, so it does not run
        ' the selection handler's reload; Initialise loads the details itself afterwards.
        PopulateCompanyCombo()

		PopulateLevelCombos()

        With gobjGlobalData.CurrentUser

            If .RestoreWindowState = True Then
                Me.chkLastScreenSize.CheckState = System.Windows.Forms.CheckState.Checked
            Else
                Me.chkLastScreenSize.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If

            If .RestoreCurrentCompany = True Then
                Me.chkLastCompany.CheckState = System.Windows.Forms.CheckState.Checked
            Else
                Me.chkLastCompany.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If

            If .DisableQuerySub = True Then
                Me.chkDisableQuerySub.CheckState = System.Windows.Forms.CheckState.Checked
            Else
                Me.chkDisableQuerySub.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If

            If .RestoreCurrentEmployee = True Then
                Me.chkLastEmployee.CheckState = System.Windows.Forms.CheckState.Checked
            Else
                Me.chkLastEmployee.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If

            If .Archive = True Then
                Me.chkEnableArchive.CheckState = System.Windows.Forms.CheckState.Checked
            Else
                Me.chkEnableArchive.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If


            If .ShowReportMaximized = True Then
                Me.chkShowReportMaximized.CheckState = System.Windows.Forms.CheckState.Checked
            Else
                Me.chkShowReportMaximized.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If

            ' A stored zoom of 0 is shown as 100; any other value is shown as stored.
            If .ReportZoomLevel = 0 Then
                Me.txtReportZoom.Text = 100
            Else
                Me.txtReportZoom.Text = .ReportZoomLevel
            End If


            If .HideBulletinMsg Then
                chkHideBulletins.CheckState = CheckState.Checked
            Else
                chkHideBulletins.CheckState = CheckState.Unchecked
            End If

            If .HideXMLMsg Then
                chkHideXmlMsg.CheckState = CheckState.Checked
            Else
                chkHideXmlMsg.CheckState = CheckState.Unchecked
            End If

            If .RTIUIEnabled Then
                chkUserInterfaceOff.CheckState = CheckState.Checked
            Else
                chkUserInterfaceOff.CheckState = CheckState.Unchecked
            End If

        End With

        ' With no user-company record, the RTI buttons are left unchanged and a message is shown;
        ' PopulateCurrentCompanyDetails sets them later if a record is found.
        If gobjGlobalData.CurrentUserCompany Is Nothing Then
            DisplayInformationMessage("No companies have been defined")
        Else
            ' Values 0, 1 and 2 select the matching button; any other value falls back to
            ' submitting the FPS XML, the same fallback UpdateUser uses when no button is checked.
            Select Case gobjGlobalData.CurrentUserCompany.RTIActionAfterPayslip
                Case 0
                    optRTITakeNoAction.Checked = True
                Case 1
                    optRTICreateFPSXML.Checked = True
                Case 2
                    optRTISubmitFPSXML.Checked = True
                Case Else
                    optRTISubmitFPSXML.Checked = True
            End Select

            Select Case gobjGlobalData.CurrentUserCompany.RTIActionAfterP32
                Case 0
                    optRTIP32TakeNoAction.Checked = True
                Case 1
                    optRTIP32CreateFPSXML.Checked = True
                Case 2
                    optRTIP32SubmitFPSXML.Checked = True
                Case Else
                    optRTIP32SubmitFPSXML.Checked = True
            End Select
        End If
		Exit Sub
		
ErrorTrap: 
		
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "frmDisplayPreferences.PopulateForm"
		End If
		Err.Raise(Err.Number, Err.Source, Err.Description)
		
	End Sub
	
	''' <summary>
	''' Fills the company combo with one DataItem per company the user may view. Each item's ID is
	''' the company key as text and its caption is the company name. A wait cursor is shown during
	''' the query. If the query fails, a message is shown and the combo keeps whatever items it had.
	''' </summary>
	Private Sub PopulateCompanyCombo()
		
		On Error GoTo ErrorTrap
		
		Dim llngPKCompany As Integer
		Dim lstrCompanyName As String
        Dim objResponse As New ADODB.Recordset
        Dim ptrPrevCursor As System.Windows.Forms.Cursor = System.Windows.Forms.Cursor.Current

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        If ReturnCompaniesUserCanViewFaster(objResponse, False) Then

            With Me.cboCompany
                .Items.Clear()

                ' BOF and EOF both True means the recordset is empty, so the combo is left cleared
                ' with no selection.
                If Not (objResponse.BOF And objResponse.EOF) Then
                    objResponse.MoveFirst()

                    While Not objResponse.EOF
                        llngPKCompany = objResponse.Fields("lngPKCompany").Value
                        lstrCompanyName = objResponse.Fields("strCompanyName").Value
                        .Items.Add(New DataItem(CStr(llngPKCompany), lstrCompanyName))
                        objResponse.MoveNext()

                    End While
                End If

                If .Items.Count > 0 Then
                    .SelectedIndex = 0
                End If
            End With
        Else
            DisplayInformationMessage("Couldn't obtain list of Companies")
        End If

        System.Windows.Forms.Cursor.Current = ptrPrevCursor

		Exit Sub

ErrorTrap: 

        If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "frmDisplayPreferences.PopulateCompanyCombo"
		End If
		Err.Raise(Err.Number, Err.Source, Err.Description)
		
	End Sub

	''' <summary>
	''' All three level combos get the same four entries in the same order. Other methods compare
	''' SelectedIndex directly with qgLevelContentsOrderEnum, so this order and these IDs must stay
	''' aligned with that enum.
	''' </summary>
	Private Function PopulateLevelCombos() As Boolean
		
		On Error GoTo ErrorTrap
		
		Dim ptrPrevCursor As System.Windows.Forms.Cursor = System.Windows.Forms.Cursor.Current
		
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
		
		'Initialize combo boxes for the display levels Level 1, Level 2 and Level 3.
		With Me.cboLevel1
			.Items.Clear()
			.Items.Add(New DataItem("0", "(None)"))
			.Items.Add(New DataItem("1", "Division"))
			.Items.Add(New DataItem("2", "Department"))
			.Items.Add(New DataItem("3", "Location"))
		End With
		
		With Me.cboLevel2
			.Items.Clear()
			.Items.Add(New DataItem("0", "(None)"))
			.Items.Add(New DataItem("1", "Division"))
			.Items.Add(New DataItem("2", "Department"))
			.Items.Add(New DataItem("3", "Location"))
		End With
		
		With Me.cboLevel3
			.Items.Clear()
			.Items.Add(New DataItem("0", "(None)"))
			.Items.Add(New DataItem("1", "Division"))
			.Items.Add(New DataItem("2", "Department"))
			.Items.Add(New DataItem("3", "Location"))
		End With
		
        System.Windows.Forms.Cursor.Current = ptrPrevCursor

        Exit Function
		
ErrorTrap: 
		
        If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "frmDisplayPreferences.PopulateLevelCombos"
		End If
		Err.Raise(Err.Number, Err.Source, Err.Description)
		
	End Function
	
	''' <summary>
	''' Reads the selected company by key, shows its levels, sort and display options, then loads
	''' the current user's record for that company. That record becomes the global
	''' CurrentUserCompany before the RTI buttons are set from it. Nothing happens when no company
	''' is selected or the lookup returns nothing. Callers turn Populated off first, so the control
	''' changes made here do not mark the form dirty.
	''' </summary>
	Private Function PopulateCurrentCompanyDetails() As Boolean
		
		On Error GoTo ErrorTrap
		
		Dim objResponse As Boolean
		Dim objCompanys As clsCompanys
        Dim oUserCompanys As clsUserCompanys
        Dim objUserCompany As clsUserCompany
		Dim oDataItem As DataItem
		Dim lngPKCompany As Integer
		
		'   Get Company primary key ID.
		
        If (Me.cboCompany.SelectedIndex >= 0) Then
            oDataItem = cboCompany.Items(cboCompany.SelectedIndex)
            lngPKCompany = oDataItem.ID
            objCompanys = New clsCompanys
            objResponse = gobjVELRERIX.TorteTecSelectEntity("Company", lngPKCompany, objCompanys)
            If objCompanys.Count > 0 Then
                ' Only the first company returned is used.
                mobjCompany = objCompanys.Item(1)

                With mobjCompany
                    ' Each stored ViewBy field holds the level number (1 to 3) at which that
                    ' grouping appears, or 0 for none. For each level, division is checked first,
                    ' then department, then location, so the earlier one wins if two fields hold
                    ' the same number. Example: ViewByDivision=0, ViewByDepartment=1,
                    ' ViewByLocation=2 gives Level 1 = Department, Level 2 = Location, Level 3 =
                    ' (None).
                    Select Case .ViewByDivision
                        Case 1
                            Me.cboLevel1.SelectedIndex = qgLevelContentsOrderEnum.qgLevelDivision
                        Case Else
                            Select Case .ViewByDepartment
                                Case 1
                                    Me.cboLevel1.SelectedIndex = qgLevelContentsOrderEnum.qgLevelDepartment
                                Case Else
                                    Select Case .ViewByLocation
                                        Case 1
                                            Me.cboLevel1.SelectedIndex = qgLevelContentsOrderEnum.qgLevelLocation
                                        Case Else
                                            Me.cboLevel1.SelectedIndex = qgLevelContentsOrderEnum.qgLevelNone
                                    End Select
                            End Select
                    End Select

                    Select Case .ViewByDivision
                        Case 2
                            Me.cboLevel2.SelectedIndex = qgLevelContentsOrderEnum.qgLevelDivision
                        Case Else
                            Select Case .ViewByDepartment
                                Case 2
                                    Me.cboLevel2.SelectedIndex = qgLevelContentsOrderEnum.qgLevelDepartment
                                Case Else
                                    Select Case .ViewByLocation
                                        Case 2
                                            Me.cboLevel2.SelectedIndex = qgLevelContentsOrderEnum.qgLevelLocation
                                        Case Else
                                            Me.cboLevel2.SelectedIndex = qgLevelContentsOrderEnum.qgLevelNone
                                    End Select
                            End Select
                    End Select

                    Select Case .ViewByDivision
                        Case 3
                            Me.cboLevel3.SelectedIndex = qgLevelContentsOrderEnum.qgLevelDivision
                        Case Else
                            Select Case .ViewByDepartment
                                Case 3
                                    Me.cboLevel3.SelectedIndex = qgLevelContentsOrderEnum.qgLevelDepartment
                                Case Else
                                    Select Case .ViewByLocation
                                        Case 3
                                            Me.cboLevel3.SelectedIndex = qgLevelContentsOrderEnum.qgLevelLocation
                                        Case Else
                                            Me.cboLevel3.SelectedIndex = qgLevelContentsOrderEnum.qgLevelNone
                                    End Select
                            End Select
                    End Select

                    ' Each sort button is set from its own flag, so the pair can show whatever
                    ' combination is stored.
                    If .SortByStaffNumber Then
                        optSortBy(qgSortByEnum.qgSortByStaffNumber).Checked = True
                    Else
                        optSortBy(qgSortByEnum.qgSortByStaffNumber).Checked = False
                    End If
                    If .SortByStaffName Then
                        optSortBy(qgSortByEnum.qgSortByStaffName).Checked = True
                    Else
                        optSortBy(qgSortByEnum.qgSortByStaffName).Checked = False
                    End If

                    'Log Call 161 - Sort by tax period
                    If .SortByCurrentTaxPeriod Then
                        Me.chkSortByTaxPeriod.CheckState = System.Windows.Forms.CheckState.Checked
                    Else
                        Me.chkSortByTaxPeriod.CheckState = System.Windows.Forms.CheckState.Unchecked
                    End If
                    If .IncludeLeavers Then
                        Me.chkIncludeLeavers.CheckState = System.Windows.Forms.CheckState.Checked
                    Else
                        Me.chkIncludeLeavers.CheckState = System.Windows.Forms.CheckState.Unchecked
                    End If
                    If .AlwaysExpandDisplayTree Then
                        Me.chkExpandTree.CheckState = System.Windows.Forms.CheckState.Checked
                    Else
                        Me.chkExpandTree.CheckState = System.Windows.Forms.CheckState.Unchecked
                    End If
                    ' Stored 0 shows unchecked; any other value shows checked.
                    If .TreeViewDisplayOrder = 0 Then
                        Me.chkTreeViewDisplayOrder.CheckState = System.Windows.Forms.CheckState.Unchecked
                    Else
                        Me.chkTreeViewDisplayOrder.CheckState = System.Windows.Forms.CheckState.Checked
                    End If

                End With

                oUserCompanys = New clsUserCompanys
                ' The first matching row becomes the global CurrentUserCompany, which UpdateUser
                ' later changes and saves. If the lookup fails, the previous global record and the
                ' current RTI buttons stay as they were.
                If gobjVELRERIX.TorteTecSelectUserCompanysForUserandCompany(CInt(gobjGlobalData.CurrentUser.PKUser), CInt(mobjCompany.PKCompany), oUserCompanys) Then
                    objUserCompany = oUserCompanys.Item(1)
                    gobjGlobalData.CurrentUserCompany = objUserCompany
                    'set radio buttons RTI at payslip
                    Select Case objUserCompany.RTIActionAfterPayslip
                        Case 0
                            optRTITakeNoAction.Checked = True
                        Case 1
                            optRTICreateFPSXML.Checked = True
                        Case 2
                            optRTISubmitFPSXML.Checked = True
                        Case Else
                            optRTISubmitFPSXML.Checked = True
                    End Select
                    'set radio buttons RTI at p32 print
                    Select Case gobjGlobalData.CurrentUserCompany.RTIActionAfterP32
                        Case 0
                            optRTIP32TakeNoAction.Checked = True
                        Case 1
                            optRTIP32CreateFPSXML.Checked = True
                        Case 2
                            optRTIP32SubmitFPSXML.Checked = True
                        Case Else
                            optRTIP32SubmitFPSXML.Checked = True
                    End Select
                End If

            End If
            
        End If

		Exit Function
		
ErrorTrap: 
		
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "frmDisplayPreferences.PopulateCurrentCompanyDetails"
		End If
		Err.Raise(Err.Number, Err.Source, Err.Description)
		
	End Function
	
	''' <summary>
	''' Save proceeds only when the levels validate and ModificationSave succeeds. Then ChangesSaved
	''' is set, and Dirty = False returns the form to default state and Update mode. Close just
	''' closes the form; the unsaved-changes prompt is handled by FormClosing.
	''' </summary>
	Private Sub ModificationActions(ByVal vlngAction As qgModificationActionEnum)
		
		On Error GoTo ErrorTrap
		
		Select Case vlngAction
			
			Case qgModificationActionEnum.qgModificationActionSave
				If ValidateLevels = True Then
					If Me.ModificationSave = True Then
						Me.ChangesSaved = True
						Me.Dirty = False
					End If
				End If
			Case qgModificationActionEnum.qgModificationActionClose
				
                Me.Close()
			Case Else
				
		End Select
		
		Exit Sub
		
ErrorTrap: 
		
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "frmDisplayPreferences.ModificationActions"
		End If
		Err.Raise(Err.Number, Err.Source, Err.Description)
		
	End Sub
	
	''' <summary>
	''' In Add mode nothing is written and success is reported. In Update mode the data is written,
	''' then the company is reloaded so the controls show what was stored. On a failed write the
	''' controls are left as edited.
	''' </summary>
	Public Function ModificationSave()
		
		Dim blnResult As Boolean
		
		blnResult = True
		Select Case Me.ModificationMode
			Case qgModificationModeEnum.qgModificationModeAdd
			
			Case qgModificationModeEnum.qgModificationModeUpdate
				
				If UpdateData Then
					Call PopulateCurrentCompanyDetails()
				Else
					blnResult = False
				End If
		End Select
		
		ModificationSave = blnResult
		
	End Function
	''' <summary>
	''' Opens a transaction, writes the company and then the user options, releases the company lock
	''' whatever the outcome, then commits if both writes succeeded or rolls back otherwise. The
	''' result is True only when the transaction opened, both writes succeeded and the commit
	''' succeeded. On failure, one message names the last failing step. For example, a failed
	''' company write skips UpdateUser, shows the company message, rolls back and returns False.
	''' </summary>
	Private Function UpdateData() As Boolean
		
		On Error GoTo ErrorTrap
		
		Dim oDataItem As DataItem
		Dim rdtmLockDate As Date
		Dim rstrUserName As String
		Dim varPK As Integer
        Dim strMessage As String = ""
		
		UpdateData = True
		' Start a new oRollback segment
		UpdateData = gobjVELRERIX.TorteTecBeginTransaction
        If UpdateData = True Then
            ' Update company table
            If UpdateCompany() Then
                UpdateData = True
                If UpdateUser() Then
                    UpdateData = True
                Else
                    UpdateData = False
                    strMessage = "User options could not be updated"
                End If
            Else
                UpdateData = False
                strMessage = "Company Standard GL Code details could not be updated"
            End If

            ' The lock is released before the commit or rollback. A failed release only shows a
            ' warning and does not change the result.
            rstrUserName = gobjGlobalData.CurrentUser.UserName

            If (Me.cboCompany.SelectedIndex >= 0) Then
                oDataItem = Me.cboCompany.Items(Me.cboCompany.SelectedIndex)
                varPK = oDataItem.ID
            Else
                varPK = 0
            End If
	
            ' Release the lock on the company record

            If Me.LockUnlockCompany(varPK, clsQTACBL.TorteTecRecLockEnum.qgRecLockRelease, rstrUserName, rdtmLockDate) Then

                With mobjCompany
                    .Locked = False
                    .LockedBy = ""
                    .LockedDate = DateNotDefined()
                End With

            Else
                DisplayWarningMessage("Company record was locked by " & rstrUserName & " at " & CStr(rdtmLockDate) & ".")
            End If
            If UpdateData = True Then
                If gobjVELRERIX.TorteTecCommitTransaction = False Then
                    strMessage = "Failed to commit transaction"
                    UpdateData = False
                End If
            Else
                ' A failed rollback replaces any earlier message with its own.
                If gobjVELRERIX.TorteTecRollbackTransaction = False Then
                    strMessage = "Failed to rollback the transaction"
                    UpdateData = False
                End If
            End If
        Else
            strMessage = "Failed to open transaction"
        End If
        If UpdateData = False Then
            DisplayInformationMessage(strMessage)
        End If
        
		Exit Function
		
ErrorTrap: 
		
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "frmDisplayPreferences.UpdateData"
		End If
		
		Err.Raise(Err.Number, Err.Source, Err.Description)
		
	End Function
	
	''' <summary>
	''' Returns False without writing if copying the controls fails; otherwise returns the result of
	''' the company update.
	''' </summary>
	Private Function UpdateCompany() As Boolean
		
		On Error GoTo ErrorTrap
		
		UpdateCompany = False
		
		If CopyControlsToCompanyObject(mobjCompany) Then
			UpdateCompany = gobjVELRERIX.TorteTecUpdateEntity("Company", mobjCompany)
		End If
		
		Exit Function
		
ErrorTrap: 
		
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "frmDisplayPreferences.UpdateCompany"
		End If
		Err.Raise(Err.Number, Err.Source, Err.Description)
		
	End Function
	
	''' <summary>
	''' Writes the on-screen settings into the company object. In Update mode the company key comes
	''' from the selected combo entry, so a company must be selected. Each ViewBy field receives the
	''' number of the level whose combo shows that grouping, or 0. Example: Level 1 = Location,
	''' Level 2 = Division, Level 3 = (None) gives ViewByLocation=1, ViewByDivision=2 and
	''' ViewByDepartment=0. The Division, Department and Location constants are used here only for
	''' their values 1, 2 and 3.
	''' </summary>
	Private Function CopyControlsToCompanyObject(ByRef robjCompany As clsCompany) As Boolean
		
		On Error GoTo ErrorTrap
		
		Dim blnSuccess As Boolean
        Dim oDataItem As DataItem
		
		blnSuccess = True
		
		With robjCompany
			
			Select Case Me.ModificationMode
				
				Case qgModificationModeEnum.qgModificationModeUpdate
                    oDataItem = cboCompany.Items(cboCompany.SelectedIndex)
                    .PKCompany = oDataItem.ID
				Case Else
					
			End Select
			
			If Me.cboLevel1.SelectedIndex = qgLevelContentsOrderEnum.qgLevelDivision Then
				.ViewByDivision = qgLevelContentsOrderEnum.qgLevelDivision
			Else
				If Me.cboLevel2.SelectedIndex = qgLevelContentsOrderEnum.qgLevelDivision Then
					.ViewByDivision = qgLevelContentsOrderEnum.qgLevelDepartment
				Else
					
					If Me.cboLevel3.SelectedIndex = qgLevelContentsOrderEnum.qgLevelDivision Then
						.ViewByDivision = qgLevelContentsOrderEnum.qgLevelLocation
					Else
						.ViewByDivision = qgLevelContentsOrderEnum.qgLevelNone
					End If
				End If
			End If
			
			'view by department
			If Me.cboLevel1.SelectedIndex = qgLevelContentsOrderEnum.qgLevelDepartment Then
				.ViewByDepartment = qgLevelContentsOrderEnum.qgLevelDivision
			Else
				If Me.cboLevel2.SelectedIndex = qgLevelContentsOrderEnum.qgLevelDepartment Then
					.ViewByDepartment = qgLevelContentsOrderEnum.qgLevelDepartment
				Else
					
					If Me.cboLevel3.SelectedIndex = qgLevelContentsOrderEnum.qgLevelDepartment Then
						.ViewByDepartment = qgLevelContentsOrderEnum.qgLevelLocation
					Else
						.ViewByDepartment = qgLevelContentsOrderEnum.qgLevelNone
					End If
				End If
			End If
			
			'view by location
			If Me.cboLevel1.SelectedIndex = qgLevelContentsOrderEnum.qgLevelLocation Then
				.ViewByLocation = qgLevelContentsOrderEnum.qgLevelDivision
			Else
				If Me.cboLevel2.SelectedIndex = qgLevelContentsOrderEnum.qgLevelLocation Then
					.ViewByLocation = qgLevelContentsOrderEnum.qgLevelDepartment
				Else
					
					If Me.cboLevel3.SelectedIndex = qgLevelContentsOrderEnum.qgLevelLocation Then
						.ViewByLocation = qgLevelContentsOrderEnum.qgLevelLocation
					Else
						.ViewByLocation = qgLevelContentsOrderEnum.qgLevelNone
					End If
				End If
			End If
			
			' Each sort flag is taken directly from its own radio button.
			.SortByStaffNumber = optSortBy(qgSortByEnum.qgSortByStaffNumber).Checked
			.SortByStaffName = optSortBy(qgSortByEnum.qgSortByStaffName).Checked
			If chkSortByTaxPeriod.CheckState = CheckState.Checked Then
				.SortByCurrentTaxPeriod = True
			Else
				.SortByCurrentTaxPeriod = False
			End If
			
			If Me.chkIncludeLeavers.CheckState = System.Windows.Forms.CheckState.Checked Then
				.IncludeLeavers = True
			Else
				.IncludeLeavers = False
			End If
			
			If Me.chkExpandTree.CheckState = System.Windows.Forms.CheckState.Checked Then
				.AlwaysExpandDisplayTree = True
			Else
				.AlwaysExpandDisplayTree = False
			End If
			
			If Me.chkTreeViewDisplayOrder.CheckState = System.Windows.Forms.CheckState.Checked Then
				.TreeViewDisplayOrder = 1
			Else
				.TreeViewDisplayOrder = 0
			End If
			
			'Fault 5955 - If these from fields do not exist, there is no point in trying
			'to copy them from the non existent controls, it just cause an error
			.Address1 = mobjCompany.Address1
			' UpdateCompany passes mobjCompany itself, so in this block each property is assigned
			' from the same object and keeps the value it already held; only ModificationDate
			' receives a new value.
			.Address2 = mobjCompany.Address2
			.Address3 = mobjCompany.Address3
			.Address4 = mobjCompany.Address4
			.AutoPayAcNo = mobjCompany.AutoPayAcNo
			.AutoPayCustomerNumber = mobjCompany.AutoPayCustomerNumber
			.AutoPayRef = mobjCompany.AutoPayRef
			.CompanyBacsNo = mobjCompany.CompanyBacsNo
			.CalculationType = mobjCompany.CalculationType
			
			.Closed = mobjCompany.Closed
			.CompanyName = mobjCompany.CompanyName
			.CreationDate = mobjCompany.CreationDate
			.Department = mobjCompany.Department
			.Division = mobjCompany.Division
			.EOYPermit = mobjCompany.EOYPermit
			.FKBankAccount = mobjCompany.FKBankAccount
			.FKContact = mobjCompany.FKContact
			.FKLUPayFrequency = mobjCompany.FKLUPayFrequency
			.FKLUBACSFileFormat = mobjCompany.FKLUBACSFileFormat
			.FKPayslipReport = mobjCompany.FKPayslipReport
			.FKTaxDistrict = mobjCompany.FKTaxDistrict
			.ForenamesOnPayslip = mobjCompany.ForenamesOnPayslip
			.SubmissionSerialNo = mobjCompany.SubmissionSerialNo
			.Location = mobjCompany.Location
			.Locked = mobjCompany.Locked
			.LockedBy = mobjCompany.LockedBy
			.LockedDate = mobjCompany.LockedDate
			' Stamped with the current local time on every save through this form.
			.ModificationDate = Now
			.NICMethod = mobjCompany.NICMethod
			.PayPeriodsAccepted = mobjCompany.PayPeriodsAccepted
			.Postcode = mobjCompany.Postcode
			.PrintSecurityPayslipBoxes = mobjCompany.PrintSecurityPayslipBoxes
			.Rounding = mobjCompany.Rounding
			.SERelief = mobjCompany.SERelief
			.ShowBACSHeader = mobjCompany.ShowBACSHeader
			.StaffNoLength = mobjCompany.StaffNoLength
			.TaxRef = mobjCompany.TaxRef
			
		End With
		
		CopyControlsToCompanyObject = True
		
		Exit Function
		
ErrorTrap: 
		
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "frmDisplayPreferences.CopyControlsToCompanyObject"
		End If
		
		Err.Raise(Err.Number, Err.Source, Err.Description)
		
	End Function
	
	''' <summary>
	''' Shows a message, focuses the offending combo and returns False in two cases: two levels
	''' repeat the same grouping other than (None), or a level is set below a level left at (None).
	''' Otherwise it returns True. It reads each combo's item ID, so every level combo must have a
	''' selection.
	''' </summary>
	Private Function ValidateLevels() As Object
		
		On Error GoTo ErrorTrap
		
		Dim blnSuccess As Boolean
		Dim lngLevel1 As Integer
		Dim lngLevel2 As Integer
		Dim lngLevel3 As Integer
		
		Dim strCase1 As String
		Dim strCase2 As String
		Dim strCase3 As String
        Dim oDataItem As DataItem
		
		blnSuccess = True
		strCase1 = ""
		strCase2 = ""
		strCase3 = ""
        oDataItem = cboLevel1.Items(cboLevel1.SelectedIndex)
        lngLevel1 = oDataItem.ID

        oDataItem = cboLevel2.Items(cboLevel2.SelectedIndex)
        lngLevel2 = oDataItem.ID

        oDataItem = cboLevel3.Items(cboLevel3.SelectedIndex)
        lngLevel3 = oDataItem.ID
		
		
		' These names are used only in the messages; (None) leaves the string empty.
		Select Case lngLevel1
			Case qgLevelContentsOrderEnum.qgLevelDivision
				strCase1 = "Division"
			Case qgLevelContentsOrderEnum.qgLevelDepartment
				strCase1 = "Department"
			Case qgLevelContentsOrderEnum.qgLevelLocation
				strCase1 = "Location"
		End Select
		
		Select Case lngLevel2
			Case qgLevelContentsOrderEnum.qgLevelDivision
				strCase2 = "Division"
			Case qgLevelContentsOrderEnum.qgLevelDepartment
				strCase2 = "Department"
			Case qgLevelContentsOrderEnum.qgLevelLocation
				strCase2 = "Location"
		End Select
		
		Select Case lngLevel3
			Case qgLevelContentsOrderEnum.qgLevelDivision
				strCase3 = "Division"
			Case qgLevelContentsOrderEnum.qgLevelDepartment
				strCase3 = "Department"
			Case qgLevelContentsOrderEnum.qgLevelLocation
				strCase3 = "Location"
		End Select
		
		' Duplicates of (None) are ignored, so two empty levels pass this test. Example: Level 1 =
		' Department, Level 2 = (None), Level 3 = Department fails here with the Level 1 and Level
		' 3 message.
		If ((lngLevel1 = lngLevel2) And (lngLevel1 <> 0)) Or ((lngLevel1 = lngLevel3) And (lngLevel1 <> 0)) Or ((lngLevel2 = lngLevel3) And (lngLevel2 <> 0)) Or ((lngLevel1 = lngLevel2 And lngLevel2 = lngLevel2) And (lngLevel1 <> 0)) Then
			' The messages are tested from the widest match down, so three equal levels produce
			' the all-three message rather than a pair message.
			If lngLevel1 = lngLevel2 And lngLevel2 = lngLevel3 Then
				Call DisplayValidationMessage("Each Level must be unique." & vbNewLine & vbNewLine & _
					"Level 1, Level 2 and Level 3 have all been set to " & strCase1 & "." & vbNewLine & vbNewLine & _
					"Please rectify.")
				cboLevel1.Focus()
			ElseIf (lngLevel1 = lngLevel2) Then 
				Call DisplayValidationMessage("Each Level must be unique." & vbNewLine & vbNewLine & _
					"Level 1 and Level 2 have both been set to " & strCase1 & "." & vbNewLine & vbNewLine & _
					"Please rectify.")
				cboLevel1.Focus()
			ElseIf (lngLevel1 = lngLevel3) Then 
                Call DisplayValidationMessage("Each Level must be unique." & vbNewLine & vbNewLine & _
                    "Level 1 and Level 3 have both been set to " & strCase1 & "." & vbNewLine & vbNewLine & _
                    "Please rectify.")
				cboLevel1.Focus()
			ElseIf (lngLevel2 = lngLevel3) Then 
				Call DisplayValidationMessage("Each Level must be unique." & vbNewLine & vbNewLine & _
					"Level 2 and Level 3 have both been set to " & strCase2 & "." & vbNewLine & vbNewLine & _
					"Please rectify.")
				cboLevel2.Focus()
			End If
			ValidateLevels = False
			Exit Function
		End If
		
		' Level 3 cannot be anything if Level 1 and/or Level 2 is only.
		If lngLevel3 Then
			If lngLevel1 = 0 Then
                Call DisplayValidationMessage("Level 1 can not be set to (None) when sub levels have been defined." & vbNewLine & vbNewLine & "Please rectify.")
				cboLevel1.Focus()
				ValidateLevels = False
				Exit Function
			ElseIf lngLevel2 = 0 Then 
				Call DisplayValidationMessage("Level 2 can not be set to (None) when Level 3 has been defined." & vbNewLine & vbNewLine & "Please rectify.")
				cboLevel2.Focus()
				ValidateLevels = False
				Exit Function
			End If
		ElseIf lngLevel2 Then 
			If lngLevel1 = 0 Then
                Call DisplayValidationMessage("Level 1 can not be set to (None) when Level 2 has been defined." & vbNewLine & vbNewLine & "Please rectify.")
				cboLevel1.Focus()
				ValidateLevels = False
				Exit Function
			End If
		End If
		
		ValidateLevels = blnSuccess
		
		Exit Function
		
ErrorTrap: 
		
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "frmDisplayPreferences.ValidateLevels"
		End If
		Err.Raise(Err.Number, Err.Source, Err.Description)
		
	End Function
	
	Private Sub chkHideBulletins_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		Me.Dirty = True
	End Sub
	
	''' <summary>
	''' Several checkboxes wire both CheckStateChanged and CheckedChanged to Dirty = True, so one
	''' click can set it twice. The setter only requests a lock on the first change, so this is
	''' harmless.
	''' </summary>
	Private Sub chkTreeViewDisplayOrder_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkTreeViewDisplayOrder.CheckStateChanged
		Me.Dirty = True
	End Sub
	
	''' <summary>
	''' Runs on every close. With unsaved changes it asks whether to discard them: Yes releases the
	''' lock and lets the close proceed, No cancels it. Without changes it only tidies up. If the
	''' form is closing after a save, the global current company is reloaded and the main form's
	''' tree view rebuilt.
	''' </summary>
	Private Sub frmDisplayPreferences_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim strMsg As String
        Dim intAnswer As Integer
        Dim objCompanys As clsCompanys
        Dim rdtmLockDate As Date
        Dim rstrUserName As String
        Dim oDataItem As DataItem
        Dim varPK As Integer
        Dim objForm As frmMain
        Dim objCollection As System.Windows.Forms.FormCollection

        On Error GoTo ErrorTrap

        objCollection = System.Windows.Forms.Application.OpenForms
        ' The main form is looked up by name among the open forms; the result is checked for
        ' Nothing before use.
        objForm = CType(objCollection.Item("frmMain"), NORSAVEL.frmMain)
		
		e.Cancel = False
		
		If Me.Dirty = True Then
			
			strMsg = "Are you sure you want to lose the changes you have made to company: " & Trim(Me.cboCompany.Text) & " ?"
			intAnswer = MsgBox(strMsg, MsgBoxStyle.Question + MsgBoxStyle.YesNo, gobjGlobalData.CurrentVariant.ApplicationTitle)
			If intAnswer = vbYes Then
                ' A lock is held only in Update mode, because that is the only mode in which the
                ' Dirty setter takes one; this releases it and clears the lock fields on the
                ' loaded company.
                If Me.ModificationMode = qgModificationModeEnum.qgModificationModeUpdate Then

                    rstrUserName = gobjGlobalData.CurrentUser.UserName

                    If (Me.cboCompany.SelectedIndex >= 0) Then
                        oDataItem = cboCompany.Items(cboCompany.SelectedIndex)
                        varPK = oDataItem.ID
                    Else
                        varPK = 0
                    End If
                    If Me.LockUnlockCompany(varPK, clsQTACBL.TorteTecRecLockEnum.qgRecLockRelease, rstrUserName, rdtmLockDate) Then
                        With mobjCompany
                            .Locked = False
                            .LockedBy = ""
                            .LockedDate = DateNotDefined()
                        End With
                    Else
                        'If the record is locked we get the locking user and the time displayed here.
                        DisplayWarningMessage("Company record was locked by " & rstrUserName & " at " & CStr(rdtmLockDate) & ".")
                    End If
                End If
                PopulateCurrentCompanyDetails()
                TidyForm()
			Else
				e.Cancel = True
			End If
		Else
			' Tidy up
			TidyForm()
		End If

        ' Runs only when the close goes ahead and a save succeeded while the form was open. It
        ' reloads the global current company, which need not be the one edited here, so the main
        ' tree uses the stored settings.
        If (e.Cancel = False) And (Me.ChangesSaved = True) Then
            'First update the global data's current company
            objCompanys = New clsCompanys
            If gobjVELRERIX.TorteTecSelectEntity("Company", CInt(gobjGlobalData.CurrentCompany.PKCompany), objCompanys) Then
                gobjGlobalData.CurrentCompany = objCompanys.Item(1)
            End If
            'Now populate the tree view
            If Not objForm Is Nothing Then
                objForm.PopulateTreeView(gobjGlobalData.CurrentCompany.CompanyName)
            End If
        End If
        
        objForm = Nothing

		Exit Sub
		
ErrorTrap: 
		
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "frmDisplayPreferences.Form_Unload"
		End If
		
		' Event handlers show the error to the user rather than raising it further.
		Call DisplayErrorMessage(Err)
		
    End Sub
 
	
	''' <summary>
	''' All form setup happens in Initialise; any error from it is shown to the user.
	''' </summary>
	Private Sub frmDisplayPreferences_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
	
        On Error GoTo ErrorTrap

		Call Initialise()
		Exit Sub


ErrorTrap: 

		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "frmDisplayPreferences.Form_Load"
		End If
		
		Call DisplayErrorMessage(Err)
		
	End Sub


    Private Sub frmDisplayPreferences_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub
	
	Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
        On Error GoTo ErrorTrap
        Me.ModificationActions(modEnums.qgModificationActionEnum.qgModificationActionClose)
        Exit Sub

ErrorTrap:

        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmDisplayPreferences.cmdClose_Click"
        End If

        Call DisplayErrorMessage(Err)

	End Sub
	
	Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click

        On Error GoTo ErrorTrap

        'XML msgs going direct to viewer so don't need them to interrupt the flow
        If Me.chkUserInterfaceOff.Checked = True Then
            Me.chkHideXmlMsg.Checked = True
        End If

        Me.ModificationActions(modEnums.qgModificationActionEnum.qgModificationActionSave)

        Exit Sub

ErrorTrap:

        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmDisplayPreferences.cmdSave_Click"
        End If

        Call DisplayErrorMessage(Err)
    End Sub
	
	''' <summary>
	''' Reacts only after Initialise has finished. Populated is turned off during the reload so the
	''' level and option changes it makes do not mark the form dirty. While editing, the combo is
	''' disabled, so this only runs in default state.
	''' </summary>
	Private Sub cboCompany_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboCompany.SelectedIndexChanged

        If Populated = True Then

            Populated = False

            PopulateCurrentCompanyDetails()

            Populated = True
        End If

	End Sub
	
	''' <summary>
	''' Both TextChanged and SelectedIndexChanged on each level combo mark the form dirty.
	''' </summary>
	Private Sub cboLevel1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboLevel1.TextChanged
		Me.Dirty = True
	End Sub
	
	Private Sub cboLevel1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboLevel1.SelectedIndexChanged
		Me.Dirty = True
	End Sub
	
	Private Sub cboLevel2_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboLevel2.TextChanged
		Me.Dirty = True
	End Sub
	
	Private Sub cboLevel2_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboLevel2.SelectedIndexChanged
		Me.Dirty = True
	End Sub
	
	Private Sub cboLevel3_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboLevel3.TextChanged
		Me.Dirty = True
	End Sub
	
	Private Sub cboLevel3_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboLevel3.SelectedIndexChanged
		Me.Dirty = True
	End Sub
	
	''' <summary>
	''' Unchecking a button also raises CheckedChanged, so only the newly checked button marks the
	''' form dirty.
	''' </summary>
	Private Sub optSortBy_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optSortBy.CheckedChanged
        If eventSender.Checked Then
            Dim Index As Short = optSortBy.GetIndex(eventSender)

            Me.Dirty = True
        End If
	End Sub
	
	' Log Call 224
	Private Sub chkExpandTree_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkExpandTree.CheckStateChanged
		' in effect this sets everything to dirty.
		Me.Dirty = True
	End Sub
	
	Private Sub chkIncludeLeavers_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkIncludeLeavers.CheckStateChanged
		Me.Dirty = True
	End Sub
	
    Private Sub chkSortByTaxPeriod_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSortByTaxPeriod.CheckStateChanged
        Me.Dirty = True
    End Sub

    ''' <summary>
    ''' Copies the user's options into the global CurrentUser and saves it as a User entity. Only if
    ''' that succeeds are the RTI choices written into the global CurrentUserCompany and saved as a
    ''' UserCompany entity. The function returns the result of the last save attempted.
    ''' CurrentUserCompany must already have been loaded by PopulateCurrentCompanyDetails.
    ''' </summary>
    Private Function UpdateUser() As Boolean

        On Error GoTo ErrorTrap

        With gobjGlobalData.CurrentUser
            If chkLastScreenSize.CheckState = System.Windows.Forms.CheckState.Checked Then
                .RestoreWindowState = True
            Else
                .RestoreWindowState = False
            End If

            If chkLastCompany.CheckState = System.Windows.Forms.CheckState.Checked Then
                .RestoreCurrentCompany = True
            Else
                .RestoreCurrentCompany = False
            End If


            If chkDisableQuerySub.CheckState = System.Windows.Forms.CheckState.Checked Then
                .DisableQuerySub = True
            Else
                .DisableQuerySub = False
            End If

            If chkLastEmployee.CheckState = System.Windows.Forms.CheckState.Checked Then
                .RestoreCurrentEmployee = True
            Else
                .RestoreCurrentEmployee = False
            End If

            If chkEnableArchive.CheckState = System.Windows.Forms.CheckState.Checked Then
                .Archive = True
            Else
                .Archive = False
            End If

            If chkShowReportMaximized.CheckState = System.Windows.Forms.CheckState.Checked Then
                .ShowReportMaximized = True
            Else
                .ShowReportMaximized = False
            End If

            ' A zoom of 0 is stored as 1; for example "120" is stored as 120 and "0" becomes 1.
            ' Empty or non-numeric text raises an error, which is passed back up to UpdateData.
            If CInt(txtReportZoom.Text) > 0 Then
                .ReportZoomLevel = CInt(txtReportZoom.Text)
            Else
                .ReportZoomLevel = 1
            End If

        End With

    
        If chkHideBulletins.CheckState = CheckState.Checked Then
            gobjGlobalData.CurrentUser.HideBulletinMsg = True
        Else
            gobjGlobalData.CurrentUser.HideBulletinMsg = False
        End If

        If chkHideXmlMsg.CheckState = CheckState.Checked Then
            gobjGlobalData.CurrentUser.HideXMLMsg = True
        Else
            gobjGlobalData.CurrentUser.HideXMLMsg = False
        End If


        If chkUserInterfaceOff.CheckState = CheckState.Checked Then
            gobjGlobalData.CurrentUser.RTIUIEnabled = True
        Else
            gobjGlobalData.CurrentUser.RTIUIEnabled = False
        End If

        UpdateUser = gobjVELRERIX.TorteTecUpdateEntity("User", gobjGlobalData.CurrentUser)

        If UpdateUser Then
            'set RTI options to gobjGlobalData.CurrentUserCompany which is created in PopulateCurrentCompanyDetails
            Select Case True
                Case optRTITakeNoAction.Checked
                    gobjGlobalData.CurrentUserCompany.RTIActionAfterPayslip = modEnums.qgRTIActionAfterPayslip.qgNoAction
                Case optRTICreateFPSXML.Checked
                    gobjGlobalData.CurrentUserCompany.RTIActionAfterPayslip = modEnums.qgRTIActionAfterPayslip.qgCreateFPSXML
                Case optRTISubmitFPSXML.Checked
                    gobjGlobalData.CurrentUserCompany.RTIActionAfterPayslip = modEnums.qgRTIActionAfterPayslip.qgSubmitFPSXML
                Case Else
                    gobjGlobalData.CurrentUserCompany.RTIActionAfterPayslip = modEnums.qgRTIActionAfterPayslip.qgSubmitFPSXML
            End Select
            Select Case True
                Case optRTIP32TakeNoAction.Checked
                    gobjGlobalData.CurrentUserCompany.RTIActionAfterP32 = modEnums.qgRTIActionAfterPayslip.qgNoAction
                Case optRTIP32CreateFPSXML.Checked
                    gobjGlobalData.CurrentUserCompany.RTIActionAfterP32 = modEnums.qgRTIActionAfterPayslip.qgCreateFPSXML
                Case optRTIP32SubmitFPSXML.Checked
                    gobjGlobalData.CurrentUserCompany.RTIActionAfterP32 = modEnums.qgRTIActionAfterPayslip.qgSubmitFPSXML
                Case Else
                    gobjGlobalData.CurrentUserCompany.RTIActionAfterP32 = modEnums.qgRTIActionAfterPayslip.qgSubmitFPSXML
            End Select

            UpdateUser = gobjVELRERIX.TorteTecUpdateEntity("UserCompany", gobjGlobalData.CurrentUserCompany)
        End If

        Exit Function

ErrorTrap:

        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmDisplayPreferences.UpdateUser"
        End If

        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    Private Sub chkHideBulletins_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

    Private Sub chkHideXmlMsg_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)   'log call 262 - user options 

        Dirty = True
    End Sub

    Private Sub chkUserInterfaceOff_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dirty = True
    End Sub

    Private Sub chkSortByTaxPeriod_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSortByTaxPeriod.CheckedChanged
        Dirty = True
    End Sub

    Private Sub chkIncludeLeavers_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIncludeLeavers.CheckedChanged
        Dirty = True
    End Sub

    Private Sub chkExpandTree_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkExpandTree.CheckedChanged
        Dirty = True
    End Sub

    Private Sub chkTreeViewDisplayOrder_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTreeViewDisplayOrder.CheckedChanged
        Dirty = True
    End Sub

    ''' <summary>
    ''' Checking the RTI user interface option also checks the hide-XML option; unchecking it leaves
    ''' that option as it is.
    ''' </summary>
    Private Sub chkUserInterfaceOff_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUserInterfaceOff.CheckedChanged
        If chkUserInterfaceOff.Checked = True Then
            Me.chkHideXmlMsg.Checked = True
        End If
        Dirty = True
    End Sub

    Private Sub chkHideXmlMsg_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkHideXmlMsg.CheckedChanged
        Dirty = True
    End Sub
    Private Sub optRTITakeNoAction_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optRTITakeNoAction.CheckedChanged
        Dirty = True
    End Sub

    ''' <summary>
    ''' Both Click and CheckedChanged mark the form dirty for each RTI button.
    ''' </summary>
    Private Sub optRTITakeNoAction_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles optRTITakeNoAction.Click
        Dirty = True
    End Sub
    Private Sub optRTICreateFPSXML_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optRTICreateFPSXML.CheckedChanged
        Dirty = True
    End Sub

    Private Sub optRTICreateFPSXML_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles optRTICreateFPSXML.Click
        Dirty = True
    End Sub

    Private Sub optRTISubmitFPSXML_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optRTISubmitFPSXML.CheckedChanged
        Dirty = True
    End Sub

    Private Sub optRTISubmitFPSXML_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles optRTISubmitFPSXML.Click
        Dirty = True
    End Sub
    ''' <summary>
    ''' Applies the RTI choices to every company, then releases the lock, then clears Dirty.
    ''' ReleaseCompanyLock only acts while Dirty is True, so clearing Dirty first would leave the
    ''' company locked.
    ''' </summary>
    Private Sub optSetAllRTIOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSetAllRTIOptions.Click
        On Error GoTo ErrorTrap

        SetAllCompaniesRTIOptions()
        ReleaseCompanyLock()
        Dirty = False
        Exit Sub

ErrorTrap:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmDisplayPreferences.optSetAllRTIOptions_Click"
        End If

        Call DisplayErrorMessage(Err)
    End Sub

    ''' <summary>
    ''' For each row in tblCompany, opens the current user's tblUserCompany rows for that company
    ''' and writes both RTI action columns from the radio buttons, updating each row as it goes.
    ''' Companies with no row for this user are skipped. A progress window counts through the
    ''' companies and is closed before any error is raised again.
    ''' </summary>
    Private Function SetAllCompaniesRTIOptions() As Boolean

        Dim objRecordset As ADODB.Recordset
        Dim objOptionsRecordset As New ADODB.Recordset
        Dim strSql As String
        Dim objProgressForm As frmProgress = Nothing

        On Error GoTo ErrorTrap
  
        SetAllCompaniesRTIOptions = True
        strSql = "Select * from tblCompany"
        objRecordset = New ADODB.Recordset
        objRecordset.LockType = ADODB.LockTypeEnum.adLockOptimistic
        If gobjVELRERIX.TorteTecSelectRecordset(strSql, objRecordset, ADODB.LockTypeEnum.adLockOptimistic) Then
            If Not (objRecordset.BOF And objRecordset.EOF) Then
                objRecordset.MoveFirst()
                'Initialise the progress bar
                objProgressForm = New frmProgress
                With objProgressForm
                    .Show()
                    .Text = "Updating RTI Action"
                    .lblInfo.Text = "Updating ..."
                    .prgProgress.Minimum = 0
                    ' The bar runs from 0 to the company count and advances by one per company.
                    .prgProgress.Maximum = objRecordset.RecordCount
                    .prgProgress.Value = 0
                End With

                'Iterate though each company
                While Not objRecordset.EOF

                    ' The query joins the current user's key and the company key taken from the
                    ' outer recordset.
                    strSql = "Select * from tblUserCompany where lngFKUser = " & gobjGlobalData.CurrentUser.PKUser & " and lngFKCompany  = " & CLng(objRecordset.Fields("lngPKCompany").Value)
                    ' The previous company's options recordset is closed before a new one is
                    ' opened for this company.
                    If objOptionsRecordset.State = ADODB.ObjectStateEnum.adStateOpen Then objOptionsRecordset.Close()
                    objOptionsRecordset = New ADODB.Recordset
                    objOptionsRecordset.LockType = ADODB.LockTypeEnum.adLockPessimistic
                    If gobjVELRERIX.TorteTecSelectRecordset(strSql, objOptionsRecordset, ADODB.LockTypeEnum.adLockOptimistic) Then
                        If Not (objOptionsRecordset.BOF And objOptionsRecordset.EOF) Then
                            objOptionsRecordset.MoveFirst()
                            While Not objOptionsRecordset.EOF
                                'Get the current form settings and write it to the companyfile
                                Select Case True
                                    'check the form radio group settings.
                                    Case optRTITakeNoAction.Checked
                                        objOptionsRecordset.Fields("lngRTIActionAfterPayslip").Value = qgRTIActionAfterPayslip.qgNoAction
                                    Case optRTICreateFPSXML.Checked
                                        objOptionsRecordset.Fields("lngRTIActionAfterPayslip").Value = qgRTIActionAfterPayslip.qgCreateFPSXML
                                    Case optRTISubmitFPSXML.Checked
                                        objOptionsRecordset.Fields("lngRTIActionAfterPayslip").Value = qgRTIActionAfterPayslip.qgSubmitFPSXML
                                    Case Else
                                        'default to ...submit FPS XML
                                        objOptionsRecordset.Fields("lngRTIActionAfterPayslip").Value = qgRTIActionAfterPayslip.qgSubmitFPSXML
                                End Select

                                Select Case True
                                    'check the form radio group settings.
                                    Case optRTIP32TakeNoAction.Checked
                                        objOptionsRecordset.Fields("lngRTIActionAfterP32").Value = qgRTIActionAfterPayslip.qgNoAction
                                    Case optRTIP32CreateFPSXML.Checked
                                        objOptionsRecordset.Fields("lngRTIActionAfterP32").Value = qgRTIActionAfterPayslip.qgCreateFPSXML
                                    Case optRTIP32SubmitFPSXML.Checked
                                        objOptionsRecordset.Fields("lngRTIActionAfterP32").Value = qgRTIActionAfterPayslip.qgSubmitFPSXML
                                    Case Else
                                        'default to ...submit FPS XML
                                        objOptionsRecordset.Fields("lngRTIActionAfterP32").Value = qgRTIActionAfterPayslip.qgSubmitFPSXML
                                End Select
                                objOptionsRecordset.Update()
                                objOptionsRecordset.MoveNext()
                            End While
                        End If
                    End If
                    'Update the progress bar
                    objProgressForm.lblInfo.Text = "Updating ..." & objRecordset.Fields("strCompanyName").Value
                    objProgressForm.prgProgress.Value = objProgressForm.prgProgress.Value + 1
                    ' DoEvents lets the progress window repaint during the long loop.
                    System.Windows.Forms.Application.DoEvents()
                    objRecordset.MoveNext()
                End While

            End If
            objRecordset.Close()
            If objOptionsRecordset.State = ADODB.ObjectStateEnum.adStateOpen Then objOptionsRecordset.Close()
        End If
        'Kill the progress bar
        If Not objProgressForm Is Nothing Then objProgressForm.Close()
        objProgressForm = Nothing

        objRecordset = Nothing
        objOptionsRecordset = Nothing
        DisplayInformationMessage("All companies RTI options have been set.")
        Exit Function

ErrorTrap:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmDisplayPreferences.SetAllCompaniesRTIOptions"
        End If
        If Not objProgressForm Is Nothing Then objProgressForm.Close()

        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function

    ''' <summary>
    ''' Loads every company and applies the current level, sort and display settings to each, using
    ''' the same level mapping as CopyControlsToCompanyObject. A failed write sets the result to
    ''' False but the loop carries on with the remaining companies. If loading the companies fails,
    ''' the result keeps its default of False and the "Not all companies" message is shown.
    ''' </summary>
    Private Function SetAllCompaniesTreeViewOptions() As Boolean

        Dim objCompanies As clsCompanys
        Dim objCompany As clsCompany

        On Error GoTo ErrorTrap

        objCompanies = New clsCompanys
        If gobjVELRERIX.TorteTecSelectEntities("Company", clsQTACBL.TorteTecFieldSelectionEnum.qgFieldSelectionTypeSpecified, objCompanies, Nothing, clsQTACBL.TorteTecSortOrderEnum.qgSortAscending) Then
            SetAllCompaniesTreeViewOptions = True
            For Each objCompany In objCompanies.CollectionObj
                With objCompany
                    If cboLevel1.SelectedIndex = qgLevelContentsOrderEnum.qgLevelDivision Then
                        .ViewByDivision = qgLevelContentsOrderEnum.qgLevelDivision
                    Else
                        If cboLevel2.SelectedIndex = qgLevelContentsOrderEnum.qgLevelDivision Then
                            .ViewByDivision = qgLevelContentsOrderEnum.qgLevelDepartment
                        Else
                            If cboLevel3.SelectedIndex = qgLevelContentsOrderEnum.qgLevelDivision Then
                                .ViewByDivision = qgLevelContentsOrderEnum.qgLevelLocation
                            Else
                                .ViewByDivision = qgLevelContentsOrderEnum.qgLevelNone
                            End If
                        End If
                    End If
                    'view by department
                    If cboLevel1.SelectedIndex = qgLevelContentsOrderEnum.qgLevelDepartment Then
                        .ViewByDepartment = qgLevelContentsOrderEnum.qgLevelDivision
                    Else
                        If cboLevel2.SelectedIndex = qgLevelContentsOrderEnum.qgLevelDepartment Then
                            .ViewByDepartment = qgLevelContentsOrderEnum.qgLevelDepartment
                        Else
                            If cboLevel3.SelectedIndex = qgLevelContentsOrderEnum.qgLevelDepartment Then
                                .ViewByDepartment = qgLevelContentsOrderEnum.qgLevelLocation
                            Else
                                .ViewByDepartment = qgLevelContentsOrderEnum.qgLevelNone
                            End If
                        End If
                    End If
                    'view by location
                    If cboLevel1.SelectedIndex = qgLevelContentsOrderEnum.qgLevelLocation Then
                        .ViewByLocation = qgLevelContentsOrderEnum.qgLevelDivision
                    Else
                        If cboLevel2.SelectedIndex = qgLevelContentsOrderEnum.qgLevelLocation Then
                            .ViewByLocation = qgLevelContentsOrderEnum.qgLevelDepartment
                        Else
                            If cboLevel3.SelectedIndex = qgLevelContentsOrderEnum.qgLevelLocation Then
                                .ViewByLocation = qgLevelContentsOrderEnum.qgLevelLocation
                            Else
                                .ViewByLocation = qgLevelContentsOrderEnum.qgLevelNone
                            End If
                        End If
                    End If
                    .SortByStaffNumber = optSortBy(qgSortByEnum.qgSortByStaffNumber).Checked
                    .SortByStaffName = optSortBy(qgSortByEnum.qgSortByStaffName).Checked
                    If chkSortByTaxPeriod.CheckState = CheckState.Checked Then
                        .SortByCurrentTaxPeriod = True
                    Else
                        .SortByCurrentTaxPeriod = False
                    End If
                    If chkIncludeLeavers.CheckState = CheckState.Checked Then
                        .IncludeLeavers = True
                    Else
                        .IncludeLeavers = False
                    End If

                    If chkExpandTree.CheckState = CheckState.Checked Then
                        .AlwaysExpandDisplayTree = True
                    Else
                        .AlwaysExpandDisplayTree = False
                    End If

                    If chkTreeViewDisplayOrder.CheckState = CheckState.Checked Then
                        .TreeViewDisplayOrder = 1
                    Else
                        .TreeViewDisplayOrder = 0
                    End If
                End With
                If Not gobjVELRERIX.TorteTecUpdateEntity("Company", objCompany) Then
                    SetAllCompaniesTreeViewOptions = False
                End If
            Next

        End If
        If SetAllCompaniesTreeViewOptions Then
            DisplayInformationMessage("All companies Tree View options have been set.")
        Else
            DisplayInformationMessage("Not all companies Tree View options could be set.")
        End If

        Exit Function

ErrorTrap:

        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmDisplayPreferences.SetAllCompaniesTreeViewOptions"
        End If

        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function

    ''' <summary>
    ''' Same order as the RTI button: apply to all companies, release this company's lock while
    ''' Dirty is still True, then return to default state.
    ''' </summary>
    Private Sub cmdSetTreeViewOptions_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSetTreeViewOptions.Click
        On Error GoTo ErrorTrap

        SetAllCompaniesTreeViewOptions()
        ReleaseCompanyLock()
        Dirty = False
        Exit Sub

ErrorTrap:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmDisplayPreferences.cmdSetTreeViewOptions_Click"
        End If

        Call DisplayErrorMessage(Err)
    End Sub

    ''' <summary>
    ''' Releases the company lock only when the form is dirty in Update mode, which is exactly when
    ''' the Dirty setter took one. On success the loaded company's lock fields are cleared; on
    ''' failure only a warning is shown.
    ''' </summary>
    Private Sub ReleaseCompanyLock()
        Dim rdtmLockDate As Date
        Dim rstrUserName As String
        Dim oDataItem As DataItem
        Dim varPK As Integer

        If Me.Dirty And Me.ModificationMode = qgModificationModeEnum.qgModificationModeUpdate Then
            rstrUserName = gobjGlobalData.CurrentUser.UserName
            If (Me.cboCompany.SelectedIndex >= 0) Then
                oDataItem = cboCompany.Items(cboCompany.SelectedIndex)
                varPK = oDataItem.ID
            Else
                varPK = 0
            End If
            If Me.LockUnlockCompany(varPK, clsQTACBL.TorteTecRecLockEnum.qgRecLockRelease, rstrUserName, rdtmLockDate) Then
                With mobjCompany
                    .Locked = False
                    .LockedBy = ""
                    .LockedDate = DateNotDefined()
                End With
            Else
                DisplayWarningMessage("Company record was locked by " & rstrUserName & " at " & CStr(rdtmLockDate) & ".")
            End If
        End If
    End Sub
    Private Sub optRTIP32TakeNoAction_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optRTIP32TakeNoAction.CheckedChanged
        Dirty = True
    End Sub

    Private Sub optRTIP32CreateFPSXML_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optRTIP32CreateFPSXML.CheckedChanged
        Dirty = True
    End Sub

    Private Sub optRTIP32SubmitFPSXML_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optRTIP32SubmitFPSXML.CheckedChanged
        Dirty = True
    End Sub

    Private Sub chkLastEmployee_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLastEmployee.CheckedChanged
        Dirty = True
    End Sub

    Private Sub chkLastScreenSize_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLastScreenSize.CheckedChanged
        Dirty = True
    End Sub

    Private Sub chkLastCompany_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLastCompany.CheckedChanged
        Dirty = True
    End Sub

    Private Sub chkDisableQuerySub_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDisableQuerySub.CheckedChanged
        Dirty = True
    End Sub

    Private Sub chkEnableArchive_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEnableArchive.CheckedChanged
        Dirty = True
    End Sub

    Private Sub chkShowReportMaximized_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowReportMaximized.CheckedChanged
        Dirty = True
    End Sub

    ''' <summary>
    ''' ValidDigit decides which key survives; a returned 0 marks the key as handled so it never
    ''' reaches the text box.
    ''' </summary>
    Private Sub txtReportZoom_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtReportZoom.KeyPress
        'Stop any characters that are not valid digits.
        Dim intKeyAscii As Short

        'just integers, no rounding
        intKeyAscii = ValidDigit(Asc(e.KeyChar), False, True)

        e.KeyChar = Chr(intKeyAscii)

        If intKeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtReportZoom_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtReportZoom.TextChanged
        Dirty = True
    End Sub

    ''' <summary>
    ''' FormatNumber_Renamed reformats the text with no decimal places, and the event's Cancel value
    ''' is saved and restored around it. Values above 150 then keep focus in the box; for example
    ''' 175 shows the maximum message and the user must correct it.
    ''' </summary>
    Private Sub txtReportZoom_Validating1(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtReportZoom.Validating

        'Fault 5021 - Tidy the input
        Dim Cancel As Boolean = e.Cancel
        FormatNumber_Renamed(Me.txtReportZoom, 0)
        e.Cancel = Cancel

        If CDbl(Me.txtReportZoom.Text) > 150 Then
            e.Cancel = True ' This stops the user from leaving the box
            ' until they have fixed their input problems.
            DisplayValidationMessage("Maximum zoom is 150%")
        End If

    End Sub

    Private Sub chkHideBulletins_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkHideBulletins.CheckedChanged
        Dirty = True
    End Sub

    Private Sub frmDisplayPreferences_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' F1 opens help for this form.
        If e.KeyCode = Keys.F1 Then
            ShowHelp(Me)
        End If
    End Sub
End Class
