' Maintains the divisions, departments, locations and GL codes of a selected company on a four-tab
' form. Initialise creates the business collections, fills the lists through PopulateForm, selects
' a start company and finally sets Dirty to False. The Dirty setter is the hub: it switches to
' insert mode when the current tab's list is empty, locks the company record on the first edit in
' update mode, and then applies control, tab and field states through EnableControls, EnableTabs
' and EnableRecord, in that order. The Populated flag stops all of this while lists are being
' loaded. Each routine relabels errors whose source is NORSAVEL with its own name and raises them
' again for the caller.
Option Explicit On

Imports System.Data.SqlClient
Imports Microsoft.Office.Interop
Imports System.IO

Partial Friend Class frmDivDepLoc
    Inherits System.Windows.Forms.Form

    '-----------------------------------------------------------------------
    'CallingForm: frmDivDepLocGL
    'Description: Form that maintains organisational hierarchy data 
    '-----------------------------------------------------------------------

    '-----------------------------------------------------------------------
    'Initial entry parameters
    '-----------------------------------------------------------------------
    Public Property StartPKCompany() As Integer
        Get
            ' Initialise treats -1 as "no company passed in" and selects the first list entry; any
            ' other value is looked up in lstCompany's item data.
            StartPKCompany = mlngStartPKCompany
        End Get
        Set(ByVal Value As Integer)
            mlngStartPKCompany = Value
        End Set
    End Property

    '-----------------------------------------------------------------------
    'Form level variables
    '-----------------------------------------------------------------------
    Public Property Populated() As Boolean
        Get
            ' While this is False the Dirty setter does nothing at all, so loading lists and
            ' reselecting items cannot trigger locking or control changes.
            Populated = mblnPopulated
        End Get
        Set(ByVal Value As Boolean)
            mblnPopulated = Value
        End Set
    End Property

    ''' <summary>
    ''' Initialise clears this flag before it populates the form.
    ''' </summary>
    Public Property UpdateTreeView() As Boolean
        Get
            UpdateTreeView = mblnUpdateTreeView
        End Get
        Set(ByVal Value As Boolean)
            mblnUpdateTreeView = Value
        End Set

    End Property

    ''' <summary>
    ''' The Dirty setter switches this to Insert when the current tab's list is empty and back to
    ''' Update whenever Dirty is cleared; EnableRecord makes non-modifiable records read-only only
    ''' in Update mode.
    ''' </summary>
    Public Property ModificationMode() As qgModificationModeEnum
        Get
            ModificationMode = mlngModificationMode
        End Get
        Set(ByVal Value As qgModificationModeEnum)
            mlngModificationMode = Value
        End Set
    End Property

    Public Property Dirty() As Boolean
        Get
            Dirty = mblnDirty
        End Get
        Set(ByVal Value As Boolean)
            'sets screen controls to enabled/disabled according to whether record is dirty
            Dim dtmLockDate As Date
            ' Tab index of the page being edited, compared against qgEntity values, so tab order
            ' must match that enum.
            Dim lngTabNumber As Integer
            Dim lngCurrentState As qgFormStateEnum
            Dim strDummyUserName As String

            ' The setter is skipped entirely when Populated is False, so neither mblnDirty nor any
            ' control state changes then.
            On Error GoTo ErrLabel

            If Populated = True Then
                ' The lock step runs only on a clean-to-dirty change; setting True while already
                ' dirty skips it, so the company is locked once per edit.
                If mblnDirty = False Then
                    If Value = True Then
                        'Get current tab
                        lngTabNumber = tabDivDepLocGL.SelectedIndex

                        ' An empty list on the current tab means there is no record to update, so
                        ' the edit becomes an insert. For example, on the Location tab with
                        ' lstLocation empty the mode becomes Insert and the lock below is skipped.
                        Select Case lngTabNumber
                            Case qgEntity.qgEntityDivision
                                If lstDivision.Items.Count = 0 Then
                                    ModificationMode = qgModificationModeEnum.qgModificationModeInsert
                                End If

                            Case qgEntity.qgEntityDepartment
                                If lstDepartment.Items.Count = 0 Then
                                    ModificationMode = qgModificationModeEnum.qgModificationModeInsert
                                End If

                            Case qgEntity.qgEntityLocation
                                If lstLocation.Items.Count = 0 Then
                                    ModificationMode = qgModificationModeEnum.qgModificationModeInsert
                                End If

                            Case qgEntity.qgEntityGLCodes
                                If lvwGLCodes.Items.Count = 0 Then
                                    ModificationMode = qgModificationModeEnum.qgModificationModeInsert
                                End If
                        End Select

                        ' Only updates lock the company record; inserts into an empty list go
                        ' straight on to the state change.
                        If ModificationMode = qgModificationModeEnum.qgModificationModeUpdate Then
                            ' The user name and lock date are passed by reference; when the lock
                            ' fails, the message shows the values returned in them as the holder
                            ' and time of the existing lock.
                            strDummyUserName = gobjGlobalData.CurrentUser.UserName
                            If LockUnlockCompany(CInt(mobjCompany.PKCompany), VELRERIX.clsQTACBL.TorteTecRecLockEnum.qgLockRecord, strDummyUserName, dtmLockDate) = True Then
                                With mobjCompany
                                    .Locked = True
                                    .LockedBy = strDummyUserName
                                    .LockedDate = dtmLockDate
                                End With
                            Else
                                ' On a failed lock the company is reloaded with Populated held
                                ' False so selection events do not re-enter this setter, and Value
                                ' is forced to False so the form falls back to its default state.
                                DisplayWarningMessage("Company record was locked by " & strDummyUserName & " at " & dtmLockDate & ".")

                                'Refresh the variables with the current values from the database.
                                Populated = False
                                PopulateCurrentCompany(lstCompany.SelectedIndex)
                                Populated = True

                                'Reset the form to an unmodified state.
                                Value = False
                            End If
                        End If
                    End If
                End If

                If Value = True Then
                    ' Dirty True maps to the modification state and False to the default state
                    ' that EnableControls understands.
                    lngCurrentState = qgFormStateEnum.qgFormStateModification
                Else
                    lngCurrentState = qgFormStateEnum.qgFormStateDefault
                    ' Clearing Dirty always returns the mode to Update, so an Insert chosen for an
                    ' empty tab lasts only until the edit is saved or undone.
                    ModificationMode = qgModificationModeEnum.qgModificationModeUpdate
                End If

                ' The field is stored before the enabling calls because EnableTabs reads Dirty to
                ' decide which tab pages stay usable.
                mblnDirty = Value

                'enable/disable the screen controls based on the dirty state
                EnableControls(lngCurrentState)
                ' EnableRecord runs last, so its decisions about cmdDelete and the field controls
                ' override those made by EnableControls.
                EnableTabs(tabDivDepLocGL.SelectedIndex)
                EnableRecord(tabDivDepLocGL.SelectedIndex)
            End If
            Exit Property

