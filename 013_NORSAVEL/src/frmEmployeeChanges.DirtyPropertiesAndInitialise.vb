' Holds the form's per-area modification modes and dirty flags, plus the routine that loads the
' form. Each area (additions, deductions, pay rates, AEOs, tax credits, pensions) has a dirty
' setter. Once Populated is True, setting it to True puts that area's controls into modification
' state, disables tab changes and stores the current tab index. Setting it to False restores the
' default state and sets the area's mode back to Update. The main Dirty setter also tries to lock
' the employee record the first time it becomes dirty in update mode. Initialise resolves the
' company, creates empty collections, picks the employee, calls PopulateForm, and clears every
' flag before setting Populated True.
Option Explicit On

Partial Friend Class frmEmployeeChanges
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These mode properties only wrap their backing fields. The matching dirty setters below write
    ''' them: Insert when the area's collection is empty, and Update when the flag is cleared.
    ''' </summary>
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
    Public Property ModificationModePayRate() As qgModificationModeEnum
        Get
            ModificationModePayRate = mlngModificationModePayRate
        End Get
        Set(ByVal Value As qgModificationModeEnum)
            mlngModificationModePayRate = Value
        End Set
    End Property
    Public Property ModificationModeAEO() As qgModificationModeEnum
        Get
            ModificationModeAEO = mlngModificationModeAEO
        End Get
        Set(ByVal Value As qgModificationModeEnum)
            mlngModificationModeAEO = Value
        End Set
    End Property
    Public Property ModificationModeTaxCredit() As qgModificationModeEnum
        Get
            ModificationModeTaxCredit = mlngModificationModeTaxCredit
        End Get
        Set(ByVal Value As qgModificationModeEnum)
            mlngModificationModeTaxCredit = Value
        End Set
    End Property
    ''' <summary>
    ''' The setter does nothing unless Populated is True; the value is not even stored. Any
    ''' assignment made during loading leaves mblnDirty as it was.
    ''' </summary>
    Public Property Dirty() As Boolean
        Get
            Dirty = mblnDirty
        End Get
        Set(ByVal Value As Boolean)

            Dim dtDateOfChange_ As Date
            Dim lngPKLockBy As Integer
            Dim eState As qgFormStateEnum
            Dim strLockedBy As String
            On Error GoTo ErrorTrap

            If Populated = True Then
                ' A lock is attempted only on a change from False to True, so setting True again
                ' while already dirty does not lock a second time.
                If mblnDirty = False Then
                    If Value = True Then
                        If Not mrstEmployeesForCompanys Is Nothing Then
                            ' With no employees in the recordset, or no employee object, the mode
                            ' switches to Insert, so the update-mode lock below is skipped.
                            If mrstEmployeesForCompanys.RecordCount = 0 Or mobjEmployee Is Nothing Then
                                Me.ModificationMode = qgModificationModeEnum.qgModificationModeInsert
                            End If
                        End If
                        If Me.ModificationMode = qgModificationModeEnum.qgModificationModeUpdate Then

                            ' strLockedBy starts as the current user's name and dtDateOfChange_ as
                            ' the default date. After the lock call, both are read back as the
                            ' lock owner and time: they are stored on the employee on success and
                            ' shown in the warning on failure.
                            strLockedBy = gobjGlobalData.CurrentUser.UserName

                            If mobjEmployee Is Nothing Then

                                ' With no employee object yet, the global current employee is
                                ' adopted and kept in mobjEmployee, so the lock fields below are
                                ' written onto it.
                                mobjEmployee = gobjGlobalData.CurrentEmployee

                                lngPKLockBy = mobjEmployee.PKEmployee

                            Else

                                lngPKLockBy = mobjEmployee.PKEmployee

                            End If

                            ' On a successful lock, the employee object is marked locked with the
                            ' owner and time from the call.
                            If LockUnlockEmployee(lngPKLockBy, VELRERIX.clsQTACBL.TorteTecRecLockEnum.qgRecLockLock, strLockedBy, dtDateOfChange_) = True Then

                                With mobjEmployee
                                    .Locked = True
                                    .LockedBy = strLockedBy
                                    .LockedDate = dtDateOfChange_
                                End With

                            Else

                                'The user must be warned they cannot save changes to this User Record.

                                If mblnEmployeeLockedMessage = False Then
                                    ' The warning is shown once per form, controlled by
                                    ' mblnEmployeeLockedMessage, which nothing in this code
                                    ' resets. A failed lock does not stop the flag from becoming
                                    ' dirty below.
                                    DisplayWarningMessage("Employee record was locked by " & strLockedBy & _
                                                        " at " & dtDateOfChange_ & ".")
                                    mblnEmployeeLockedMessage = True
                                End If

                            End If

                        End If

                    End If
                End If

                ' Clearing the flag also puts ModificationMode back to Update, undoing any Insert
                ' chosen above.
                If Value = True Then
                    eState = qgFormStateEnum.qgFormStateModification
                Else
                    eState = qgFormStateEnum.qgFormStateDefault
                    Me.ModificationMode = qgModificationModeEnum.qgModificationModeUpdate
                End If

                If Value = True Then
                    'Do nothing
                Else

                    ' EnableP45P46 runs on every False assignment while populated, even when the
                    ' form was already clean.
                    Call EnableP45P46()

                End If

                ' Controls are re-enabled only when the flag actually changes. mblnDirty is
                ' assigned afterwards, so the comparison uses the old value: for example, False
                ' assigned while already False skips EnableControls.
                If mblnDirty = Value Then
                Else
                    Call EnableControls(eState)
                End If
                mblnDirty = Value
            End If

            Exit Property

