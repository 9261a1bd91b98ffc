' Supports an additions and deductions maintenance form that tracks whether the current record is
' being edited and sets the controls to match. Initialise fills the form, picks the starting
' company and tab, then clears Dirty so the controls start in their default state. Setting Dirty
' to True moves the form into modification state, and in update mode it first tries to lock the
' company record. Setting Dirty to False returns the form to default state. EnableControls applies
' the state and then layers overrides from global settings and list contents, and finishes by
' calling EnableTabs. The procedures trap errors and re-raise them, putting their own name in
' place of a source of NORSAVEL.
Imports VELRERIX.clsQTACBL

Partial Friend Class frmAdditionsDeductions
    Inherits System.Windows.Forms.Form

#Region "Variables"
#End Region


    ''' <summary>
    ''' Initialise shows the deduction tab when this is 1. Any other value shows the addition tab.
    ''' </summary>
    Public Property StartTab() As Integer
        Get
            StartTab = mlngStartTab
        End Get

        Set(ByVal Value As Integer)
            mlngStartTab = Value
        End Set
    End Property
    ''' <summary>
    ''' In Initialise, -1 selects the first company. Any other value is looked up in cboCompany by
    ''' item data, and the first company is used if the lookup gives -1.
    ''' </summary>
    Public Property StartPKCompany() As Integer
        Get
            StartPKCompany = mlngStartPKCompany
        End Get

        Set(ByVal Value As Integer)
            mlngStartPKCompany = Value
        End Set
    End Property
    ''' <summary>
    ''' Only stored and returned here.
    ''' </summary>
    Public Property SetListviewFocus() As Boolean
        Get
            SetListviewFocus = mblnSetListviewFocus
        End Get

        Set(ByVal Value As Boolean)
            mblnSetListviewFocus = Value
        End Set
    End Property
    ''' <summary>
    ''' The Dirty setter ignores every assignment while this is False. Initialise and the
    ''' lock-failure reload clear it while they fill controls.
    ''' </summary>
    Public Property Populated() As Boolean
        Get
            Populated = mblnPopulated
        End Get

        Set(ByVal Value As Boolean)
            mblnPopulated = Value
        End Set
    End Property
    ''' <summary>
    ''' Set to Insert when the first record of the current tab is being added, and reset to Update
    ''' whenever Dirty is cleared. Only Update mode makes the Dirty setter lock the company.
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
            ' Return the dirty flag.
            Dirty = mblnDirty
        End Get

        Set(ByVal Value As Boolean)
            ' Locking is attempted only on a change from clean to dirty. Every accepted assignment
            ' still reapplies the form state through EnableControls.
            Const mstrPROCEDURE_NAME As String = "frmAdditionsDeductions.Dirty (Property Let)"
            On Error GoTo PROC_ERR

            Dim objDataItem As DataItem
            Dim lngCompanyPK As Integer
            Dim lngState As qgFormStateEnum
            Dim strUserName As String
            Dim dtmLockingDatetime As Date

            If Populated Then
                If Not mblnDirty Then
                    If Value = True Then
                        ' And binds tighter than Or, so this reads as (addition tab and no
                        ' additions) or (deduction tab and no deductions). For example, deduction
                        ' tab selected with 0 deductions gives Insert.
                        If tabAdditionDeduction.SelectedIndex = 0 And lvwAddition.Items.Count = 0 Or _
                            tabAdditionDeduction.SelectedIndex = 1 And lvwDeduction.Items.Count = 0 Then
                            'First record added to database
                            ModificationMode = qgModificationModeEnum.qgModificationModeInsert
                        End If
                        ' Updating an existing record needs the company lock. Inserting the first
                        ' record skips it.
                        If ModificationMode = qgModificationModeEnum.qgModificationModeUpdate Then
                            strUserName = gobjGlobalData.CurrentUser.UserName
                            ' With no company selected, key 0 is passed to the lock call.
                            If cboCompany.SelectedIndex >= 0 Then
                                objDataItem = cboCompany.Items(cboCompany.SelectedIndex)
                                lngCompanyPK = objDataItem.ID
                            Else
                                lngCompanyPK = 0
                            End If
                            ' strUserName starts as the current user and is passed by reference.
                            ' The warning therefore shows whatever the lock call leaves in it and
                            ' in dtmLockingDatetime.
                            If Not LockUnlockCompany(lngCompanyPK, clsQTACBL.TorteTecRecLockEnum.RecLock, strUserName, dtmLockingDatetime) Then
                                Call DisplayWarningMessage("Company record was locked by " & strUserName & " at " & dtmLockingDatetime & ".")
                                ' Populated is cleared around the reload so that Dirty assignments
                                ' made during it are ignored. Value is then forced to False, which
                                ' keeps the form in default state.
                                Populated = False
                                Call PopulateCurrentCompanyDetails()
                                Populated = True
                                Value = False
                            End If
                        End If
                    End If
                End If

                ' A False value always resets the mode to Update, so the next edit locks the
                ' company again.
                If Value = True Then
                    lngState = qgFormStateEnum.qgFormStateModification
                Else
                    lngState = qgFormStateEnum.qgFormStateDefault
                    ModificationMode = qgModificationModeEnum.qgModificationModeUpdate

                End If
                ' Stored only after the lock check, so a refused lock leaves the flag False.
                mblnDirty = Value
                Call EnableControls(lngState)

            End If

PROC_EXIT:
            Exit Property

PROC_ERR:
            ' Only errors whose source is NORSAVEL are relabelled. Errors from other sources keep
            ' their own source when re-raised.
            If UCase$(Err.Source) = "NORSAVEL" Then
                Err.Source = "frmAdditionsDeductions.Dirty (Property Let)"
            End If
            Err.Raise(Err.Number, Err.Source, Err.Description)
        End Set
    End Property

    Private Function Initialise() As Boolean
        Const mstrPROCEDURE_NAME As String = "frmAdditionsDeductions.Initialise"

        On Error GoTo PROC_ERR

        ' Keeps the Dirty setter inert while controls are filled and the company is chosen.
        Populated = False

        Call DisplayFormIcon(Me)

        ' Created before PopulateForm runs. TidyForm releases it.
        mcolGeneralLedgers = New VELRERIX.clsGeneralLedgers

        Call PopulateForm()
        Call PopulateCurrentCompanyDetails()

        If StartPKCompany = -1 Then
            cboCompany.SelectedIndex = 0
        Else
            cboCompany.SelectedIndex = GetListIndexFromItemDataCbo(cboCompany, StartPKCompany)
        End If

        ' Covers a StartPKCompany that is not in the list. For example, a key of 57 with no
        ' matching item gives -1 here and falls back to the first company.
        If cboCompany.SelectedIndex = -1 Then
            cboCompany.SelectedIndex = 0
        End If

        ' Set before the tab selection and before the final Dirty = False, because the setter
        ' ignores that assignment while Populated is False.
        Populated = True

        ' Only the addition list is checked. When it is empty, defaults are applied to both tabs'
        ' controls.
        If lvwAddition.Items.Count = 0 Then
            'If no records present
            SetDefaultValues()
        End If

        ' Gives the shown list a focused, selected first row if it has items and none is focused
        ' yet. On the addition tab, an already focused row is reselected instead.
        If StartTab = 1 Then
            tabAdditionDeduction.SelectedIndex = 1
            If lvwDeduction.FocusedItem Is Nothing Then
                If lvwDeduction.Items.Count > 0 Then
                    lvwDeduction.FocusedItem = lvwDeduction.Items.Item(0)
                    lvwDeduction.FocusedItem.Selected() = True
                End If
            End If
        Else
            tabAdditionDeduction.SelectedIndex = 0
            If lvwAddition.FocusedItem Is Nothing Then
                If lvwAddition.Items.Count > 0 Then
                    lvwAddition.FocusedItem = lvwAddition.Items.Item(0)
                    lvwAddition.FocusedItem.Selected() = True
                End If
            Else
                lvwAddition.FocusedItem.Selected() = True
            End If
        End If
        ' Puts the form into default state through the Dirty setter and sets ModificationMode to
        ' Update.
        Dirty = False
PROC_EXIT:
        Exit Function

PROC_ERR:
        If UCase$(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmAdditionsDeductions.Initialise"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function

    ''' <summary>
    ''' The state-specific settings are applied first. The later blocks then override them for user
    ''' rights, bureau or specialist mode, empty lists, costing and calculation type. Moving a block
    ''' earlier would let the state settings undo it.
    ''' </summary>
    Private Sub EnableControls(ByVal vlngState As qgFormStateEnum)
        Const mstrPROCEDURE_NAME As String = "frmAdditionsDeductions.EnableControls"

        On Error GoTo PROC_ERR

        Select Case vlngState
            Case qgFormStateEnum.qgFormStateDefault
                cmdAddNew.Enabled = True
                ' Delete is enabled here if either list has items. It is narrowed later to the
                ' list on the selected tab.
                If lvwAddition.Items.Count = 0 And lvwDeduction.Items.Count = 0 Then
                    cmdDelete.Enabled = False
                Else
                    cmdDelete.Enabled = True
                End If
                cmdSave.Enabled = False
                cmdUndo.Enabled = False
                cmdClose.Enabled = True
                With lvwAddition
                    .HideSelection = False
                    .Enabled = True
                End With
                With lvwDeduction
                    .HideSelection = False
                    .Enabled = True
                End With
                tabAdditionDeduction.TabPages(0).Enabled = True
                tabAdditionDeduction.TabPages(1).Enabled = True
                cboCompany.Enabled = True
            ' While editing, both lists and the company combo are disabled and only the selected
            ' tab page stays enabled, which confines editing to the record in hand.
            Case qgFormStateEnum.qgFormStateModification
                cmdAddNew.Enabled = False
                cmdDelete.Enabled = False
                cmdSave.Enabled = True
                cmdUndo.Enabled = True
                cmdClose.Enabled = True
                With lvwAddition
                    .FullRowSelect = True
                    .HideSelection = True
                    .Enabled = False
                End With
                With lvwDeduction
                    .FullRowSelect = True
                    .HideSelection = True
                    .Enabled = False
                End With
                If tabAdditionDeduction.SelectedIndex = 0 Then
                    tabAdditionDeduction.TabPages(0).Enabled = True
                    tabAdditionDeduction.TabPages(1).Enabled = False
                Else
                    tabAdditionDeduction.TabPages(0).Enabled = False
                    tabAdditionDeduction.TabPages(1).Enabled = True
                End If
                cboCompany.Enabled = False
        End Select

        ' Without company edit rights, Add New, Delete and Save stay disabled in either state.
        ' Undo and Close are left as the state set them.
        If Not gobjGlobalData.CurrentUserCompany Is Nothing Then
            If gobjGlobalData.CurrentUserCompany.CompanyEdit = False Then
                cmdAddNew.Enabled = False
                cmdDelete.Enabled = False
                cmdSave.Enabled = False
            End If
        End If


        If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
            chkHolCreditAddition.Enabled = True
            chkHolCreditDeduction.Enabled = True
        Else
            chkHolCreditAddition.Enabled = False
            chkHolCreditDeduction.Enabled = False
        End If

        ' For example, on the addition tab with 0 additions and 3 deductions, default state
        ' enabled Delete and this turns it off.
        If tabAdditionDeduction.SelectedIndex = 0 Then
            If lvwAddition.Items.Count = 0 Then
                cmdDelete.Enabled = False
            End If
        Else
            If lvwDeduction.Items.Count = 0 Then
                cmdDelete.Enabled = False
            End If
        End If


        'Job Costing 
        If gobjGlobalData.Costing = qgCosting.qgCostingJob Then
            cboDepartment.Visible = True
            lblDeptCosting.Visible = True
            cboDedDepartment.Visible = True
            lblDedDepartment.Visible = True
        Else
            cboDepartment.Visible = False
            lblDeptCosting.Visible = False
            cboDedDepartment.Visible = False
            lblDedDepartment.Visible = False
        End If

        ' Gross up is disabled when the calculation type is 2. Nothing shown here enables it
        ' again.
        If gobjGlobalData.CurrentCompany.CalculationType = 2 Then
            chkGrossUpAddition.Enabled = False
        End If
        ' The frames follow the selected tab in both states.
        Call EnableTabs(tabAdditionDeduction.SelectedIndex)

