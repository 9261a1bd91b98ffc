' Holds the company form's change-tracking state and the logic that turns it into enabled or
' disabled controls. Most properties are plain flags over private fields, but setting Dirty or
' DirtyAELetter also drives EnableControls or EnableAELetterControls, and Dirty may take a record
' lock on the current company. Initialise builds the form's recordset and collections and
' populates the form while Populated is False. It then sets Populated True before clearing the
' flags, so the side effects in the two dirty setters only run once loading is done.
' EnableControlsAEPension and EnableStagingDate gate the AE pension and staging date controls on
' the typed date, a checkbox, the feature set and a count of AE active employees.
#Region "Imports"
Imports BRASAVEL
Imports VELRERIX
Imports ADODB
#End Region

Partial Friend Class frmCompany
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents so event handlers elsewhere in the partial class can attach to these
    ''' combo boxes with Handles clauses.
    ''' </summary>
    Public WithEvents cboEmployeeAccessLevel As System.Windows.Forms.ComboBox
    Public WithEvents cboPrintablePayslipType As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' These properties, down to CompanyNameChangedandSaved, only read and write their backing
    ''' fields with no side effects; nothing here clears them except explicit assignments such as
    ''' those in Initialise.
    ''' </summary>
    Public Property DirtyStagingDate() As Boolean
        Get
            DirtyStagingDate = mblnDirtyStagingDate
        End Get
        Set(ByVal Value As Boolean)
            mblnDirtyStagingDate = Value
        End Set
    End Property

    Public Property DirtyMonthlyEJPostponement() As Boolean
        Get
            DirtyMonthlyEJPostponement = mblnDirtyMonthlyEJPostponement
        End Get
        Set(ByVal Value As Boolean)
            mblnDirtyMonthlyEJPostponement = Value
        End Set
    End Property

    Public Property Dirty2WeeklyEJPostponement() As Boolean
        Get
            Dirty2WeeklyEJPostponement = mblnDirty2WeeklyEJPostponement
        End Get
        Set(ByVal Value As Boolean)
            mblnDirty2WeeklyEJPostponement = Value
        End Set
    End Property

    Public Property Dirty4WeeklyEJPostponement() As Boolean
        Get
            Dirty4WeeklyEJPostponement = mblnDirty4WeeklyEJPostponement
        End Get
        Set(ByVal Value As Boolean)
            mblnDirty4WeeklyEJPostponement = Value
        End Set
    End Property

    Public Property DirtyWeeklyEJPostponement() As Boolean
        Get
            DirtyWeeklyEJPostponement = mblnDirtyWeeklyEJPostponement
        End Get
        Set(ByVal Value As Boolean)
            mblnDirtyWeeklyEJPostponement = Value
        End Set
    End Property

    Public Property DirtyDelayNewEmpAssessment() As Boolean
        Get
            DirtyDelayNewEmpAssessment = mblnDirtyDelayNewEmpAssessment
        End Get
        Set(ByVal Value As Boolean)
            mblnDirtyDelayNewEmpAssessment = Value
        End Set
    End Property

    Public Property DirtyPRPAlignRelevantPayPeriod() As Boolean
        Get
            DirtyPRPAlignRelevantPayPeriod = mblnDirtyPRPAlignRelevantPayPeriod
        End Get
        Set(ByVal Value As Boolean)
            mblnDirtyPRPAlignRelevantPayPeriod = Value
        End Set
    End Property

    Public Property DirtyMonthlyNewEmpPostponement() As Boolean
        Get
            DirtyMonthlyNewEmpPostponement = mblnDirtyMonthlyNewEmpPostponement
        End Get
        Set(ByVal Value As Boolean)
            mblnDirtyMonthlyNewEmpPostponement = Value
        End Set
    End Property

    Public Property Dirty2WeeklyNewEmpPostponement() As Boolean
        Get
            Dirty2WeeklyNewEmpPostponement = mblnDirty2WeeklyNewEmpPostponement
        End Get
        Set(ByVal Value As Boolean)
            mblnDirty2WeeklyNewEmpPostponement = Value
        End Set
    End Property

    Public Property Dirty4WeeklyNewEmpPostponement() As Boolean
        Get
            Dirty4WeeklyNewEmpPostponement = mblnDirty4WeeklyNewEmpPostponement
        End Get
        Set(ByVal Value As Boolean)
            mblnDirty4WeeklyNewEmpPostponement = Value
        End Set
    End Property

    Public Property DirtyWeeklyNewEmpPostponement() As Boolean
        Get
            DirtyWeeklyNewEmpPostponement = mblnDirtyWeeklyNewEmpPostponement
        End Get
        Set(ByVal Value As Boolean)
            mblnDirtyWeeklyNewEmpPostponement = Value
        End Set
    End Property

    ''' <summary>
    ''' Stored as a plain Integer with no range check against the number of pages in tabCompany.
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
    ''' Stored as given; zero or negative values are not rejected here.
    ''' </summary>
    Public Property SearchIndex() As Integer
        Get
            SearchIndex = mlngSearchIndex
        End Get
        Set(ByVal Value As Integer)
            mlngSearchIndex = Value
        End Set
    End Property

    Public Property CompanyNameChanged() As Boolean
        Get
            CompanyNameChanged = mblnCompanyNameChanged
        End Get
        Set(ByVal Value As Boolean)
            mblnCompanyNameChanged = Value
        End Set
    End Property

    Public Property DirtySection() As Boolean
        Get
            DirtySection = mblnDirtySection
        End Get
        Set(ByVal Value As Boolean)
            mblnDirtySection = Value
        End Set
    End Property

    Public Property DirtyMonthlyPostponement() As Boolean
        Get
            DirtyMonthlyPostponement = mblnDirtyMonthlyPostponement
        End Get
        Set(ByVal Value As Boolean)
            mblnDirtyMonthlyPostponement = Value
        End Set
    End Property

    Public Property Dirty2WeeklyPostponement() As Boolean
        Get
            Dirty2WeeklyPostponement = mblnDirty2WeeklyPostponement
        End Get
        Set(ByVal Value As Boolean)
            mblnDirty2WeeklyPostponement = Value
        End Set
    End Property

    Public Property DirtyDelayAssessment() As Boolean
        Get
            DirtyDelayAssessment = mblnDirtyDelayAssessment
        End Get
        Set(ByVal Value As Boolean)
            mblnDirtyDelayAssessment = Value
        End Set
    End Property

    Public Property Dirty4WeeklyPostponement() As Boolean
        Get
            Dirty4WeeklyPostponement = mblnDirty4WeeklyPostponement
        End Get
        Set(ByVal Value As Boolean)
            mblnDirty4WeeklyPostponement = Value
        End Set
    End Property

    Public Property DirtyWeeklyPostponement() As Boolean
        Get
            DirtyWeeklyPostponement = mblnDirtyWeeklyPostponement
        End Get
        Set(ByVal Value As Boolean)
            mblnDirtyWeeklyPostponement = Value
        End Set
    End Property

    Public Property HolGPPerChanged() As Boolean
        Get
            HolGPPerChanged = mblnHolGPPerChanged
        End Get
        Set(ByVal Value As Boolean)
            mblnHolGPPerChanged = Value
        End Set
    End Property

    Public Property CompanyNameChangedandSaved() As Boolean
        Get
            CompanyNameChangedandSaved = mblnCompanyNameChangedandSaved
        End Get
        Set(ByVal Value As Boolean)
            mblnCompanyNameChangedandSaved = Value
        End Set
    End Property

    ''' <summary>
    ''' While False, the Dirty and DirtyAELetter setters skip all their side effects, which is how
    ''' loading and repopulating avoid locking the record or toggling buttons.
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
    ''' Tracks whether the AE letter section is being inserted or updated, separately from
    ''' ModificationMode for the company record.
    ''' </summary>
    Public Property ModificationModeAELetter() As modEnums.qgModificationModeEnum
        Get
            ModificationModeAELetter = mlngModificationModeAELetter
        End Get
        Set(ByVal Value As modEnums.qgModificationModeEnum)
            mlngModificationModeAELetter = Value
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

    ''' <summary>
    ''' Besides storing the flag, switches the AE letter buttons and mode once the form is
    ''' populated.
    ''' </summary>
    Public Property DirtyAELetter() As Boolean
        Get
            DirtyAELetter = mblnDirtyAELetter
        End Get
        Set(ByVal Value As Boolean)
            ' Stored before EnableAELetterControls runs because that method reads DirtyAELetter to
            ' decide the move-next button state.
            mblnDirtyAELetter = Value
            If Populated Then
                ' With no AE letter records the section starts in Insert mode.
                If mcolCompanyAELetterss.Count = 0 Then
                    Me.ModificationModeAELetter = modEnums.qgModificationModeEnum.qgModificationModeInsert
                End If
                If Value Then
                    Call EnableAELetterControls(qgFormStateEnum.qgFormStateModification)
                Else
                    Call EnableAELetterControls(qgFormStateEnum.qgFormStateDefault)
                    ' Clearing the flag always ends in Update mode, even when the collection is
                    ' empty, because this assignment comes after the Insert one above.
                    Me.ModificationModeAELetter = modEnums.qgModificationModeEnum.qgModificationModeUpdate
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' Sets the AE letter buttons for the given state, then applies overrides in order: edit
    ''' rights, the pension list contents and the dirty flag; each later step can disable what an
    ''' earlier one enabled.
    ''' </summary>
    Private Sub EnableAELetterControls(ByVal vlngState As qgFormStateEnum)
        '---------------------------------------------------------------------------------------------------------
        'AE Letters - Enable/Disable AE letter frame buttons
        '---------------------------------------------------------------------------------------------------------

        On Error GoTo PROC_ERR

        Select Case vlngState
            Case qgFormStateEnum.qgFormStateDefault
                ' In the default state the main save button mirrors the company Dirty flag, so it
                ' stays usable while company edits are pending.
                Me.cmdUndoAELetters.Enabled = False
                Me.cmdSaveAELetters.Enabled = False
                Me.cmdSave.Enabled = Me.Dirty

            Case qgFormStateEnum.qgFormStateModification
                '-------------------------------------------------------------------------------------------------------------------------
                ' Form is in the process of being edited (or an AELetter record has been created)
                '-------------------------------------------------------------------------------------------------------------------------
                Me.cmdUndoAELetters.Enabled = True
                Me.cmdSaveAELetters.Enabled = True
                ' The main save stays off while AE letter edits are pending; it comes back only
                ' when this method runs again with the default state.
                Me.cmdSave.Enabled = False

        End Select

        ' Fault 9957
        ' if the current user has edit rights set to false remain disabled
        If gobjGlobalData.CurrentUserCompany IsNot Nothing Then
            ' Without EmployeeEdit rights the AE letter save stays off whatever state was
            ' requested, while undo keeps the state's setting; with no CurrentUserCompany no
            ' restriction applies.
            If gobjGlobalData.CurrentUserCompany.EmployeeEdit = False Then
                Me.cmdSaveAELetters.Enabled = False
            End If
        End If
        ' Fault 10523. Disable all AE letters controls if they are empty
        If Me.cboAELetterPension.Items.Count = 1 Then
            Me.cboAELetterPension.Enabled = False
            Me.cboGeneralAEQueries.Enabled = False
            Me.cboSignatoryAELetters.Enabled = False
            Me.chkApplyDCPhasing.Enabled = False
            Me.cboEmpOptOut.Enabled = False
            Me.cboEmpOptIn.Enabled = False
            Me.txtHowToOptInNewEmp.Enabled = False
            Me.txtHowToOptOut.Enabled = False
            Me.chkEmpRejoinOnceIn12months.Enabled = False
            Me.radEmailLettersToEmployees.Enabled = False
            Me.radEmailLettersToCompany.Enabled = False
            Me.cmdUndoAELetters.Enabled = False
            Me.cmdSaveAELetters.Enabled = False

        Else
            Me.cboAELetterPension.Enabled = True
            Me.cboGeneralAEQueries.Enabled = True
            Me.cboSignatoryAELetters.Enabled = True
            Me.chkApplyDCPhasing.Enabled = True
            Me.cboEmpOptOut.Enabled = True
            Me.cboEmpOptIn.Enabled = True
            Me.txtHowToOptInNewEmp.Enabled = True
            Me.txtHowToOptOut.Enabled = True
            Me.chkEmpRejoinOnceIn12months.Enabled = True
            Me.radEmailLettersToEmployees.Enabled = True
            Me.radEmailLettersToCompany.Enabled = True
        End If

        ' Fault 12299
        If Me.DirtyAELetter = True Then
            ' Move-next is taken out of the tab order and disabled while AE letter edits are
            ' pending, using the flag the DirtyAELetter setter has just stored.
            cmdAELetterMoveNext.TabStop = False
            cmdAELetterMoveNext.Enabled = False
        Else
            cmdAELetterMoveNext.TabStop = True
            cmdAELetterMoveNext.Enabled = True
        End If