ErrLabel:
            ' Only errors whose source is NORSAVEL, in any letter case, get this routine's name;
            ' other sources pass through unchanged before the error is raised again.
            If UCase(Err.Source) = "NORSAVEL" Then
                Err.Source = "frmDivDepLoc.Dirty (Property Let)"
            End If
            Err.Raise(Err.Number, Err.Source, Err.Description)
        End Set
    End Property

    ''' <summary>
    ''' Order matters: Populated stays False while collections are created and lists filled, is set
    ''' True before the company is selected, and the final Dirty = False then runs the full enabling
    ''' chain and resets the mode to Update.
    ''' </summary>
    Private Function Initialise() As Boolean
        On Error GoTo ErrLabel

        Dim lngCompanyListIndex As Long

        'Reset flags
        Populated = False

        DisplayFormIcon(Me)

        'Create collection objects - these are used to temporarily store a collection of business objects. This is useful when populating lists etc.
        mcolCompanys = New VELRERIX.clsCompanys
        ' The collections must exist before PopulateForm, which fills them and reads mobjCompany.
        mcolDivisions = New VELRERIX.clsDivisions
        mcolDepartments = New VELRERIX.clsDepartments
        mcolLocations = New VELRERIX.clsLocations
        mcolGeneralLedgers = New VELRERIX.clsGeneralLedgers

        UpdateTreeView = False

        ' Fills the GL list view layout, the company list and the entity lists for the company
        ' current after loading.
        Call PopulateForm()

        Populated = True

        If StartPKCompany = -1 Then
            'A company has not been passed as an input parameter.
            lstCompany.SelectedIndex = 0
        Else
            ' The start key is matched against the list's item data to find its position.
            lngCompanyListIndex = GetListIndexFromItemDataListBox(lstCompany, StartPKCompany)
            lstCompany.SelectedIndex = CInt(lngCompanyListIndex)
        End If
        ' If the start company is not in the list the lookup gives -1, and the first company is
        ' selected instead.
        If lstCompany.SelectedIndex = -1 Then
            lstCompany.SelectedIndex = 0
        End If

        ' Always starts on the first tab, which EnableTabs treats as the Division page.
        tabDivDepLocGL.SelectTab(0)

        ' With Populated now True, this sets the default state, resets the mode and applies
        ' control, tab and field states.
        Dirty = False
        Exit Function

ErrLabel:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmDivDepLoc.Initialise"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function

    ''' <summary>
    ''' Sets the command buttons, the current tab's list and the company list for either the default
    ''' or the modification state; other state values leave them as they are.
    ''' </summary>
    Private Sub EnableControls(ByVal vlngState As qgFormStateEnum)
        On Error GoTo ErrLabel

        Dim lngCurrentTab As Integer

        Select Case vlngState
            Case qgFormStateEnum.qgFormStateDefault
                'Select the current tab
                cmdAddNew.Enabled = True
                ' In the default state Delete is enabled only when the current tab's list has
                ' entries; for example, an empty Department list leaves Add New on and Delete off.
                lngCurrentTab = tabDivDepLocGL.SelectedIndex

                Select Case lngCurrentTab
                    Case qgEntity.qgEntityDivision
                        lstDivision.Enabled = True
                        If lstDivision.Items.Count > 0 Then
                            cmdDelete.Enabled = True
                        Else
                            cmdDelete.Enabled = False
                        End If

                    Case qgEntity.qgEntityDepartment
                        lstDepartment.Enabled = True
                        If lstDepartment.Items.Count > 0 Then
                            cmdDelete.Enabled = True
                        Else
                            cmdDelete.Enabled = False
                        End If

                    Case qgEntity.qgEntityLocation
                        lstLocation.Enabled = True
                        If lstLocation.Items.Count > 0 Then
                            cmdDelete.Enabled = True
                        Else
                            cmdDelete.Enabled = False
                        End If

                    Case qgEntity.qgEntityGLCodes
                        lvwGLCodes.Enabled = True
                        If lvwGLCodes.Items.Count > 0 Then
                            cmdDelete.Enabled = True
                        Else
                            cmdDelete.Enabled = False
                        End If
                End Select

                ' Nothing is pending in the default state, so Save and Undo are off and the
                ' company list is usable.
                cmdSave.Enabled = False
                cmdUndo.Enabled = False
                cmdClose.Enabled = True
                lstCompany.Enabled = True

            Case qgFormStateEnum.qgFormStateModification
                'Disable all of the controls except the save and update buttons
                cmdAddNew.Enabled = False
                cmdDelete.Enabled = False
                cmdSave.Enabled = True
                cmdUndo.Enabled = True
                cmdClose.Enabled = True

                ' While editing, the current tab's list is disabled so another record cannot be
                ' selected mid-edit.
                lngCurrentTab = tabDivDepLocGL.SelectedIndex
                Select Case lngCurrentTab
                    Case qgEntity.qgEntityDivision
                        lstDivision.Enabled = False

                    Case qgEntity.qgEntityDepartment
                        lstDepartment.Enabled = False

                    Case qgEntity.qgEntityLocation
                        lstLocation.Enabled = False

                    Case qgEntity.qgEntityGLCodes
                        lvwGLCodes.Enabled = False
                End Select

                ' The company list stays enabled only when it holds focus; otherwise it is
                ' disabled, which keeps the selected company fixed while changes are pending.
                If Me.ActiveControl.Name = "lstCompany" Then
                    lstCompany.Enabled = True
                Else
                    lstCompany.Enabled = False
                End If

        End Select

        ' The edit-access check runs after both states, so it overrides them; when no user company
        ' is set the state-based settings stand.
        If gobjGlobalData.CurrentUserCompany Is Nothing = False Then
            If gobjGlobalData.CurrentUserCompany.CompanyEdit = False Then
                'If the user does not have edit access, disable certain controls.
                cmdAddNew.Enabled = False
                cmdDelete.Enabled = False
                cmdSave.Enabled = False
            End If
        End If

        Exit Sub
ErrLabel:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmDivDepLoc.EnableControls"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Sub

    ''' <summary>
    ''' When dirty, only the current tab page is enabled; when clean, all four are. The frame of the
    ''' current tab is enabled in both cases, with page indexes 0 to 3 matching the qgEntity values.
    ''' </summary>
    Private Function EnableTabs(ByVal vlngCurrentTab As Integer) As Boolean
        On Error GoTo ErrLabel
        'enable tabs based on the current tab for the phase ( Add or edit)


        Select Case vlngCurrentTab
            Case qgEntity.qgEntityDivision
                If Dirty = True Then
                    tabDivDepLocGL.TabPages(0).Enabled = True
                    tabDivDepLocGL.TabPages(1).Enabled = False
                    tabDivDepLocGL.TabPages(2).Enabled = False
                    tabDivDepLocGL.TabPages(3).Enabled = False
                Else
                    tabDivDepLocGL.TabPages(0).Enabled = True
                    tabDivDepLocGL.TabPages(1).Enabled = True
                    tabDivDepLocGL.TabPages(2).Enabled = True
                    tabDivDepLocGL.TabPages(3).Enabled = True
                End If

                fraDivision.Enabled = True
                fraDepartment.Enabled = False
                fraLocation.Enabled = False
                fraGLCode.Enabled = False

            Case qgEntity.qgEntityDepartment
                If Dirty = True Then
                    tabDivDepLocGL.TabPages(0).Enabled = False
                    tabDivDepLocGL.TabPages(1).Enabled = True
                    tabDivDepLocGL.TabPages(2).Enabled = False
                    tabDivDepLocGL.TabPages(3).Enabled = False
                Else
                    tabDivDepLocGL.TabPages(0).Enabled = True
                    tabDivDepLocGL.TabPages(1).Enabled = True
                    tabDivDepLocGL.TabPages(2).Enabled = True
                    tabDivDepLocGL.TabPages(3).Enabled = True
                End If

                fraDivision.Enabled = False
                fraDepartment.Enabled = True
                fraLocation.Enabled = False
                fraGLCode.Enabled = False

            Case qgEntity.qgEntityLocation
                If Dirty = True Then
                    tabDivDepLocGL.TabPages(0).Enabled = False
                    tabDivDepLocGL.TabPages(1).Enabled = False
                    tabDivDepLocGL.TabPages(2).Enabled = True
                    tabDivDepLocGL.TabPages(3).Enabled = False
                Else
                    tabDivDepLocGL.TabPages(0).Enabled = True
                    tabDivDepLocGL.TabPages(1).Enabled = True
                    tabDivDepLocGL.TabPages(2).Enabled = True
                    tabDivDepLocGL.TabPages(3).Enabled = True
                End If

                fraDivision.Enabled = False
                fraDepartment.Enabled = False
                fraLocation.Enabled = True
                fraGLCode.Enabled = False

            Case qgEntity.qgEntityGLCodes
                If Dirty = True Then
                    tabDivDepLocGL.TabPages(0).Enabled = False
                    tabDivDepLocGL.TabPages(1).Enabled = False
                    tabDivDepLocGL.TabPages(2).Enabled = False
                    tabDivDepLocGL.TabPages(3).Enabled = True
                Else
                    tabDivDepLocGL.TabPages(0).Enabled = True
                    tabDivDepLocGL.TabPages(1).Enabled = True
                    tabDivDepLocGL.TabPages(2).Enabled = True
                    tabDivDepLocGL.TabPages(3).Enabled = True
                End If

                fraDivision.Enabled = False
                fraDepartment.Enabled = False
                fraLocation.Enabled = False
                ' The GL frame needs a non-zero GL event length in the company's code format; when
                ' it is zero the warning is shown each time this tab's state is applied.
                If mobjCompany.GLCodeEventLength > 0 Then
                    fraGLCode.Enabled = True
                Else
                    fraGLCode.Enabled = False
                    DisplayWarningMessage("GL Codes can not be added because the GL Code Format does not contain the element category." & _
                                vbNewLine & vbNewLine & _
                                "In order to define this select the GL Codes tab from the Company Maintenance form.")
                End If

        End Select

        ' True is returned only on the normal path; failures go to the handler and are raised
        ' again.
        Return True

ErrLabel:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmDivDepLoc.EnableTabs"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function

    ''' <summary>
    ''' Sets field-level editing for the current entity from the record's Modifiable flag, the mode,
    ''' the company's GL code segment lengths and the user's rights.
    ''' </summary>
    Private Function EnableRecord(ByVal vlngEntityType As qgEntity) As Boolean
        On Error GoTo ErrLabel

            Select Case vlngEntityType
                Case qgEntity.qgEntityDivision
                    ' Fields are read-only only when the record is non-modifiable and being
                    ' updated; for example, Modifiable False in Insert mode leaves the fields
                    ' enabled.
                    If mobjDivision.Modifiable = False And ModificationMode = qgModificationModeEnum.qgModificationModeUpdate Then
                        txtDivisionDescription.Enabled = False
                        txtDivisionShortCode.Enabled = False
                        cmdDelete.Enabled = False
                        txtDivisionLogo.Enabled = False
                        cmdDivisionLogoBrowse.Enabled = False
                    Else
                        txtDivisionDescription.Enabled = True
                        txtDivisionShortCode.Enabled = True
                        cmdDelete.Enabled = True
                        ' The logo controls are enabled here only for specialist users; for others
                        ' their enabled state is left unchanged.
                        If gobjGlobalData.Specialist = True Then
                            txtDivisionLogo.Enabled = True
                            cmdDivisionLogoBrowse.Enabled = True
                        End If
                    End If
                    ' The company's segment length limits the GL code box; for example, a length
                    ' of 3 allows 3 characters, and 0 disables the box and its label.
                    If mobjCompany.GLCodeDivisionLength > 0 Then
                        lblDivisionGLCode.Enabled = True
                        txtDivisionGLCode.Enabled = True
                        txtDivisionGLCode.MaxLength = CInt(mobjCompany.GLCodeDivisionLength)
                    Else
                        lblDivisionGLCode.Enabled = False
                        txtDivisionGLCode.Enabled = False
                    End If

                    If gobjGlobalData.Specialist = True Then
                        lblDivisionLogo.Enabled = True
                    Else
                        lblDivisionLogo.Enabled = False
                    End If

                    ' Delete stays off for a non-modifiable record in any mode, overriding the
                    ' True set in the branch above during insert.
                    If mobjDivision.Modifiable = False Then
                        cmdDelete.Enabled = False
                    End If

                Case qgEntity.qgEntityDepartment
                    ' Same rule as for divisions: read-only only when the record is non-modifiable
                    ' and being updated.
                    If mobjDepartment.Modifiable = False And ModificationMode = qgModificationModeEnum.qgModificationModeUpdate Then
                        txtDepartmentDescription.Enabled = False
                        txtDepartmentShortCode.Enabled = False
                        cmdDelete.Enabled = False
                    Else
                        txtDepartmentDescription.Enabled = True
                        txtDepartmentShortCode.Enabled = True
                        cmdDelete.Enabled = True
                    End If
                    ' The department segment length sets the maximum input length, and 0 disables
                    ' the GL code entry.
                    If mobjCompany.GLCodeDepartmentLength > 0 Then
                        lblDepartmentGLCode.Enabled = True
                        txtDepartmentGLCode.Enabled = True
                        txtDepartmentGLCode.MaxLength = CInt(mobjCompany.GLCodeDepartmentLength)
                    Else
                        lblDepartmentGLCode.Enabled = False
                        txtDepartmentGLCode.Enabled = False
                    End If
                    If mobjDepartment.Modifiable = False Then
                        cmdDelete.Enabled = False
                    End If

                Case qgEntity.qgEntityLocation
                    ' Same rule again for locations.
                    If mobjLocation.Modifiable = False And ModificationMode = qgModificationModeEnum.qgModificationModeUpdate Then
                        txtLocationDescription.Enabled = False
                        txtLocationShortCode.Enabled = False
                        cmdDelete.Enabled = False
                    Else
                        txtLocationDescription.Enabled = True
                        txtLocationShortCode.Enabled = True
                        cmdDelete.Enabled = True
                    End If
                    ' The location segment length sets the maximum input length, and 0 disables
                    ' the GL code entry.
                    If mobjCompany.GLCodeLocationLength > 0 Then
                        lblLocationGLCode.Enabled = True
                        txtLocationGLCode.Enabled = True
                        txtLocationGLCode.MaxLength = CInt(mobjCompany.GLCodeLocationLength)
                    Else
                        lblLocationGLCode.Enabled = False
                        txtLocationGLCode.Enabled = False
                    End If
                    If mobjLocation.Modifiable = False Then
                        cmdDelete.Enabled = False
                    End If

                Case qgEntity.qgEntityGLCodes
                    ' GL codes follow the same Modifiable and mode rule for their code and
                    ' description boxes.
                    If mobjGeneralLedger.Modifiable = False And ModificationMode = qgModificationModeEnum.qgModificationModeUpdate Then
                        txtGLCode.Enabled = False
                        txtGLCodeDescription.Enabled = False
                        cmdDelete.Enabled = False
                    Else
                        txtGLCode.Enabled = True
                        txtGLCodeDescription.Enabled = True
                        cmdDelete.Enabled = True
                    End If
                    ' A zero GL event length disables both GL text boxes, even for a modifiable
                    ' record.
                    If mobjCompany.GLCodeEventLength > 0 Then
                        lblLocationGLCode.Enabled = True
                        txtGLCode.MaxLength = CInt(mobjCompany.GLCodeEventLength)
                    Else
                        txtGLCode.Enabled = False
                        txtGLCodeDescription.Enabled = False
                    End If
                    ' Outside insert mode, the "(None)" entry cannot be edited.
                    If ModificationMode <> qgModificationModeEnum.qgModificationModeInsert Then
                        If txtGLCode.Text = "(None)" Then
                            txtGLCode.Enabled = False
                            txtGLCodeDescription.Enabled = False
                        End If
                    End If
                    ' As for the other entities, Delete stays off for a non-modifiable GL code.
                    If mobjGeneralLedger.Modifiable = False Then
                        cmdDelete.Enabled = False
                    End If
            End Select

            ' Without edit access Delete is turned off, overriding every case above.
            If gobjGlobalData.CurrentUserCompany Is Nothing = False Then
                If gobjGlobalData.CurrentUserCompany.CompanyEdit = False Then
                    'If the user does not have edit access, disable certain controls.
                    cmdDelete.Enabled = False
                End If
            End If

            Exit Function
ErrLabel:
            If UCase(Err.Source) = "NORSAVEL" Then
                Err.Source = "frmDivDepLoc.EnableRecord"
            End If
            Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Releases the form's references to the current business objects and their collections;
    ''' EnableTabs, EnableRecord and PopulateForm read these, so they cannot run after this without
    ''' the objects being recreated.
    ''' </summary>
    Private Sub TidyForm()
        'tidy object variables in calling form

        On Error GoTo ErrLabel

        'Destroy the collection objects
        mobjCompany = Nothing
        mcolCompanys = Nothing
        mobjDivision = Nothing
        mcolDivisions = Nothing
        mobjDepartment = Nothing
        mcolDepartments = Nothing
        mobjLocation = Nothing
        mcolLocations = Nothing
        mobjGeneralLedger = Nothing
        mcolGeneralLedgers = Nothing


        Exit Sub