ErrorTrap:

            With Err
                ' Only errors whose Source is this project get the member name as their Source.
                ' Errors from other sources keep their own Source, and all are re-raised to the
                ' caller.
                If UCase(.Source) = "NORSAVEL" Then
                    .Source = "frmEmployeeChanges.Dirty (Property Let)"
                End If
                .Raise(Err.Number, .Source, Err.Description)
            End With

            On Error GoTo 0
        End Set
    End Property
    ''' <summary>
    ''' Unlike Dirty, the value is stored before the Populated check, so it persists during loading
    ''' while the UI is left alone. True enables the pension controls for editing, blocks tab
    ''' switching and stores the tab index in mlngCurrentTab. False restores them and resets the
    ''' pension mode to Update.
    ''' </summary>
    Public Property DirtyPension() As Boolean
        Get
            DirtyPension = mblnDirtyPension
        End Get
        Set(ByVal Value As Boolean)

            Dim eState As qgFormStateEnum

            mblnDirtyPension = Value

            If Populated = True Then

                If Value = True Then

                    eState = qgFormStateEnum.qgFormStateModification

                    Call EnablePensionControls(eState)

                    DisableTabs = True

                    mlngCurrentTab = tabEmployee.SelectedIndex

                Else

                    eState = qgFormStateEnum.qgFormStateDefault

                    Call EnablePensionControls(eState)

                    Me.ModificationModePension = qgModificationModeEnum.qgModificationModeUpdate

                    DisableTabs = False

                End If
            End If

        End Set
    End Property
    ''' <summary>
    ''' This follows the same pattern as DirtyPension for the AE pension controls and the AE pension
    ''' modification mode.
    ''' </summary>
    Public Property DirtyAEPension() As Boolean
        Get
            DirtyAEPension = mblnDirtyAEPension
        End Get
        Set(ByVal Value As Boolean)

            Dim eState As qgFormStateEnum

            mblnDirtyAEPension = Value

            If Populated = True Then

                If Value = True Then

                    eState = qgFormStateEnum.qgFormStateModification

                    Call EnableAEPensionControls(eState)

                    DisableTabs = True

                    mlngCurrentTab = tabEmployee.SelectedIndex

                Else

                    eState = qgFormStateEnum.qgFormStateDefault

                    Call EnableAEPensionControls(eState)

                    Me.ModificationModeAEPension = qgModificationModeEnum.qgModificationModeUpdate

                    DisableTabs = False

                End If
            End If
        End Set
    End Property
    ''' <summary>
    ''' This flag is only stored; setting it changes no controls or modes.
    ''' </summary>
    Public Property DirtyAEPensionRate() As Boolean
        Get
            DirtyAEPensionRate = mblnDirtyAEPensionRate
        End Get
        Set(ByVal Value As Boolean)
            mblnDirtyAEPensionRate = Value
        End Set
    End Property

    ''' <summary>
    ''' Worked case with an empty additions collection. Value True sets the mode to Insert and opens
    ''' the controls for editing. Value False first sets Insert and is then overwritten to Update,
    ''' so only an edit in progress keeps Insert.
    ''' </summary>
    Public Property DirtyAddition() As Boolean
        Get
            DirtyAddition = mblnDirtyAddition
        End Get
        Set(ByVal Value As Boolean)

            Dim eState As qgFormStateEnum

            mblnDirtyAddition = Value

            If Populated = True Then

                ' An empty collection means there is no existing row to update, so any edit must
                ' insert.
                If mcolEmployeeAdditions.Count = 0 Then

                    Me.ModificationModeAddition = qgModificationModeEnum.qgModificationModeInsert

                End If

                If Value = True Then

                    eState = qgFormStateEnum.qgFormStateModification

                    Call EnableAdditionControls(eState)

                    DisableTabs = True

                    ' mlngCurrentTab records which tab held the edit while DisableTabs blocks
                    ' switching away from it.
                    mlngCurrentTab = tabEmployee.SelectedIndex

                Else

                    eState = qgFormStateEnum.qgFormStateDefault

                    Call EnableAdditionControls(eState)

                    Me.ModificationModeAddition = qgModificationModeEnum.qgModificationModeUpdate

                    DisableTabs = False

                End If
            End If
        End Set
    End Property
    ''' <summary>
    ''' This follows the same pattern as DirtyAddition, using the AEO collection, the AEO controls
    ''' and ModificationModeAEO.
    ''' </summary>
    Public Property DirtyAEO() As Boolean
        Get
            DirtyAEO = mblnDirtyAEO
        End Get
        Set(ByVal Value As Boolean)

            Dim eState As qgFormStateEnum

            mblnDirtyAEO = Value

            If Populated = True Then

                If mcolEmployeeAEOs.Count = 0 Then

                    Me.ModificationModeAEO = qgModificationModeEnum.qgModificationModeInsert

                End If

                If Value = True Then

                    eState = qgFormStateEnum.qgFormStateModification

                    Call EnableAEOControls(eState)

                    DisableTabs = True

                    mlngCurrentTab = tabEmployee.SelectedIndex

                Else

                    eState = qgFormStateEnum.qgFormStateDefault

                    Call EnableAEOControls(eState)

                    Me.ModificationModeAEO = qgModificationModeEnum.qgModificationModeUpdate

                    DisableTabs = False

                End If
            End If

        End Set
    End Property
    ''' <summary>
    ''' This follows the same pattern, using the pay history collection, the pay history controls
    ''' and ModificationModePayRate.
    ''' </summary>
    Public Property DirtyPayRate() As Boolean
        Get
            DirtyPayRate = mblnDirtyPayRate
        End Get
        Set(ByVal Value As Boolean)

            Dim eState As qgFormStateEnum

            mblnDirtyPayRate = Value

            If Populated = True Then

                If mcolPayHistorys.Count = 0 Then

                    Me.ModificationModePayRate = qgModificationModeEnum.qgModificationModeInsert

                End If

                If Value = True Then

                    eState = qgFormStateEnum.qgFormStateModification

                    Call EnablePayHistoryControls(eState)

                    DisableTabs = True

                    mlngCurrentTab = tabEmployee.SelectedIndex

                Else

                    eState = qgFormStateEnum.qgFormStateDefault

                    Call EnablePayHistoryControls(eState)

                    Me.ModificationModePayRate = qgModificationModeEnum.qgModificationModeUpdate

                    DisableTabs = False

                End If
            End If

        End Set
    End Property
    ''' <summary>
    ''' This follows the same pattern, using the deductions collection, the deduction controls and
    ''' ModificationModeDeduction.
    ''' </summary>
    Public Property DirtyDeduction() As Boolean
        Get
            DirtyDeduction = mblnDirtyDeduction
        End Get
        Set(ByVal Value As Boolean)
            Dim eState As qgFormStateEnum

            mblnDirtyDeduction = Value
            If Populated = True Then

                If mcolEmployeeDeductions.Count = 0 Then

                    Me.ModificationModeDeduction = qgModificationModeEnum.qgModificationModeInsert

                End If

                If Value = True Then

                    eState = qgFormStateEnum.qgFormStateModification

                    Call EnableDeductionControls(eState)

                    DisableTabs = True

                    mlngCurrentTab = tabEmployee.SelectedIndex

                Else

                    eState = qgFormStateEnum.qgFormStateDefault

                    Call EnableDeductionControls(eState)

                    Me.ModificationModeDeduction = qgModificationModeEnum.qgModificationModeUpdate

                    DisableTabs = False

                End If
            End If
        End Set
    End Property
    ''' <summary>
    ''' This follows the same pattern, using the tax credits collection, the tax credit controls and
    ''' ModificationModeTaxCredit.
    ''' </summary>
    Public Property DirtyTaxCredit() As Boolean
        Get
            DirtyTaxCredit = mblnDirtyTaxCredit
        End Get
        Set(ByVal Value As Boolean)
            Dim eState As qgFormStateEnum

            mblnDirtyTaxCredit = Value
            If Populated = True Then

                If mcolTaxCredits.Count = 0 Then

                    Me.ModificationModeTaxCredit = qgModificationModeEnum.qgModificationModeInsert

                End If

                If Value = True Then

                    eState = qgFormStateEnum.qgFormStateModification

                    Call EnableTaxCreditControls(eState)

                    DisableTabs = True

                    mlngCurrentTab = tabEmployee.SelectedIndex

                Else

                    eState = qgFormStateEnum.qgFormStateDefault

                    Call EnableTaxCreditControls(eState)

                    Me.ModificationModeTaxCredit = qgModificationModeEnum.qgModificationModeUpdate

                    DisableTabs = False

                End If
            End If
        End Set
    End Property
    ''' <summary>
    ''' No controls or tab locking change here; only the mode is set, and the order of the checks
    ''' matters. True first sets Update. A missing brought-forward object then overrides it to
    ''' Insert whatever the value: for example, Nothing with True gives Update and then Insert.
    ''' False leaves the mode unchanged unless the object is missing.
    ''' </summary>
    Public Property DirtyEmpBF() As Boolean
        Get
            DirtyEmpBF = mblnDirtyEmpBF
        End Get
        Set(ByVal Value As Boolean)
            mblnDirtyEmpBF = Value

            If Populated Then

                If Value Then

                    Me.ModificationModeEmpBF = qgModificationModeEnum.qgModificationModeUpdate

                End If

                If mobjEmployeeBF Is Nothing = True Then

                    Me.ModificationModeEmpBF = qgModificationModeEnum.qgModificationModeInsert

                End If
            End If
        End Set
    End Property
    ''' <summary>
    ''' This flag and DirtyPrevEmp below are only stored, with no effect on the UI.
    ''' </summary>
    Public Property DirtyEmpBFNI() As Boolean
        Get
            DirtyEmpBFNI = mblnDirtyEmpBFNI
        End Get
        Set(ByVal Value As Boolean)
            mblnDirtyEmpBFNI = Value
        End Set
    End Property
    Public Property DirtyPrevEmp() As Boolean
        Get
            DirtyPrevEmp = mblnDirtyPrevEmp
        End Get
        Set(ByVal Value As Boolean)
            mblnDirtyPrevEmp = Value
        End Set
    End Property

    ''' <summary>
    ''' Loads the whole form for the selected company and employee and leaves it clean, populated
    ''' and not initialising. The return value is never assigned in this code.
    ''' </summary>
    Private Function Initialise() As Boolean

        Dim intDaysDiff As Integer

        On Error GoTo ErrorTrap

        Dim objForm As frmMain
        Dim blnReturn As Boolean
        Dim colCompanys As VELRERIX.clsCompanys
        Dim colEmployees As VELRERIX.clsEmployees
        Dim lngPKEmployee As Long
        Dim objItem As DataItem
        Dim dtmPostponeDate As Date

        Dim oForms As System.Windows.Forms.FormCollection = System.Windows.Forms.Application.OpenForms()
        ' The main form is found by name among the open forms. Its company combo and selected tree
        ' node drive the choices below.
        objForm = oForms.Item("frmMain")

        DirtyPayRelatedData = False
        EmployeeNameChanged = False
        EmployeeChangedandSaved = False

        ' Populated is False and mblnInitialising is True, so the dirty setters assigned further
        ' down skip all control and locking work.
        Populated = False
        mblnInitialising = True

        DisplayFormIcon(Me)
        If gobjGlobalData.CompanyClientCode = True Then
            Me.Text = "Employee changes for company: " & gobjGlobalData.CurrentCompany.CompanyName
        Else
            Me.Text = "Employee changes for company: " & objForm.cboCompany.Text
        End If

        Call RefreshVBT()

        ' Every branch ends with mlngPKCompany equal to the global current company's key, and the
        ' combo is only read. For example, a combo item with ID 7 while the current company is 3
        ' gives 3.
        If objForm.cboCompany.SelectedIndex = -1 Then
            mlngPKCompany = gobjGlobalData.CurrentCompany.PKCompany
        ElseIf gobjGlobalData.CompanyClientCode = True Then
            mlngPKCompany = gobjGlobalData.CurrentCompany.PKCompany
        Else
            objItem = CType(objForm.cboCompany.Items(objForm.cboCompany.SelectedIndex), DataItem)
            mlngPKCompany = CInt(objItem.ID)

            If gobjGlobalData.CurrentCompany.PKCompany = mlngPKCompany Then
            Else
                mlngPKCompany = gobjGlobalData.CurrentCompany.PKCompany
            End If
        End If

        colCompanys = New VELRERIX.clsCompanys
        ' The company object is replaced only when the lookup succeeds, and then it takes the
        ' first item.
        blnReturn = gobjVELRERIX.TorteTecSelectEntity("Company", mlngPKCompany, colCompanys)

        If blnReturn = True Then

            mobjCompany = colCompanys.Item(1)

        End If
        mlngPKCustomerNone = GetNoneCustomerRecord()

        mlngPKBillingRateNone = GetNoneBillingRateRecord()

        ' The current tax year is the first four characters of the tax year combo text on the MDI
        ' form.
        mstrCurrentTaxYear = LeftString(frmMDI.cboTaxYear.Text, 4)

        ' The deleted-item lists and child collections are created fresh on each call, so
        ' PopulateForm fills empty lists and no earlier deletions carry over.
        mcolDeletedAdditions = New Collection

        mcolDeletedDeductions = New Collection

        mcolDeletedTaxCredits = New Collection

        mcolDeletedAEOs = New Collection

        mcolDeletedPayHistorys = New Collection

        mcolEmployeeAdditions = New VELRERIX.clsEmployeeAdditionDeductions

        mcolEmployeeBFNIs = New VELRERIX.clsEmployeeBFNIs

        mcolEmployeeDeductions = New VELRERIX.clsEmployeeAdditionDeductions

        mcolEmployeeAEOs = New VELRERIX.clsEmployeeAEOs

        mrstEmployeesForCompanys = New ADODB.Recordset

        mcolEmployeePensionFunds = New VELRERIX.clsEmployeePensionFunds

        mcolTaxCredits = New VELRERIX.clsTaxCredits

        mcolLUBanks = New VELRERIX.clsLUBanks

        mcolDepartmentCostings = New VELRERIX.clsDepartmentCostings

        mcolPreviousEmployments = New VELRERIX.clsPreviousEmployments

        mcolTaxDistricts = New VELRERIX.clsTaxDistricts

        mcolPayHistorys = New VELRERIX.clsPayHistorys

        mcolAEGroups = New VELRERIX.clsAEGroups

        mcolPaymentSources = New VELRERIX.clsPaymentSources

        ' A key of -1 means there is no current employee. The key is then read from the main
        ' form's tree node: "Emp" followed by the number, for example "Emp42" gives 42. A node
        ' text shorter than three characters makes Substring throw, which reaches the error
        ' handler.
        If gobjGlobalData.CurrentEmployee.PKEmployee = -1 Then
            If objForm.SelectedTreeViewNode.Substring(0, 3) = "Emp" Then

                lngPKEmployee = CLng(objForm.SelectedTreeViewNode.Substring(3))

                colEmployees = New VELRERIX.clsEmployees

                blnReturn = gobjVELRERIX.TorteTecSelectEntity("Employee", lngPKEmployee, colEmployees)

                If colEmployees.Count > 0 Then
                    ' The global employee is replaced only if the lookup returned rows.
                    ' StartPKEmployee is still set, keeping the old key otherwise.
                    gobjGlobalData.CurrentEmployee = colEmployees.Item(1)
                End If
                StartPKEmployee = gobjGlobalData.CurrentEmployee.PKEmployee

            End If
        End If


        ' This is recorded after the possible switch above, so it reflects the employee actually
        ' loaded.
        frmMainPKEmployee = gobjGlobalData.CurrentEmployee.PKEmployee

        ' PopulateForm runs first so the control state, the first tab and the already-paid checks
        ' below work on loaded data.
        Call PopulateForm()

        Call EnableControls(qgFormStateEnum.qgFormStateDefault)

        tabEmployee.SelectedIndex = 0

        Call EnableAlreadyPaidCheckBox()
        Call EnableAlreadyPaidBFControls()

        ' An empty employee recordset after population means a new employee, so defaults are
        ' filled in.
        If mrstEmployeesForCompanys.RecordCount = 0 Then

            Call SetDefaultValues()

        End If

        ' With no postponement dates to offer, the stored date is reset to the default column
        ' value.
        If cboPostponementDate.Items.Count = 0 Then
            gobjGlobalData.CurrentEmployee.WorkerPostponeDate = GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE
        End If

        ' Only a set postponement date that is still in the future is checked. DateDiff gives the
        ' stored date minus the picker's value in days. -1 means the stored date is one day
        ' earlier than the picker: for example, picker on the 10th and stored on the 9th gives -1
        ' and the warning. Any other difference passes silently.
        If gobjGlobalData.CurrentEmployee.WorkerPostponeDate > GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE And gobjGlobalData.CurrentEmployee.WorkerPostponeDate > Today Then
            'Check whether the currently selected postponement end date is still available
            'This would normally be the case, but will not be available where the end of the postponement period
            'has changed for the worker(s) postponed due to a Pay Reference Period change
            dtmPostponeDate = dtpPostponement.Value
            intDaysDiff = DateDiff(DateInterval.Day, dtmPostponeDate, gobjGlobalData.CurrentEmployee.WorkerPostponeDate)
            If intDaysDiff = -1 Then
                MessageBox.Show("The Postponement End Date is no longer a valid option if aligning with a Pay Reference Period. Please select a new Postponement End Date from the AE Pension Tab.", "Invalid AE Postponement Date")
            Else
                'do nothing
            End If


        End If

        ' These are cleared while Populated is still False, so the shown setters only store False
        ' and change no controls. Dirty is the exception: its setter ignores the assignment
        ' entirely at this point.
        Dirty = False
        DirtyPension = False
        DirtyAddition = False
        DirtyDeduction = False
        DirtyTaxCredit = False
        DirtyAEO = False
        DirtyEmpBF = False
        DirtyEmpBFNI = False
        DirtyStaticData = False
        gobjGlobalData.DirtyBank = False
        DirtyPayParam = False
        DirtyP45 = False
        DirtyPayRelatedData = False


        ' StartMode 1 opens the form straight into adding a new employee. It is reset to 0 so this
        ' happens once, and the brought-forward button stays disabled for the new record.
        If StartMode = 1 Then
            Call ModificationAddNew()
            StartMode = 0
            Populated = True
            cmdEmployeeBF.Enabled = False
        Else
            Populated = True
        End If

        ' A requested start tab overrides the tab 0 selection made after population.
        If StartTabIndex > 0 Then
            tabEmployee.SelectedIndex = StartTabIndex
        End If

        ' This is cleared only on the success path. When an error is re-raised below,
        ' mblnInitialising stays True.
        mblnInitialising = False

        objForm = Nothing

        Exit Function

ErrorTrap:

        With Err
            ' Only errors whose Source is this project get the routine's name as their Source
            ' before being re-raised to the caller.
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.Initialise"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

        On Error GoTo 0

    End Function

End Class