PROC_EXIT:
        Exit Sub

' An error whose Source matches "NORSAVEL" in any case is relabelled with this method's name
' before being re-raised to the caller; other sources pass through unchanged. The same pattern
' closes each procedure below.
PROC_ERR:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmCompany.EnableAELetterControls"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Sub

    ''' <summary>
    ''' Setting this flag may lock the company record, and refreshes the controls through
    ''' EnableControls, but only once the form is populated.
    ''' </summary>
    Public Property Dirty() As Boolean
        Get
            Dirty = mblnDirty
        End Get
        Set(ByVal Value As Boolean)
            '---------------------------------------------------------------------------------------------
            'Set record dirty (modified) flag
            '---------------------------------------------------------------------------------------------
            Dim eState As qgFormStateEnum
            Dim dtmLockedDate As Date,
                strLockedBy As String

            On Error GoTo PROC_ERR

            If Populated Then 'We do not want any of this to occur if the form is not yet populated.

                ' Locking only happens on the clean-to-dirty transition in Update mode with a
                ' company loaded; setting True again while already dirty, or in Insert mode, takes
                ' no lock.
                If Not mblnDirty Then
                    If Value Then
                        If ModificationMode = modEnums.qgModificationModeEnum.qgModificationModeUpdate And Not mobjCompany Is Nothing Then
                            ' The current user's name goes in as the would-be lock holder; the
                            ' warning below shows whatever strLockedBy and dtmLockedDate hold
                            ' after LockUnlockCompany returns.
                            strLockedBy = gobjGlobalData.CurrentUser.UserName
                            ' On success the lock holder and time are copied onto mobjCompany.
                            If LockUnlockCompany(mobjCompany.PKCompany, VELRERIX.clsQTACBL.TorteTecRecLockEnum.qgLock, strLockedBy, dtmLockedDate) Then
                                With mobjCompany
                                    .Locked = True
                                    .LockedBy = strLockedBy
                                    .LockedDate = dtmLockedDate
                                End With
                            Else
                                'The company is already locked. Warn the user.
                                Call DisplayWarningMessage("Company record was locked by " & strLockedBy & " at " & CStr(dtmLockedDate) & ".")
                                'Repopulate all company controls.
                                Populated = False
                                ' Populated is held False around the repopulate so any Dirty
                                ' assignments it triggers skip this block instead of trying to
                                ' lock again.
                                Call PopulateCurrentCompany(lstCompany.SelectedIndex)
                                Populated = True
                                ' Forcing Value False means the rest of the setter records a clean
                                ' form and the default control state, discarding the attempted
                                ' edit.
                                Value = False
                            End If
                        End If
                    End If
                End If
                If Value Then
                    eState = qgFormStateEnum.qgFormStateModification
                Else
                    eState = qgFormStateEnum.qgFormStateDefault
                    ' Clearing Dirty always resets the mode to Update, so Initialise has to set
                    ' Insert afterwards for an empty company list.
                    Me.ModificationMode = modEnums.qgModificationModeEnum.qgModificationModeUpdate
                End If
                mblnDirty = Value
                ' The field is written before EnableControls is called, so any read of Dirty
                ' during that call returns the new value.
                Call EnableControls(eState)
            End If