PROC_EXIT:
        Exit Sub

PROC_ERR:
        If UCase$(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmAdditionsDeductions.EnableControls"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' Only tabs 0 and 1 are handled. Any other value leaves both frames as they are, and the
    ''' function still returns True.
    ''' </summary>
    Private Function EnableTabs(ByVal vlngCurrentTab As Integer) As Boolean
        Const mstrPROCEDURE_NAME As String = "frmAdditionsDeductions.EnableTabs"

        On Error GoTo PROC_ERR

        Select Case (vlngCurrentTab)
            Case 0
                fraAddition.Enabled = True
                fraDeduction.Enabled = False
            Case 1
                fraAddition.Enabled = False
                fraDeduction.Enabled = True
        End Select
        EnableTabs = True
PROC_EXIT:
        Exit Function

PROC_ERR:
        If UCase$(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmAdditionsDeductions.EnableTabs"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function

    ''' <summary>
    ''' Releases the ledger collection created in Initialise.
    ''' </summary>
    Private Sub TidyForm()
        Const mstrPROCEDURE_NAME As String = "frmAdditionsDeductions.TidyForm"

        On Error GoTo PROC_ERR

        mcolGeneralLedgers = Nothing

PROC_EXIT:
        Exit Sub

PROC_ERR:
        If UCase$(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmAdditionsDeductions.TidyForm"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' The result comes straight from gobjVELRERIX.TorteTecLockUnlockCompany, and the user name and
    ''' date are passed through by reference. The Dirty setter treats False as a refused lock.
    ''' </summary>
    Private Function LockUnlockCompany(ByVal vlngPKCompany As Object, ByVal vlngAction As VELRERIX.clsQTACBL.TorteTecRecLockEnum, ByRef rstrUserName As String, ByRef rdtmLockDate As Date) As Boolean
        Const mstrPROCEDURE_NAME As String = "frmAdditionsDeductions.LockUnlockCompany"

        On Error GoTo PROC_ERR

        Dim objCompany As VELRERIX.clsCompanys

        objCompany = New VELRERIX.clsCompanys

        LockUnlockCompany = gobjVELRERIX.TorteTecLockUnlockCompany(vlngPKCompany, vlngAction, rstrUserName, rdtmLockDate)

PROC_EXIT:
        Exit Function

PROC_ERR:
        If UCase$(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmAdditionsDeductions.LockUnlockCompany"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function

    ''' <summary>
    ''' Each combo with items gets its first entry selected, and empty combos are left unchanged.
    ''' Tax and NI are ticked and holiday credit unticked on the addition tab, and both payslip
    ''' priorities become 1.
    ''' </summary>
    Private Function SetDefaultValues() As Boolean
        Const mstrPROCEDURE_NAME As String = "frmAdditionsDeductions.SetDefaultValues"

        On Error GoTo PROC_ERR

        'defaults for Addition tab

        txtPayslipPriorityAddition.Text = "1"
        chkTaxAddition.CheckState = CheckState.Checked
        chkNIAddition.CheckState = CheckState.Checked
        chkHolCreditAddition.CheckState = CheckState.Unchecked

        If cboGLCodeAddition.Items.Count > 0 Then
            cboGLCodeAddition.SelectedIndex = 0
        End If

        If cboDepartment.Items.Count > 0 Then
            cboDepartment.SelectedIndex = 0
        End If

        If cboPaymentType.Items.Count > 0 Then
            cboPaymentType.SelectedIndex = 0
        End If


        'defaults for Deduction tab

        txtPayslipPriorityDeduction.Text = "1"

        If cboGLCodeDeduction.Items.Count > 0 Then
            cboGLCodeDeduction.SelectedIndex = 0
        End If

        If cboDedDepartment.Items.Count > 0 Then
            cboDedDepartment.SelectedIndex = 0
        End If
PROC_EXIT:
        Exit Function

PROC_ERR:
        If UCase$(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmAdditionsDeductions.SetDefaultValues"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function

    ''' <summary>
    ''' Validates the control named by vstrControlName, or the active control when no name is given.
    ''' The result is blnValidated, assigned at PROC_EXIT; it starts True and is cleared only when a
    ''' check fails.
    ''' </summary>
    Private Function ValidateControl(Optional ByVal vstrControlName As String = "") As Boolean
        Const mstrPROCEDURE_NAME As String = "frmAdditionsDeductions.ValidateControl"

        Dim blnValidated As Boolean
        Dim lngRate As Double
        Dim sglRateFactor As Double
        Dim strTextValue As String
        Dim strControlName As String

        On Error GoTo PROC_ERR

        blnValidated = True
        'Run through all control / "key" validations
        If tabAdditionDeduction.SelectedIndex = 0 Then
            ValidateControl = True
        Else
            ValidateControl = False
        End If


        With Me.ActiveControl
            If vstrControlName <> "" Then
                strControlName = vstrControlName
            Else
                strControlName = .Name
            End If

            Select Case strControlName
                Case "txtRateHours"
                    ' Non-numeric text is reported only when the box is not empty and no undo is
                    ' in progress, so an empty rate passes.
                    If IsNumeric(txtRateHours.Text) Then
                        strTextValue = Trim(txtRateHours.Text)
                        If strTextValue <> "" Then
                            lngRate = CDbl(strTextValue)
                            ' Negative rates fail. A rate in range is passed to
                            ' TruncateDecimalPlaces with 4 places.
                            If lngRate < 0 Or lngRate > 99999999999999999999.99 Then 'make allowance for larger Rates
                                Call DisplayValidationMessage("Rate must be between 0 and 99999999999999999999.99")
                                Call SelectText(txtRateHours, 0)
                                blnValidated = False
                            Else
                                txtRateHours.Text = (TruncateDecimalPlaces(txtRateHours.Text, 4))
                            End If
                        End If
                        'If variable then Rate must be > 0
                        If chkVar.CheckState = CheckState.Checked Then
                            ' For a variable-rate addition, a one-character or zero rate is
                            ' replaced by 1.00. The rate factor is reset to 1.00 as well, and the
                            ' user is warned.
                            If Len(txtRateHours.Text) = 1 Or CDbl(txtRateHours.Text) = 0 Then
                                txtRateHours.Text = "1.00"
                                txtRateFactor.Text = "1.00"
                                Call DisplayValidationMessage(("You must have default hours for variable rate additions."))
                            End If
                        End If
                    Else
                        If txtRateHours.Text.Length > 0 And mblnUndo = False Then
                            Call DisplayValidationMessage("Rate must be a numeric value")
                            Call SelectText(txtRateHours, 0)
                            blnValidated = False
                        End If
                    End If

                ' Same pattern as the rate, with a narrower range. For example, 100 fails with a
                ' message, while 2.5 is in range and is formatted with the four-place pattern.
                Case "txtRateFactor"
                    If IsNumeric(txtRateFactor.Text) Then
                        strTextValue = Trim(txtRateFactor.Text)
                        If strTextValue <> "" Then
                            sglRateFactor = CDbl(strTextValue)
                            If sglRateFactor < 0 Or sglRateFactor > 99.9999 Then 'make allowance for larger Rates
                                Call DisplayValidationMessage("Rate Factor must be between 0 and 99.9999")
                                Call SelectText(txtRateFactor, 0)
                                blnValidated = False
                            Else
                                txtRateFactor.Text = FormatString(txtRateFactor.Text, "##.0000")
                            End If
                        End If
                    Else
                        If txtRateFactor.Text.Length > 0 And mblnUndo = False Then
                            Call DisplayValidationMessage("Rate Factor must be a numeric value")
                            Call SelectText(txtRateFactor, 0)
                            blnValidated = False
                        End If
                    End If

                ' chkVar has no check of its own, so it validates as True.
                Case "chkVar"
            End Select
        End With


PROC_EXIT:
        ' Both the normal path and the Exit Function path return this flag.
        ValidateControl = blnValidated
        Exit Function

PROC_ERR:
        If UCase$(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmAdditionsDeductions.ValidateControl"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function

End Class
