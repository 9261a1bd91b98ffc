' Keeps the form's state flags behind properties and turns each section's dirty flag into control
' and tab state. After the form is populated, setting a section's dirty flag True puts that
' section's controls into modification state, sets DisableTabs, records the selected tab in
' mlngCurrentTab and calls EnableTabs. Setting it False returns the controls to default, usually
' resets that section's modification mode to update, and clears DisableTabs. Initialise builds the
' caption, loads collections and populates the form with Populated False. It then sets Populated
' True before clearing the dirty flags, so that their setters run this UI logic.
Imports VELRERIX

Partial Friend Class frmPayAdditionDeductions
  Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' WithEvents lets handlers elsewhere in this partial class attach to these controls through
  ''' Handles clauses.
  ''' </summary>
  Public WithEvents _tabPayAdditionDeduction_TabPage4 As System.Windows.Forms.TabPage
  Public WithEvents fraStudentLoan As System.Windows.Forms.GroupBox
  Public WithEvents txtSLPreCalculated As System.Windows.Forms.TextBox
  Public WithEvents chkSLCalc As System.Windows.Forms.CheckBox
  Public WithEvents cmdUndoStudentLoan As System.Windows.Forms.Button
  Public WithEvents cmdSaveStudentLoan As System.Windows.Forms.Button
  Public WithEvents _lblFormLabel_26 As System.Windows.Forms.Label
  Public WithEvents _lblFormLabel_25 As System.Windows.Forms.Label
  Public WithEvents txtAEEmployeeValue As System.Windows.Forms.TextBox
  Public WithEvents chkAEEmployerPercentage As System.Windows.Forms.CheckBox
  Public WithEvents txtAEEmployerValue As System.Windows.Forms.TextBox
  Public WithEvents Label19 As System.Windows.Forms.Label
  Public WithEvents Label20 As System.Windows.Forms.Label
  Public WithEvents chkSalaryExchange As System.Windows.Forms.CheckBox
  Public WithEvents fraShPPDetails As System.Windows.Forms.GroupBox
  Public WithEvents txtAverageWeeklySharedPL As System.Windows.Forms.TextBox
  Public WithEvents Label23 As System.Windows.Forms.Label
  Public WithEvents txtShPPTotal As System.Windows.Forms.TextBox
  Public WithEvents lblShPP As System.Windows.Forms.Label
  Public WithEvents cmdPartnersInfo As System.Windows.Forms.Button
  Public WithEvents chkERNISavingIncluded As System.Windows.Forms.CheckBox

  Public Property PartnerDetailss() As VELRERIX.clsPartnerDetailss
    Get
      PartnerDetailss = mcolPartnerDetailss
    End Get

    Set(ByVal Value As VELRERIX.clsPartnerDetailss)
      mcolPartnerDetailss = Value
    End Set
  End Property

  Public Property BACSDeduction() As Boolean
    Get
      BACSDeduction = mblnBACSDeduction
    End Get

    Set(ByVal Value As Boolean)
      mblnBACSDeduction = Value
    End Set
  End Property

  Public Property DisableTabs() As Boolean

    Get
      DisableTabs = mblnDisableTabs
    End Get

    Set(ByVal Value As Boolean)
      mblnDisableTabs = Value
    End Set
  End Property

  Public Property StartPKEmployee() As Integer

    Get
      StartPKEmployee = mlngStartPKEmployee
    End Get

    Set(ByVal Value As Integer)
      mlngStartPKEmployee = Value
    End Set
  End Property

  Public Property Populated() As Boolean

    Get
      Populated = mblnPopulated
    End Get

    Set(ByVal Value As Boolean)
      mblnPopulated = Value
    End Set
  End Property

  ''' <summary>
  ''' Form-level mode; the Dirty setter moves it to update. Each section below keeps its own mode,
  ''' which its dirty setter changes.
  ''' </summary>
  Public Property ModificationMode() As qgModificationModeEnum

    Get
      ModificationMode = mlngModificationMode
    End Get

    Set(ByVal Value As qgModificationModeEnum)
      mlngModificationMode = Value
    End Set
  End Property

  Public Property ModificationModeAbsence() As qgModificationModeEnum

    Get
      ModificationModeAbsence = mlngModificationModeAbsence
    End Get

    Set(ByVal Value As qgModificationModeEnum)
      mlngModificationModeAbsence = Value
    End Set
  End Property

  Public Property ModificationModeAddition() As qgModificationModeEnum

    Get
      ModificationModeAddition = mlngModificationModeAddition
    End Get

    Set(ByVal Value As qgModificationModeEnum)
      mlngModificationModeAddition = Value
    End Set
  End Property

  Public Property ModificationModeDeduction() As qgModificationModeEnum

    Get
      ModificationModeDeduction = mlngModificationModeDeduction
    End Get

    Set(ByVal Value As qgModificationModeEnum)
      mlngModificationModeDeduction = Value
    End Set
  End Property

  Public Property ModificationModePay() As qgModificationModeEnum

    Get
      ModificationModePay = mlngModificationModePay
    End Get

    Set(ByVal Value As qgModificationModeEnum)
      mlngModificationModePay = Value
    End Set
  End Property

  Public Property ModificationModePension() As qgModificationModeEnum

    Get
      ModificationModePension = mlngModificationModePension
    End Get

    Set(ByVal Value As qgModificationModeEnum)
      mlngModificationModePension = Value
    End Set
  End Property

  Public Property ModificationModeAEPension() As qgModificationModeEnum

    Get
      ModificationModeAEPension = mlngModificationModeAEPension
    End Get

    Set(ByVal Value As qgModificationModeEnum)
      mlngModificationModeAEPension = Value
    End Set
  End Property

  ''' <summary>
  ''' Whole-form flag. Before the form is populated, the setter discards the value, so mblnDirty
  ''' keeps its previous value.
  ''' </summary>
  Public Property Dirty() As Boolean

    Get
      Dirty = mblnDirty
    End Get

    Set(ByVal Value As Boolean)
      Dim lngFormState As qgFormStateEnum

      ' Any error jumps to ErrorHandler, which re-raises it to the caller instead of handling it
      ' here.
      On Error GoTo ErrorHandler

      If Populated Then
        ' Once populated, the form always moves to modification state and update mode, even when
        ' Value is False.
        lngFormState = qgFormStateEnum.qgFormStateModification
        ModificationMode = qgModificationModeEnum.qgModificationModeUpdate

        mblnDirty = Value

        ' EnableControls is called only on the populated path, after the flag is stored.
        EnableControls(lngFormState)
      End If
      Exit Property