PROC_EXIT:
            Exit Property

PROC_ERR:
            With Err
                If UCase(.Source) = "NORSAVEL" Then
                    .Source = "frmCompany.Dirty (Property Let)"
                End If
                .Raise(Err.Number, .Source, Err.Description)
            End With
        End Set
    End Property

    ''' <summary>
    ''' Builds the form's data holders, populates the form and leaves it clean; the order of the
    ''' Populated, Dirty and ModificationMode assignments matters because of the setters' side
    ''' effects.
    ''' </summary>
    Private Function Initialise() As Boolean
        '---------------------------------------------------------------------------------------------
        'Initialise the class and form
        '---------------------------------------------------------------------------------------------
        On Error GoTo PROC_ERR

        CompanyNameChanged = 0
        HolGPPerChanged = False
        CompanyNameChangedandSaved = False

        ' Held False during loading so any Dirty or DirtyAELetter assignments made while
        ' populating do nothing until population finishes.
        Me.Populated = False

        DisplayFormIcon(Me)

        mrstCompanys = New Recordset

        mcolCompanyMonths = New clsCompanyMonths
        mcolCompanyWeeks = New clsCompanyWeeks
        mcolCompanyTwoWeeks = New clsCompanyTwoWeeks
        mcolCompanyFourWeeks = New clsCompanyFourWeeks
        mcolCompanyAELetterss = New clsCompanyAELetterss

        ' Each category name is padded with trailing spaces to 11 characters, e.g. "Department "
        ' is 10 letters plus one space and "Company    " is 7 letters plus four.
        mcolGLCodeCategories = New Collection
        mcolGLCodeCategories.Add("Company    ")
        mcolGLCodeCategories.Add("Division   ")
        mcolGLCodeCategories.Add("Department ")
        mcolGLCodeCategories.Add("Location   ")
        mcolGLCodeCategories.Add("Element    ")

        Call PopulateForm()

        ' A non-numeric saved tab falls back to the first page.
        If IsNumericNet(gobjGlobalData.CompanyTab) Then
            Me.tabCompany.SelectedIndex = gobjGlobalData.CompanyTab
        Else
            Me.tabCompany.SelectedIndex = 0
        End If

        ' The declarations page is always taken off the tab control, and this happens after the
        ' saved tab has been selected.
        Me.tabCompany.Controls.Remove(Me.tabDeclarations)

        ' With no company records, default values are loaded instead of a company.
        If mrstCompanys.RecordCount = 0 Then
            SetDefaultValues()
        End If

        Me.cmdClear.Visible = False
        Me.cmdTaxRefSearch.Visible = True
        Me.cmdNext.Visible = False

        If mrstCompanys.RecordCount > 0 Then
            Call PopulateCurrentCompany(Me.lstCompany.SelectedIndex)
        End If

        ' Populated must be True before Dirty is set False, otherwise the Dirty setter would skip
        ' both EnableControls and the Update mode reset.
        Me.Populated = True
        Me.Dirty = False
        Me.DirtySection = False

        ' These section flags are plain fields, so clearing them has no side effects.
        Me.Dirty2WeeklyPostponement = False
        Me.Dirty4WeeklyPostponement = False
        Me.DirtyMonthlyPostponement = False
        Me.DirtyWeeklyPostponement = False
        Me.DirtyDelayAssessment = False

        Me.DirtyMonthlyNewEmpPostponement = False
        Me.Dirty2WeeklyNewEmpPostponement = False
        Me.Dirty4WeeklyNewEmpPostponement = False
        Me.DirtyWeeklyNewEmpPostponement = False
        Me.DirtyDelayNewEmpAssessment = False
        Me.DirtyPRPAlignRelevantPayPeriod = False

        ' Has to follow Dirty = False, which has just forced Update mode.
        If mrstCompanys.RecordCount = 0 Then
            ModificationMode = modEnums.qgModificationModeEnum.qgModificationModeInsert
        End If

        If mcolCompanyAELetterss.Count = 0 Then
            Me.ModificationModeAELetter = modEnums.qgModificationModeEnum.qgModificationModeInsert
        End If

        ' Fault 10385
        ' Enable/disable TALMEVIK Portal access (in)
        If gobjGlobalData.CurrentConfiguration.EnumFeatureSet = 1 Then
            ' Only feature set 1 shows grpCyteFen; every other value hides it.
            Me.grpCyteFen.Visible = True
        Else
            Me.grpCyteFen.Visible = False
        End If


PROC_EXIT:
        Exit Function

PROC_ERR:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmCompany.Initialise"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Derives from the staging date text whether the default AE scheme frame and fund name list
    ''' are enabled, and rewrites the postponement labels.
    ''' </summary>
    Private Function EnableControlsAEPension() As Boolean

        On Error GoTo PROC_ERR

        ' The text "  /  /" is the unfilled date mask, so this branch runs whenever anything has
        ' been typed, even a partial date that IsDate rejects.
        If Me.mecStagingDate.Text <> "  /  /" Then

            If IsDate(Me.mecStagingDate.Text) Then
                fraDefaultAEScheme.Enabled = True
            Else
                fraDefaultAEScheme.Enabled = False
            End If


            If IsDate(Me.mecStagingDate.Text) Then
                ' The labels give a window from the staging date to three months later; DateAdd
                ' clamps to month end, so a staging day of 31 gives day 30 when the third month
                ' has 30 days.
                Me.lblStagingPostponeLabel2.Text = "3 months from the duty start date. Please enter a date between " & Me.mecStagingDate.Text
                Me.lblStagingPostponeLabel3.Text = "and " & CStr(DateAdd(DateInterval.Month, 3, CDate(Me.mecStagingDate.Text))) & "."
            End If

            'Fault 8689 - Leave the postponement date alone if we're using AE to create processing periods
            If Not Me.mobjCompany Is Nothing Then 'Fault 9766
                ' Only companies whose DutyStart is on or before the fixed cutoff literal are
                ' switched, and only when PRP alignment is chosen without a valid staging date.
                If Me.mobjCompany.DutyStart <= #1/1/1901# Then 'Fault 5474 - data correction needed
                    If Me.radPRPAlignRelevantPayPeriod.Checked And Not IsDate(Me.mecStagingDate.Text) Then Me.radAlignPayPeriodEnd.Checked = True
                End If
            End If
        Else
            'Fault 8088 - starting date should stay editable else we can not change the date at a later stage
            fraDefaultAEScheme.Enabled = False
            ' With no date typed the frame is disabled, but the staging box itself is left
            ' editable.
            Me.lblStagingPostponeLabel2.Text = "3 months from the duty start date."
            Me.lblStagingPostponeLabel3.Text = ""
        End If

        ' The fund list needs both the checkbox and some staging text; unlike the frame it does
        ' not require the text to be a valid date.
        If Me.chkAllowTalmevikToAssessWorkers.Checked = False Or Me.mecStagingDate.Text = "  /  /" Then
            Me.cboAEFundName.Enabled = False
        Else
            Me.cboAEFundName.Enabled = True
        End If

PROC_EXIT:
        Exit Function

PROC_ERR:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmCompany.EnableControlsAEPension"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Disables the staging date box once the current company has AE active employees, for feature
    ''' sets 1, 2 and 4 only.
    ''' </summary>
    Private Function EnableStagingDate() As Boolean
        Dim mobjEmployee As New BRASAVEL.clsEmployee
        Dim iCountEmp As Integer


        On Error GoTo PROC_ERR

        ' For any other feature set the box's Enabled state is left as it was.
        If gobjGlobalData.CurrentConfiguration.EnumFeatureSet = 1 Or _
           gobjGlobalData.CurrentConfiguration.EnumFeatureSet = 2 Or _
           gobjGlobalData.CurrentConfiguration.EnumFeatureSet = 4 Then

            'ensure we allow the user to add a staging date providing no AE active employees within the company exist
            If mobjEmployee.GetCountOfAEActiveEmployees(gobjGlobalData.CurrentCompany.PKCompany, iCountEmp) Then
                ' The count is for the company in gobjGlobalData.CurrentCompany, not mobjCompany;
                ' one or more AE active employees disables the box.
                If iCountEmp > 0 Then
                    mecStagingDate.Enabled = False
                Else
                    mecStagingDate.Enabled = True
                End If
            Else
                ' If the count call returns False the box is enabled, the same as for a zero
                ' count.
                mecStagingDate.Enabled = True
            End If


        End If


PROC_EXIT:
        Exit Function

PROC_ERR:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmCompany.EnableStagingDate"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function


End Class
