Option Strict Off
Option Explicit On

Imports VELRERIX
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System.ComponentModel
Imports System.Timers
Imports NORSAVEL.modEnums
Imports NORSAVEL.modDeclarations
Imports NORSAVEL.modGeneric
Imports NORSAVEL.modMain

Partial Friend Class frmBatchRecordMaintenance
    Inherits System.Windows.Forms.Form




  Public Property MaxSequence() As Integer
    Get
      MaxSequence = mlngMaxSequence
    End Get
    Set(ByVal Value As Integer)
      mlngMaxSequence = Value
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
  Public Property Populated() As Boolean
    Get
      Populated = mblnPopulated
    End Get
    Set(ByVal Value As Boolean)
      mblnPopulated = Value
    End Set
  End Property
  Public Property Painted() As Boolean
    Get
      Painted = mblnPainted
    End Get
    Set(ByVal Value As Boolean)
      mblnPainted = Value
    End Set
  End Property
  ''' <summary>
  ''' Every TextChanged handler sets this, so text assigned from code also marks the form dirty.
  ''' </summary>
  Public Property Dirty() As Boolean
    Get
      Dirty = mblnDirty
    End Get
    Set(ByVal Value As Boolean)
      'DESCRIPTION:   Sets the form state according to whether data has been changed
      Dim lngFormState As qgFormStateEnum

      On Error GoTo PROC_ERR

      ' While Populated is False, as during Initialise's PopulateForm, this setter does nothing.
      ' Text changes raised while filling the controls therefore neither mark the form dirty nor
      ' change the enabled state.
      If Populated Then
        ' A change from clean to dirty with no lines in the batch list forces Insert mode. The
        ' first edit on an empty batch can only be a new line.
        If Not mblnDirty Then
          If Value Then
            If lvwBatch.Items.Count = 0 Then
              ModificationMode = modEnums.qgModificationModeEnum.qgModificationModeInsert
            End If
          End If
        End If

        If Value Then
          lngFormState = qgFormStateEnum.qgFormStateModification
        Else
          lngFormState = qgFormStateEnum.qgFormStateDefault
          ' Clearing Dirty always drops back to Update mode. Delete, Undo and a successful Save
          ' all leave the form editing the current line until Add New sets Insert again.
          ModificationMode = modEnums.qgModificationModeEnum.qgModificationModeUpdate
        End If

        ' The flag is stored before EnableControls runs, so anything EnableControls reads through
        ' Dirty sees the new value.
        mblnDirty = Value
        Call EnableControls(lngFormState)
      End If

PROC_EXIT:
      Exit Property

PROC_ERR:
      If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmBatchRecordMaintenance.Dirty (Property Let)"
      Err.Raise(Err.Number, Err.Source, Err.Description)
      Resume PROC_EXIT
    End Set
  End Property
  Private Property AutoFillSequence() As Boolean
    Get
      AutoFillSequence = mblnAutoFillSequence
    End Get
    Set(ByVal Value As Boolean)
      mblnAutoFillSequence = Value
    End Set
  End Property
  Private Property AutoFillStaffNumber() As Boolean
    Get
      AutoFillStaffNumber = mblnAutoFillStaffNumber
    End Get
    Set(ByVal Value As Boolean)
      mblnAutoFillStaffNumber = Value
    End Set
  End Property
  Private Property AutoFillAddDed() As Boolean
    Get
      AutoFillAddDed = mblnAutoFillAddDed
    End Get
    Set(ByVal Value As Boolean)
      mblnAutoFillAddDed = Value
    End Set
  End Property
  Private Property PKCompany() As Integer
    Get
      PKCompany = mlngPKCompany
    End Get
    Set(ByVal Value As Integer)
      mlngPKCompany = Value
    End Set
  End Property


  Private Sub cboAdditionDeductionShortDesc_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboAdditionDeductionShortDesc.TextChanged
    'DESCRIPTION:   Mark form as dirty
    Dirty = True
  End Sub

  ''' <summary>
  ''' Shows the description for the chosen addition or deduction and colours the entry fields by its
  ''' input type.
  ''' </summary>
  Private Sub cboAdditionDeductionShortDesc_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboAdditionDeductionShortDesc.SelectedIndexChanged

    'DESCRIPTION:   On selecting an Add Ded Short Desc, get the Description for the Add Ded
    '               <If Item Selected is not the first>
    '               <If it is, blank the Description>
    'ASSUMPTIONS:   Each item in the Short Desc list has a corresponding
    '               Identifier with regards to it's ItemData property
    'CHANGES:       15/02/01 SR4168 - no need to refresh gridbase
    '               05/10/01 SR5864 - Hidden fields Added for all other Options
    '                                     so as to give all parameters for Gross to Net Template
    Dim eBatchInputType As modEnums.qgBatchInputType
    Dim objADHFA As DataItem

    Dim lngReqTag As Integer
    Dim strOutDescription As String

    On Error GoTo PROC_ERR

    strOutDescription = ""

    EnableControlsShortDesc(eBatchInputType)

    ' Nothing is selected, for example after the text is cleared. The form is not marked dirty on
    ' this path.
    If cboAdditionDeductionShortDesc.SelectedIndex = -1 Then Exit Sub

    objADHFA = cboAdditionDeductionShortDesc.Items(cboAdditionDeductionShortDesc.SelectedIndex)

    lngReqTag = CInt(objADHFA.ID)
    ' The description and colour change only when the lookup succeeds. Otherwise the old
    ' description stays but the form is still marked dirty.
    If ReturnDescriptionforAddDed(lngReqTag, strOutDescription, eBatchInputType) Then
      txtAdditionDeductionDescription.Text = strOutDescription
      Call ColourTextbyInputType(eBatchInputType)
      EnableControlsShortDesc(eBatchInputType)
    End If
    Dirty = True


PROC_EXIT:
    Exit Sub

PROC_ERR:
    If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmBatchRecordMaintenance.cboAdditionDeductionShortDesc_Click"
    Call DisplayErrorMessage(Err)
    Resume PROC_EXIT
  End Sub

  Private Sub cboAdditionDeductionShortDesc_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles cboAdditionDeductionShortDesc.Validating
    ' Cancel is copied from the event and written back at PROC_EXIT, so the error path also
    ' reports it. A cancelled Validating keeps focus in the control.
    Dim Cancel As Boolean = eventArgs.Cancel
    'DESCRIPTION:   Standard validate events. For further description see gxhelp1.hlp

    On Error GoTo PROC_ERR

    If Not ValidateControl("cboAdditionDeductionShortDesc") Then
      Cancel = True
    End If


PROC_EXIT:
    eventArgs.Cancel = Cancel
    Exit Sub

PROC_ERR:
    If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmBatchRecordMaintenance.cboAdditionDeductionShortDesc_Validate"
    Call DisplayErrorMessage(Err)
    Resume PROC_EXIT
  End Sub

  Private Sub cboStaffNumber_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboStaffNumber.TextChanged
    'DESCRIPTION:   Mark form as dirty
    Dirty = True
  End Sub

  Private Sub cboStaffNumber_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboStaffNumber.SelectedIndexChanged
    'DESCRIPTION:   On change of Selection get same index

    On Error GoTo PROC_ERR

    ' Works because both combos are filled in the same order. Index -1 clears the name as well.
    cboEmployee.SelectedIndex = cboStaffNumber.SelectedIndex

    Dirty = True

PROC_EXIT:
    Exit Sub

PROC_ERR:
    If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmBatchRecordMaintenance.cboStaffNumber_click"
    Call DisplayErrorMessage(Err)
    Resume PROC_EXIT
  End Sub

  Private Sub cboStaffNumber_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles cboStaffNumber.Validating
    Dim Cancel As Boolean = eventArgs.Cancel
    'DESCRIPTION:   Standard validate events. For further description see gxhelp1.hlp

    On Error GoTo PROC_ERR

    ' After a valid staff number the name combo is re-synchronised to the same index.
    If ValidateControl("cboStaffNumber") Then
      'As we now have a valid combobox all we need to do is set the
      'Cboemployee.selectedindex = cboStaffNumber.selectedindex
      cboEmployee.SelectedIndex = cboStaffNumber.SelectedIndex
    Else
      Cancel = True
    End If


PROC_EXIT:
    eventArgs.Cancel = Cancel
    Exit Sub

PROC_ERR:
    If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmBatchRecordMaintenance.cboStaffNumber_Validate"
    Call DisplayErrorMessage(Err)
    Resume PROC_EXIT
  End Sub

  Private Sub chkAutoFillAdditionDeduction_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkAutoFillAdditionDeduction.CheckStateChanged
    'DESCRIPTION:   Sets the flag to determine if Add Ded desc should be blank after a save/addnew
    ' CHANGES:      310101 SR4893 - Leave as is on save -> lcombo & ldesc = "" &  txtInputValue.Enabled = False
    On Error GoTo PROC_ERR

    ' A ticked box sets the flag False and an unticked box sets it True.
    If chkAutoFillAdditionDeduction.CheckState = System.Windows.Forms.CheckState.Checked Then
      mblnAutoFillAddDed = False
    Else
      mblnAutoFillAddDed = True
    End If

PROC_EXIT:
    Exit Sub

PROC_ERR:
    If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmBatchRecordMaintenance.chkAutoFillAdditionDeduction_Click"
    Call DisplayErrorMessage(Err)
    Resume PROC_EXIT
  End Sub


  Private Sub chkAutoFillSeq_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkAutoFillSeq.CheckStateChanged
    'DESCRIPTION:   Sets the flag to determine if sequence number shoudl be blank after
    '               a save/addnew
    On Error GoTo PROC_ERR

    If chkAutoFillSeq.CheckState = System.Windows.Forms.CheckState.Checked Then
      ' Ticking the sequence auto-fill restarts the sequence box at "1".
      txtSequenceNumber.Text = "1"
      mblnAutoFillSequence = False
    Else
      mblnAutoFillSequence = True
    End If

PROC_EXIT:
    Exit Sub

PROC_ERR:
    If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmBatchRecordMaintenance.chkAutoFillSeq_Click"
    Call DisplayErrorMessage(Err)
    Resume PROC_EXIT
  End Sub


  Private Sub chkAutoFillStaffNumber_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkAutoFillStaffNumber.CheckStateChanged
    'DESCRIPTION:   Sets the flag to determine if staff number should be blank
    '               after a save/addnew
    On Error GoTo PROC_ERR

    If chkAutoFillStaffNumber.CheckState = System.Windows.Forms.CheckState.Checked Then
      mblnAutoFillStaffNumber = False
    Else
      mblnAutoFillStaffNumber = True
    End If

PROC_EXIT:
    Exit Sub

PROC_ERR:
    If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmBatchRecordMaintenance.chkAutoFillStaffNumber_Click"
    Call DisplayErrorMessage(Err)
    Resume PROC_EXIT
  End Sub

  Private Sub chkFileImport_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkFileImport.CheckStateChanged
    'DESCRIPTION:   Mark form as dirty
    Dirty = True
  End Sub

  ''' <summary>
  ''' Opens the additions and deductions form only if the user can view at least one company.
  ''' StartPKCompany is -1 when there is no current company.
  ''' </summary>
  Private Sub cmdAdditionDeduction_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAdditionDeduction.Click
    'DESCRIPTION:   shows de/allow form
    'CHANGES:       021201 SR5091 - combo wasn't populated on return from Add Ded form

    Dim colCompanys As VELRERIX.clsCompanys
    Dim Cancel As Boolean

    On Error GoTo PROC_ERR

    colCompanys = New VELRERIX.clsCompanys

    'Check that the current User has sufficient Access Rights to view any Company
    Cancel = ReturnCompaniesUserCanView(colCompanys)

    If colCompanys.Count > 0 Then
      With New frmAdditionsDeductions
        If Not gobjGlobalData.CurrentCompany Is Nothing Then
          .StartPKCompany = gobjGlobalData.CurrentCompany.PKCompany
        Else
          .StartPKCompany = -1
        End If
        .ShowDialog()
      End With
    Else
      Call DisplayInformationMessage("No Companies have been defined" & vbCrLf & vbCrLf & "Additions and Deductions can only be entered once a Company has been defined")
    End If

    colCompanys = Nothing

    'user comes back from Add Ded maint
    cboAdditionDeductionShortDesc.Items.Clear()
    ' On return the add/ded list is reloaded for the current company, since the dialog may have
    ' changed it. The description is reset as ModificationAddNew does.
    txtAdditionDeductionDescription.Text = ""
    txtAdditionDeductionDescription.BackColor = System.Drawing.ColorTranslator.FromOle(12648447)

    mcolAdditionDeductions = New VELRERIX.clsAdditionDeductions
    Cancel = gobjVELRERIX.TorteTecSelectAddDedsForCompany(gobjGlobalData.CurrentCompany.PKCompany, mcolAdditionDeductions)
    'SR Ticket 35361 07.03.08
    'As we are using the display in the combo box to set the ItemData)
    '                we need to set character case accordingly.


    PopulateBatchAddDedCombo(cboAdditionDeductionShortDesc, mlngHoursItemData, mlngHolidayHoursItemData, mlngHolidayHoursPayItemData, mlngHolidayPayItemData, mlngSPPItemData, mlngSAPItemData, mlngSMPItemData, mlngTaxCodeItemData, mlngSSPItemData, mlngSalaryItemData, mlngHourlyRateItemData, mlngBankSortItemData, mlngBankAccItemData, mlngW1M1ItemData, mlngHolidayDays, mlngSTDHours, mlngBasicThisPeriod, mlngHolAcc, mcolAdditionDeductions)

    ' The batch list is rebuilt as well, so it shows the reloaded additions and deductions.
    Call PopulateListView(gobjGlobalData.BatchCode)


PROC_EXIT:
    Exit Sub

PROC_ERR:
    If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmBatchRecordMaintenance.cmdAdditionDeduction_Click"
    Call DisplayErrorMessage(Err)
    Resume PROC_EXIT
  End Sub


  Private Sub cmdAddNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAddNew.Click
    On Error GoTo PROC_ERR

    Call ModificationActions(modEnums.qgModificationActionEnum.qgModificationActionAddNew)


PROC_EXIT:
    Exit Sub

PROC_ERR:
    If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmBatchRecordMaintenance.cmdAddNew_Click"
    Call DisplayErrorMessage(Err)
    Resume PROC_EXIT
  End Sub

  Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
    On Error GoTo PROC_ERR

    Call ModificationActions(modEnums.qgModificationActionEnum.qgModificationActionClose)

PROC_EXIT:
    Exit Sub

PROC_ERR:
    If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmBatchRecordMaintenance.cmdClose_Click"
    Call DisplayErrorMessage(Err)
    Resume PROC_EXIT
  End Sub

  Private Sub cmdDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDelete.Click
    On Error GoTo PROC_ERR

    Call ModificationActions(modEnums.qgModificationActionEnum.qgModificationActionDelete)


PROC_EXIT:
    Exit Sub

PROC_ERR:
    If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmBatchRecordMaintenance.cmdDelete_Click"
    Call DisplayErrorMessage(Err)
    Resume PROC_EXIT
  End Sub

  Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click
    'DESCRIPTION:   Standard save button click event. Handles the validation and
    '               flow from to flow to for a save event.
    On Error GoTo PROC_ERR

    ' Checks run in this order and stop at the first failure, putting focus on the control at
    ' fault.
    If Not ValidateBatchCode() Then
      txtBatchCode.Focus()
      Exit Sub
    End If

    If Not ValidateSequenceNumber() Then
      txtSequenceNumber.Focus()
      Exit Sub
    End If

    If Not Me.ValidateStaffNumber(True) Then
      cboStaffNumber.Focus()
      Exit Sub
    End If

    If Not ValidateAdditionDeduction() Then
      cboAdditionDeductionShortDesc.Focus()
      Exit Sub
    End If

    ModificationActions(modEnums.qgModificationActionEnum.qgModificationActionSave)


PROC_EXIT:
    Exit Sub

PROC_ERR:
    If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmBatchRecordMaintenance.cmdSave_Click"
    Call DisplayErrorMessage(Err)
    Resume PROC_EXIT
  End Sub

  ''' <summary>
  ''' Runs when focus enters the button, by Tab or by click, not on Click. Focus is then sent back
  ''' to the staff number to start the next line.
  ''' </summary>
  Private Sub cmdSaveAddNew_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSaveAddNew.Enter
    'DESCRIPTION:   Standard save/addnew button event. See cmdSave_click for more
    '               detail
    On Error GoTo PROC_ERR


    'Fix for System Error 93 - Called when tab moves to cmdSaveAddNew.
    'Tab order has been corrected to ensure Tab moves to cmdSave first.

    ModificationActions(modEnums.qgModificationActionEnum.qgModificationActionSaveaddnew)

    ' Returns focus to the first entry field even when the save failed.
    cboStaffNumber.Focus()

PROC_EXIT:
    Exit Sub

PROC_ERR:
    If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmBatchRecordMaintenance.cmdSaveAddNew_GotFocus"
    Call DisplayErrorMessage(Err)
    Resume PROC_EXIT
  End Sub

  Private Sub cmdUndo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUndo.Click
    'DESCRIPTION:   Standard undo button click event handled by Generic
    On Error GoTo PROC_ERR

    ModificationActions(modEnums.qgModificationActionEnum.qgModificationActionUndo)

PROC_EXIT:
    Exit Sub

PROC_ERR:
    If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmBatchRecordMaintenance.cmdUndo_Click"
    Call DisplayErrorMessage(Err)
    Resume PROC_EXIT
  End Sub

  Private Sub frmBatchRecordMaintenance_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
    If e.KeyCode = Keys.F1 Then Call ShowHelp(Me)
  End Sub


  Private Sub frmBatchRecordMaintenance_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
    'DESCRIPTION:   Initialise form
    On Error GoTo PROC_ERR

    Call Initialise()

PROC_EXIT:
    Exit Sub

PROC_ERR:
    If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmBatchRecordMaintenance.Form_Load"
    Call DisplayErrorMessage(Err)
    Resume PROC_EXIT
  End Sub


  ''' <summary>
  ''' First load: fills collections and controls, then opens a new batch or loads an existing one.
  ''' Errors are re-raised so the Load handler shows them.
  ''' </summary>
  Private Function Initialise() As Boolean
    'DESCRIPTION:   First Form Load Activities
    'ASSUMPTIONS:   gobjGlobalData.DefaultSystemSetting is intialised
    'CHANGES:       030102 SR5040 - Auto Fill Addition Deduction removed
    '                       as this can only be selected on Add Deduction
    '                       selection and is not selectable at Input stage
    On Error GoTo PROC_ERR

    Call DisplayFormIcon(Me)

    ' CurrentCompany must already be set. It is used here and again for every collection load.
    txtCompany.Text = gobjGlobalData.CurrentCompany.CompanyName

    'Display collection of Add Deds
    Call SetModularCollections()

    ' Populated is off while the controls are filled, so the change events raised during filling
    ' leave Dirty untouched.
    Populated = False

    Call PopulateForm()

    Populated = True

    'batch code if not coming from Validation therefore batch code is -1
    If gobjGlobalData.BatchCode = -1 Then
      Dim lngBatchNumber As Integer

      Call SetNextBatchNumber(lngBatchNumber)

      gobjGlobalData.BatchCode = lngBatchNumber
      txtBatchCode.Text = CStr(lngBatchNumber)
    Else
      Call PopulateListView(gobjGlobalData.BatchCode)
      lvwBatch.Refresh()
      Call PopulateCurrentBatchInput()
    End If

    Call EnableControls(qgFormStateEnum.qgFormStateDefault)
PROC_EXIT:
    Exit Function

PROC_ERR:
    If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmBatchRecordMaintenance.Initialise"
    Err.Raise(Err.Number, Err.Source, Err.Description)
    Resume PROC_EXIT
  End Function

  ''' <summary>
  ''' Loads the add/ded and employee lists for the current company. The return value is overwritten
  ''' by the second call, so only the employee selection result is returned.
  ''' </summary>
  Private Function SetModularCollections() As Boolean
    'DESCRIPTION:   Populate the Modular Collections
    '               Currently set to select all Payrolls

    On Error GoTo PROC_ERR

    SetModularCollections = True

    mcolAdditionDeductions = New VELRERIX.clsAdditionDeductions

    SetModularCollections = gobjVELRERIX.TorteTecSelectAddDedsForCompany(gobjGlobalData.CurrentCompany.PKCompany, mcolAdditionDeductions)

    mcolEmployeesForCompanys = New VELRERIX.clsEmployeesForCompanys
    SetModularCollections = gobjVELRERIX.TorteTecSelectEmployeesForCompany(gobjGlobalData.CurrentCompany.PKCompany, _
                                                                          gobjGlobalData.CurrentUser.QPayMode, _
                                                                          mcolEmployeesForCompanys, _
                                                                          0, _
                                                                          VELRERIX.clsQTACBL.TorteTecSortEmployeeField.qgSortEmployeeSurname, _
                                                                          True, _
                                                                          CType(-1, VELRERIX.clsQTACBL.TorteTecSearchField), _
                                                                          CType(-1, VELRERIX.clsQTACBL.TorteTecSearchComparison), _
                                                                          "", _
                                                                          CType(0, VELRERIX.clsQTACBL.qgDisplayLevelsEnum), _
                                                                          -1, _
                                                                          CType(0, VELRERIX.clsQTACBL.qgDisplayLevelsEnum), _
                                                                          -1, _
                                                                          CType(0, VELRERIX.clsQTACBL.qgDisplayLevelsEnum), _
                                                                          -1, _
                                                                          CType(0, VELRERIX.clsQTACBL.qgDisplayLevelsEnum), _
                                                                          0, _
                                                                          CType(0, VELRERIX.clsQTACBL.enmEmployeeTypeSelection))

PROC_EXIT:
    Exit Function

PROC_ERR:
    If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmBatchRecordMaintenance.SetModularCollections"
    Err.Raise(Err.Number, Err.Source, Err.Description)
    Resume PROC_EXIT
  End Function

  ''' <summary>
  ''' Single dispatcher for the button actions. Errors are re-raised here so the calling click
  ''' handler shows them.
  ''' </summary>
  Private Sub ModificationActions(ByVal vlngAction As modEnums.qgModificationActionEnum)
    'DESCRIPTION:   Determine the effect of the Save action taking place
    'ASSUMPTIONS:   vlngActioncorresponds to a valid Save action
    'CHANGES:       010601 SR4627 If Batch File is from Import 'Save' is disabled
    On Error GoTo PROC_ERR

    Select Case vlngAction

      Case modEnums.qgModificationActionEnum.qgModificationActionAddNew
        Call ModificationAddNew()

      Case modEnums.qgModificationActionEnum.qgModificationActionDelete
        Call ModificationDeleteData()
        ' Dirty is cleared whatever ModificationDeleteData did, which also resets the mode to
        ' Update.
        Dirty = False

      Case modEnums.qgModificationActionEnum.qgModificationActionUndo
        Call ModificationUndo()
        Dirty = False

      Case modEnums.qgModificationActionEnum.qgModificationActionClose
        Me.Close()

      Case modEnums.qgModificationActionEnum.qgModificationActionSave
        ' Dirty stays set when the save fails, so the entered values and Insert or Update mode are
        ' kept for another try.
        If ModificationSave() = True Then
          Dirty = False
        End If
      Case modEnums.qgModificationActionEnum.qgModificationActionSaveaddnew
        ' On success the form is not marked clean. ModificationAddNew resets the fields and sets
        ' Dirty again, so the form stays in modification state ready for the next line.
        If ModificationSaveAddNew() = True Then
          Call ModificationAddNew()
        End If

    End Select

PROC_EXIT:
    Exit Sub

PROC_ERR:
    If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmBatchRecordMaintenance.ModificationActions"
    Err.Raise(Err.Number, Err.Source, Err.Description)
    Resume PROC_EXIT
  End Sub

  ''' <summary>
  ''' Clears the form for a new line in Insert mode. Each auto-fill check box that is ticked keeps
  ''' its field's value from the previous line. These check boxes are read directly here, not
  ''' through the mblnAutoFill flags.
  ''' </summary>
  Public Sub ModificationAddNew()
    'DESCRIPTION:   Modification Add New
    'CHANGES:       030102 SR5040 - Clear Addition Deduction on add new
    On Error GoTo PROC_ERR

    ModificationMode = qgModificationModeEnum.qgModificationModeInsert

    If chkAutoFillSeq.CheckState = System.Windows.Forms.CheckState.Unchecked Then
      ' An unticked sequence box leaves "0" in the sequence number. A ticked box continues from
      ' the highest sequence, e.g. MaxSequence 4 gives "5".
      txtSequenceNumber.Text = CStr(0)
    Else
      txtSequenceNumber.Text = CStr(MaxSequence + 1)
    End If


    If chkAutoFillStaffNumber.CheckState = System.Windows.Forms.CheckState.Unchecked Then
      ' Both combos are cleared together so the staff number and employee name lists keep the same
      ' selected index.
      cboStaffNumber.SelectedIndex = -1
      cboEmployee.SelectedIndex = -1
    End If

    If chkAutoFillAdditionDeduction.CheckState = System.Windows.Forms.CheckState.Unchecked Then
      cboAdditionDeductionShortDesc.Text = ""
      txtAdditionDeductionDescription.Text = ""
      txtAdditionDeductionDescription.BackColor = System.Drawing.ColorTranslator.FromOle(12648447)
    End If

    ' Set Number fields to be 0 rather than blank.
    txtAmount.Text = CStr(0.0#)
    txtHours.Text = CStr(0.0#)
    ' Amount and hours are shown as "0" rather than blank. The value box is the only one left
    ' empty.
    txtValue.Text = ""
    chkProcessed.CheckState = System.Windows.Forms.CheckState.Unchecked

    If lvwBatch.Items().Count > 0 Then
      ' A non-empty list means a batch is open, so the new line joins the batch of the first
      ' listed item. Otherwise a fresh batch number is taken.
      txtBatchCode.Text = lvwBatch.Items(0).Text
    Else
      Dim lngBatchNo As Integer

      Call SetNextBatchNumber(lngBatchNo)

      txtBatchCode.Text = CStr(lngBatchNo)
    End If

    If txtTaxWM.Enabled = True Then
      txtTaxWM.Focus()
    End If

    ' Set last, after every field change, so the form ends in modification state with Insert mode
    ' already chosen above.
    Dirty = True


PROC_EXIT:
    Exit Sub

PROC_ERR:
    If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmBatchRecordMaintenance.ModificationAddNew"
    Err.Raise(Err.Number, Err.Source, Err.Description)
    Resume PROC_EXIT
  End Sub


  ''' <summary>
  ''' Saves the current line according to ModificationMode and returns False if the insert or update
  ''' fails. No validation is done here; cmdSave_Click runs the checks first. In any mode other than
  ''' Insert or Update nothing is saved and True is returned.
  ''' </summary>
  Public Function ModificationSave()
    'DESCRIPTION:   Modification Save function to save new record
    '               Complete validation process
    'RETURNS:       False if error in process
    '               set by main procedure to prevent save that
    '               follows
    'CHANGES:       010601 SR4627 If Batch File is from Import 'Save' is disabled
    '               050602 SR5552 - refer to negative numbers
    Dim blnResult As Boolean = True
    Dim objTempBatchInput As VELRERIX.clsTempBatchInput
    Dim blnInsertSuccess As Boolean

    Select Case ModificationMode
      Case modEnums.qgModificationModeEnum.qgModificationModeInsert

        'As new record instantiate information object
        objTempBatchInput = New VELRERIX.clsTempBatchInput
        blnInsertSuccess = InsertData(objTempBatchInput)

        If blnInsertSuccess Then
          ' CInt raises an error if txtTaxWM holds no whole number. With no handler here, the
          ' error passes to ModificationActions and on to the click handler.
          InsertBatchPayWM(objTempBatchInput, CInt(txtTaxWM.Text))
          ' After an insert the list is reloaded using the batch code held on the object after
          ' InsertData, not the text box.
          Call PopulateListView(objTempBatchInput.BatchCode)
          Call PopulateCurrentBatchInput()
        Else
          'Restore Data to last time saved
          blnResult = False
        End If

      Case modEnums.qgModificationModeEnum.qgModificationModeUpdate
        blnInsertSuccess = UpdateData()

        If blnInsertSuccess Then
          Call PopulateListView(CInt(txtBatchCode.Text))
          Call PopulateCurrentBatchInput()
        Else
          'Restore Data to last time saved
          blnResult = False
        End If

    End Select

    ModificationSave = blnResult
  End Function

  ''' <summary>
  ''' Unlike ModificationSave this validates on its own and always inserts, whatever
  ''' ModificationMode holds.
  ''' </summary>
  Public Function ModificationSaveAddNew()
    'DESCRIPTION:   Modification SaveAddNew function to save new record
    '               Complete validation process
    'RETURNS:       False if error in process
    '               set by main procedure to prevent save that follows
    Dim blnResult As Boolean = True
    Dim objTempBatchInput As VELRERIX.clsTempBatchInput
    Dim blnInsertSuccess As Boolean

    ' VB And does not short-circuit, so all four validations run even when an earlier one has
    ' already failed.
    If Me.ValidateStaffNumber(True) And _
       ValidateAdditionDeduction() And _
       ValidateBatchCode() And _
       ValidateSequenceNumber() Then

      'As new record instantiate information object
      objTempBatchInput = New VELRERIX.clsTempBatchInput
      blnInsertSuccess = InsertData(objTempBatchInput)

      If blnInsertSuccess Then
        InsertBatchPayWM(objTempBatchInput, CInt(txtTaxWM.Text))
        ' The new line is appended to the list rather than reloading the whole batch as a plain
        ' Save does.
        Call AddItemToListView(objTempBatchInput)
      Else
        blnResult = False
      End If
    Else
      blnResult = False
    End If

    ModificationSaveAddNew = blnResult
  End Function


  ''' <summary>
  ''' Undo reloads the current batch input into the controls, discarding unsaved edits. The caller
  ''' then clears Dirty.
  ''' </summary>
  Public Function ModificationUndo()
    'DESCRIPTION:   Modification Cancel function to remove latest changes
    'ASSUMPTIONS:   appropriate undo has been chosen

    On Error GoTo PROC_ERR

    Call PopulateCurrentBatchInput()

    ModificationUndo = True

PROC_EXIT:
    Exit Function

PROC_ERR:
    If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmBatchRecordMaintenance.ModificationUndo"
    Err.Raise(Err.Number, Err.Source, Err.Description)
    Resume PROC_EXIT
  End Function

  ''' <summary>
  ''' Fills the staff number and employee name combos in step, one item each per employee with a
  ''' staff number. The two lists share indexes, which the staff number handlers rely on.
  ''' </summary>
  Private Sub PopulateEmployeeCombo()
    'DESCRIPTION:   Adds items to employee combo and removes items as required
    'CHANGES:       28/08/01 SR5745 Formatting of the employee combo boxes

    Dim lngDefCurs As System.Windows.Forms.Cursor
    Dim objEmployee As VELRERIX.clsEmployee
    Dim objEmployeesForCompany As VELRERIX.clsEmployeesForCompany
    Dim colEmployees As VELRERIX.clsEmployees
    Dim cboTmp As System.Windows.Forms.ComboBox

    On Error GoTo PROC_ERR

    lngDefCurs = System.Windows.Forms.Cursor.Current
    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

    ' With no employees the combos are not cleared and keep any earlier items.
    If mcolEmployeesForCompanys.Count > 0 Then

      cboTmp = cboStaffNumber
      cboEmployee.Items.Clear()
      cboTmp.Items.Clear()

      For Each objEmployeesForCompany In mcolEmployeesForCompanys.CollectionObj
        ' Employees with an empty staff number are skipped in both combos, keeping the lists
        ' parallel.
        If Len(objEmployeesForCompany.StaffNo) Then
          If objEmployeesForCompany.Forenames <> "" Then
            cboEmployee.Items.Add(New DataItem(CStr(objEmployeesForCompany.PKEmployee), objEmployeesForCompany.Surname & ", " & objEmployeesForCompany.Forenames))
          Else
            cboEmployee.Items.Add(New DataItem(CStr(objEmployeesForCompany.PKEmployee), objEmployeesForCompany.Surname))
          End If
          cboTmp.Items.Add(New DataItem(CStr(objEmployeesForCompany.PKEmployee), objEmployeesForCompany.StaffNo))
          ' Overwritten on every pass, so the Tag ends up holding the pay frequency of the last
          ' employee added.
          cboEmployee.Tag = objEmployeesForCompany.PayFrequencyDescription
        End If
      Next objEmployeesForCompany
      cboTmp = Nothing
    End If


PROC_EXIT:
    objEmployee = Nothing
    colEmployees = Nothing

    ' The wait cursor set above is put back here on normal exit.
    System.Windows.Forms.Cursor.Current = lngDefCurs

    Exit Sub

PROC_ERR:
    If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmBatchRecordMaintenance.PopulateEmployeeCombo"
    Err.Raise(Err.Number, Err.Source, Err.Description)
    Resume PROC_EXIT
  End Sub

  Private Sub PopulateCbos()
    'DESCRIPTION:   Populate Local Combos
    On Error GoTo PROC_ERR

    Call PopulateEmployeeCombo()
    'SR Ticket 35361 07.03.08
    'As we are using the display in the combo box to set the ItemData)
    '                we need to set character case accordingly.
    PopulateBatchAddDedCombo(cboAdditionDeductionShortDesc, mlngHoursItemData, mlngHolidayHoursItemData, mlngHolidayHoursPayItemData, mlngHolidayPayItemData, mlngSPPItemData, mlngSAPItemData, mlngSMPItemData, mlngTaxCodeItemData, mlngSSPItemData, mlngSalaryItemData, mlngHourlyRateItemData, mlngBankSortItemData, mlngBankAccItemData, mlngW1M1ItemData, mlngHolidayDays, mlngSTDHours, mlngBasicThisPeriod, mlngHolAcc, mcolAdditionDeductions)

PROC_EXIT:
    Exit Sub

PROC_ERR:
    If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmBatchRecordMaintenance.PopulateCbos"
    Err.Raise(Err.Number, Err.Source, Err.Description)
    Resume PROC_EXIT
  End Sub

  Private Sub frmBatchRecordMaintenance_Paint(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.PaintEventArgs) Handles Me.Paint

  End Sub

End Class