ErrorHandler:
      With Err
        ' Errors whose source is the project name are relabelled with this property's name so the
        ' caller can see where they came from; other sources pass through unchanged.
        If UCase(.Source) = "NORSAVEL" Then .Source = "frmPayAdditionDeduction.Dirty (Property Let)"
        .Raise(Err.Number, .Source, Err.Description)
      End With
    End Set
  End Property

  ''' <summary>
  ''' Unlike Dirty, this stores the value even before population; only the mode, control and tab
  ''' changes wait for Populated.
  ''' </summary>
  Public Property DirtyAbsence() As Boolean
    Get
      DirtyAbsence = mblnDirtyAbsence
    End Get

    Set(ByVal Value As Boolean)

      mblnDirtyAbsence = Value

      If Populated Then

        ' With no absences listed, QPay mode always chooses insert, while other modes choose
        ' insert only when Value is True. When Value is False, the Else branch below ends with
        ' update whatever was chosen here.
        If (lvwAbsences.Items.Count = 0) And gobjGlobalData.CurrentUser.QPayMode Then
          ModificationModeAbsence = qgModificationModeEnum.qgModificationModeInsert
        ElseIf (lvwAbsences.Items.Count = 0) And (gobjGlobalData.CurrentUser.QPayMode = False) And (Value = True) Then
          ModificationModeAbsence = qgModificationModeEnum.qgModificationModeInsert
        End If

        ' True means an absence edit has started: its controls and buttons switch to modification
        ' state and DisableTabs is set.
        If Value Then
          EnableAbsenceControls(qgFormStateEnum.qgFormStateModification)

          EnableAbsenceButtons(qgFormStateEnum.qgFormStateModification)

          DisableTabs = True
          ' Records the tab that was active when editing began.
          mlngCurrentTab = tabPayAdditionDeduction.SelectedIndex
        Else
          EnableAbsenceControls(qgFormStateEnum.qgFormStateDefault)

          EnableAbsenceButtons(qgFormStateEnum.qgFormStateDefault)

          ModificationModeAbsence = qgModificationModeEnum.qgModificationModeUpdate


          DisableTabs = False
        End If

        ' Called in both branches after DisableTabs has been updated, so EnableTabs sees the new
        ' value.
        EnableTabs(tabPayAdditionDeduction.SelectedIndex)

      End If

    End Set
  End Property

  ''' <summary>
  ''' Same pattern as DirtyAbsence, keyed on the additions collection instead of the list view and
  ''' with no QPay condition.
  ''' </summary>
  Public Property DirtyAddition() As Boolean
    Get
      DirtyAddition = mblnDirtyAddition
    End Get

    Set(ByVal Value As Boolean)
      mblnDirtyAddition = Value

      If Populated Then

        ' An empty additions collection selects insert. With Value False, the Else branch still
        ' finishes on update, so insert survives only when Value is True.
        If (mcolPayAdditions.Count = 0) Then
          ModificationModeAddition = qgModificationModeEnum.qgModificationModeInsert
        End If

        If Value Then
          EnableAdditionControls(qgFormStateEnum.qgFormStateModification)

          DisableTabs = True

          mlngCurrentTab = tabPayAdditionDeduction.SelectedIndex
        Else
          EnableAdditionControls(qgFormStateEnum.qgFormStateDefault)

          ModificationModeAddition = qgModificationModeEnum.qgModificationModeUpdate
          DisableTabs = False
        End If

        EnableTabs(tabPayAdditionDeduction.SelectedIndex)

      End If
    End Set
  End Property

  ''' <summary>
  ''' Mirrors DirtyAddition for the deductions collection.
  ''' </summary>
  Public Property DirtyDeduction() As Boolean
    Get
      DirtyDeduction = mblnDirtyDeduction
    End Get

    Set(ByVal Value As Boolean)
      mblnDirtyDeduction = Value

      If Populated Then

        ' For example, with zero deductions and Value True, the mode becomes insert and the
        ' controls enter modification state.
        If (mcolPayDeductions.Count = 0) Then
          ModificationModeDeduction = qgModificationModeEnum.qgModificationModeInsert
        End If

        If Value Then
          EnableDeductionControls(qgFormStateEnum.qgFormStateModification)

          DisableTabs = True

          mlngCurrentTab = tabPayAdditionDeduction.SelectedIndex
        Else
          EnableDeductionControls(qgFormStateEnum.qgFormStateDefault)

          ModificationModeDeduction = qgModificationModeEnum.qgModificationModeUpdate
          DisableTabs = False
        End If

        EnableTabs(tabPayAdditionDeduction.SelectedIndex)

      End If
    End Set
  End Property

  ''' <summary>
  ''' Plain flag with no control or tab side effects, unlike the other dirty properties.
  ''' </summary>
  Public Property DirtyRate() As Boolean

    Get
      DirtyRate = mblnDirtyRate
    End Get

    Set(ByVal Value As Boolean)
      mblnDirtyRate = Value
    End Set
  End Property

  ''' <summary>
  ''' Toggles controls and tabs like the others but never changes a modification mode.
  ''' </summary>
  Public Property DirtyStudentLoan() As Boolean
    Get
      DirtyStudentLoan = mblnDirtyStudentLoan
    End Get
    Set(ByVal Value As Boolean)

      mblnDirtyStudentLoan = Value

      If Populated Then
        If Value Then
          EnableStudentLoanControls(qgFormStateEnum.qgFormStateModification)
          DisableTabs = True
          mlngCurrentTab = tabPayAdditionDeduction.SelectedIndex
        Else
          EnableStudentLoanControls(qgFormStateEnum.qgFormStateDefault)
          DisableTabs = False
        End If

        EnableTabs(tabPayAdditionDeduction.SelectedIndex)
      End If
    End Set
  End Property

  ''' <summary>
  ''' No insert case here: setting True leaves ModificationModePay unchanged, and clearing resets it
  ''' to update.
  ''' </summary>
  Public Property DirtyPay() As Boolean

    Get
      DirtyPay = mblnDirtyPay
    End Get

    Set(ByVal Value As Boolean)
      mblnDirtyPay = Value

      If Populated Then

        If Value Then
          EnablePayControls(qgFormStateEnum.qgFormStateModification)

          DisableTabs = True

          mlngCurrentTab = tabPayAdditionDeduction.SelectedIndex
        Else
          EnablePayControls(qgFormStateEnum.qgFormStateDefault)
          ModificationModePay = qgModificationModeEnum.qgModificationModeUpdate
          DisableTabs = False
        End If

        EnableTabs(tabPayAdditionDeduction.SelectedIndex)

      End If
    End Set
  End Property

  ''' <summary>
  ''' Same shape as DirtyPay, driving the pension controls and ModificationModePension.
  ''' </summary>
  Public Property DirtyPension() As Boolean
    Get
      DirtyPension = mblnDirtyPension
    End Get

    Set(ByVal Value As Boolean)
      mblnDirtyPension = Value

      If Populated Then
        If Value Then
          EnablePensionControls(qgFormStateEnum.qgFormStateModification)

          DisableTabs = True

          mlngCurrentTab = tabPayAdditionDeduction.SelectedIndex
        Else
          EnablePensionControls(qgFormStateEnum.qgFormStateDefault)

          ModificationModePension = qgModificationModeEnum.qgModificationModeUpdate
          DisableTabs = False
        End If

        EnableTabs(tabPayAdditionDeduction.SelectedIndex)
      End If
    End Set
  End Property

  ''' <summary>
  ''' Same shape as DirtyPension, for the AE pension controls and ModificationModeAEPension.
  ''' </summary>
  Public Property DirtyAEPension() As Boolean
    Get
      DirtyAEPension = mblnDirtyAEPension
    End Get

    Set(ByVal Value As Boolean)
      mblnDirtyAEPension = Value

      If Populated Then
        If Value Then
          EnableAEPensionControls(qgFormStateEnum.qgFormStateModification)

          DisableTabs = True

          mlngCurrentTab = tabPayAdditionDeduction.SelectedIndex
        Else
          EnableAEPensionControls(qgFormStateEnum.qgFormStateDefault)

          ModificationModeAEPension = qgModificationModeEnum.qgModificationModeUpdate
          DisableTabs = False
        End If

        EnableTabs(tabPayAdditionDeduction.SelectedIndex)
      End If
    End Set
  End Property

  Private Function Initialise() As Boolean

    On Error GoTo ErrorHandler

    ' While this is False, any dirty setter called during population skips its control and tab
    ' changes.
    Populated = False 'All the set-up (populate) tasks aren't complete yet!!!

    mblnFirstTimeIn = True

    Dim strCaption As String
    DisplayFormIcon(Me)

    ' The caption is built as "Surname, Forenames" or "Surname, initials" depending on the company
    ' setting, or just the surname when forenames are empty.
    With gobjGlobalData.CurrentEmployee
      If .Forenames <> "" Then
        If gobjGlobalData.CurrentCompany.DisplayForenames Then
          strCaption = .Surname & ", " & .Forenames
        Else
          strCaption = .Surname & ", " & GetInitialsFromName(.Forenames)
        End If
      Else
        strCaption = .Surname
      End If
    End With

    Me.Text = "Pay Period Additions Deductions for " & strCaption

    Call AssignCollections()

    ' Basic pay is read from mObjPay before population, once AssignCollections has run.
    mdblBasicPay = mObjPay.BasicPay

    mobjEmployee = gobjGlobalData.CurrentEmployee

    ' For an employee with PKEmployee 0, defaults are applied both before and after PopulateForm.
    If mobjEmployee.PKEmployee = 0 Then
      SetDefaultValues()
    End If

    ' Keys of the "none" customer and billing rate records are looked up once and cached in
    ' fields.
    mlngPKCustomerNone = GetNoneCustomerRecord()
    mlngPKBillingRateNone = GetNoneBillingRateRecord()

    Call PopulateForm()

    ' The first tab is reselected around population and refresh so that later tab logic starts
    ' from index 0.
    tabPayAdditionDeduction.SelectedIndex = 0

    If mobjEmployee.PKEmployee = 0 Then
      SetDefaultValues()
    End If

    Call RefreshPension()

    ' Must be set before the dirty flags below, otherwise their setters would skip the UI reset.
    Populated = True

    tabPayAdditionDeduction.SelectedIndex = 0

    ' Each False assignment runs that setter's default branch: default control state, update mode
    ' where that setter resets one, and DisableTabs False.
    DirtyAbsence = False
    DirtyAddition = False
    DirtyDeduction = False
    DirtyPay = False
    DirtyPension = False
    ' DirtyRate has no side effects; it is cleared only for consistency of state.
    DirtyRate = False
    DirtyStudentLoan = False

    fraASPPDetails.Visible = False

    tabPayAdditionDeduction.SelectedIndex = 0

    ' With DisableTabs now False from the setters above, tabs are enabled for the first tab.
    EnableTabs(tabPayAdditionDeduction.SelectedIndex)

    ' The final form-wide enablement runs after all section resets, so it has the last word on
    ' control state.
    EnableControls(qgFormStateEnum.qgFormStateDefault)

    ' Qualifying days defaults are set only outside QPay mode.
    If gobjGlobalData.CurrentUser.QPayMode = False Then
      Call SetDefaultQualifyingDays()
    End If

    Exit Function

ErrorHandler:
    With Err
      ' Same relabel-and-rethrow as in Dirty, naming this function as the source.
      If UCase(.Source) = "NORSAVEL" Then .Source = "frmPayAdditionDeduction.Initialise"
      .Raise(Err.Number, .Source, Err.Description)
    End With
  End Function

End Class