ErrLabel:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmDivDepLoc.TidyForm"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Sub

    ''' <summary>
    ''' Hands the request to the business layer's company lock routine; the key arrives as Object
    ''' and is converted with CInt. The Boolean result is what the Dirty setter treats as success of
    ''' the lock.
    ''' </summary>
    Private Function LockUnlockCompany(ByVal vlngPKCompany As Object, ByVal vlngAction As VELRERIX.clsQTACBL.TorteTecRecLockEnum, ByRef rstrUserName As String, ByRef rdtmLockDate As Date) As Boolean

        On Error GoTo ErrLabel

        Dim colCompany As VELRERIX.clsCompanys

        'Declare a new instance of this business layer object
        colCompany = New VELRERIX.clsCompanys

        'Lock/unlock the record
        LockUnlockCompany = gobjVELRERIX.TorteTecLockUnlockCompany(CInt(vlngPKCompany), vlngAction, rstrUserName, rdtmLockDate)
        Exit Function

ErrLabel:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmDivDepLoc.LockUnlockCompany"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function

    ''' <summary>
    ''' Checks the named control, or the active control when no name is given. It returns False only
    ''' for the GL description rule; a missing logo file only warns and still returns True.
    ''' </summary>
    Private Function ValidateControl(Optional ByVal vstrControlName As Object = "") As Boolean
        Dim strControlName As String
        Dim ctlActiveControl As Control
        Dim strGLCode As String
        Dim strGLDescription As String

        On Error GoTo ErrLabel
        ValidateControl = True

        ctlActiveControl = Me.ActiveControl

        If vstrControlName <> "" Then
            strControlName = CStr(vstrControlName)
        Else
            strControlName = ctlActiveControl.Name
        End If
        Select Case strControlName

            Case "txtGLCodeDescription"
                strGLCode = Trim(txtGLCode.Text)
                strGLDescription = Trim(txtGLCodeDescription.Text)
                ' A GL code with a blank description fails, for example code "4000" with an empty
                ' description; both blank, or a description without a code, passes.
                If strGLDescription = "" And strGLCode <> "" Then
                    Call DisplayValidationMessage("GL Code Description must be entered if a GL Code has been defined")
                    ' Puts the user back in the description box to correct it before False is
                    ' returned.
                    Call SelectText(txtGLCodeDescription, 0)
                    ValidateControl = False
                    Exit Function
                End If

            Case "txtDivisionLogo"
                If txtDivisionLogo.Text <> "" Then
                    ' The logo path is checked on disk only when one has been entered.
                    If File.Exists(txtDivisionLogo.Text) = False Then
                        Call DisplayWarningMessage("File " & txtDivisionLogo.Text & " does not exist.")
                    End If
                End If

        End Select
        Exit Function

ErrLabel:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmDivDepLoc.ValidateControl"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Sets up the GL list view columns, then loads the company list, which leaves mobjCompany set;
    ''' the division, department, location and GL lists are all loaded for that company's key, and
    ''' the Division controls are filled last.
    ''' </summary>
    Private Sub PopulateForm()
        On Error GoTo ErrLabel
        Dim clmn As ColumnHeader
        With Me.lvwGLCodes
            .View = View.Details
            ' Column headers are hidden, so the column texts do not show; the two columns are 95
            ' and 175 wide.
            .HeaderStyle = ColumnHeaderStyle.None
            clmn = .Columns.Add("")
            clmn.Text = "GL Code"
            clmn.Width = 95
            clmn = .Columns.Add("")
            clmn.Text = "GL Description"
            clmn.Width = 175
            .FullRowSelect = True
        End With
        ' The entity lists below read mobjCompany.PKCompany, so this call must set mobjCompany
        ' first.
        PopulateCompanyListFaster()

        PopulateDivisionList(CInt(mobjCompany.PKCompany))
        PopulateDepartmentList(CInt(mobjCompany.PKCompany))
        PopulateLocationList(CInt(mobjCompany.PKCompany))
        PopulateGeneralLedgerListView(CInt(mobjCompany.PKCompany))
        PopulateControls(qgEntity.qgEntityDivision)
        Exit Sub

ErrLabel:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmDivDepLoc.PopulateForm"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' Fills lstCompany with the companies the user may view, under a wait cursor, and leaves the
    ''' first company selected and current.
    ''' </summary>
    Private Sub PopulateCompanyList()
        On Error GoTo ErrLabel

        Dim lngSuccess As Boolean
        Dim objItem As Object
        Dim objOriginalCursor As Cursor

        ' The cursor in use is kept so it can be put back once loading ends.
        objOriginalCursor = System.Windows.Forms.Cursor.Current

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        'Populate the collection object with all companies.
        lngSuccess = ReturnCompaniesUserCanView(mcolCompanys)

        With Me.lstCompany
            .Items.Clear()

            ' mobjCompany serves as the loop variable, so after the loop it holds the last company
            ' until it is reset below.
            For Each objItem In mcolCompanys.CollectionObj
                mobjCompany = CType(objItem, VELRERIX.clsCompany)
                ' Each entry is keyed by the company's primary key as text; the client number is
                ' shown when client codes are on and the company has one, otherwise the company
                ' name.
                If gobjGlobalData.CompanyClientCode = True And Len(mobjCompany.ClientNumber) > 0 Then
                    .Items.Add(New DataItem(CStr(mobjCompany.PKCompany), mobjCompany.ClientNumber))
                Else
                    .Items.Add(New DataItem(CStr(mobjCompany.PKCompany), mobjCompany.CompanyName))
                End If
            Next objItem
            If .Items.Count > 0 Then
                .SelectedIndex = 0
            End If
        End With

        ' The collection is indexed from 1, so Item(1) is the company at list index 0, matching
        ' the selection made above.
        If mcolCompanys.Count > 0 Then
            mobjCompany = CType(mcolCompanys.Item(1), VELRERIX.clsCompany)
        End If

        ' The original cursor comes back on the normal path only.
        System.Windows.Forms.Cursor.Current = objOriginalCursor
        Exit Sub
ErrLabel:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmDivDepLoc.PopulateCompanyList"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Sub


End Class
