' Fills the combo boxes on the employee-change form and loads the chosen employee's records into
' form fields. PopulateEmployeeComboFaster reads two recordsets for the company in mlngPKCompany
' into cboEmployee and cboStaffNumber, and loads the first employee read into mobjEmployee.
' PopulateCompanyLinkedCombos fills a caller's combo with company divisions, departments,
' locations, additions, deductions or pension funds. Its temporary-addition and foreign-tax cases
' read mcolEmployeeAdditions and mcolEmployeeDeductions, which PopulateCurrentEmployee fills, so
' they need PopulateCurrentEmployee to have run first. PopulateCurrentEmployee loads the employee
' selected in cboEmployee and the related records, calls PopulateEmployeeControls and clears the
' dirty flags.
Imports VELRERIX
Imports ADODB
Imports GalneRen1718

Partial Friend Class frmEmployeeChanges
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills both employee pickers from ADODB recordsets. Each item is a DataItem whose ID is
    ''' lngPKEmployee, so an employee has the same ID in cboEmployee (name text) and in
    ''' cboStaffNumber (staff number text).
    ''' </summary>
    Private Sub PopulateEmployeeComboFaster()

        Dim vblnOK As Boolean
        Dim vcolEmployees As clsEmployees
        Dim vcolEmployeesForCompany As clsEmployeesForCompany
        Dim vlngPK As Integer
        Dim vpicPrevious As System.Windows.Forms.Cursor
        Dim vstrSQL As String
        Dim vcolEmployee As clsEmployee
        Dim vrstEmployeesForCompanyNS As ADODB.Recordset

        Dim vcomCombo As System.Windows.Forms.ComboBox

        On Error GoTo PopulateEmpCombos_ERR

        vstrSQL = ""

        ' Changes
        vpicPrevious = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' This recordset is held in a form field, so it outlives the sub; the staff-number
        ' recordset below is local.
        mrstEmployeesForCompanys = New ADODB.Recordset
        ' Both recordsets are read for the current user's QPayMode. If this call returns False,
        ' all combo work is skipped and both combos keep their old items, because the clears are
        ' inside the If.
        vblnOK = gobjVELRERIX.TALMEVIKSelectEmployeesForCompanyRst(mlngPKCompany, gobjGlobalData.CurrentUser.QPayMode, mrstEmployeesForCompanys, VELRERIX.clsQTACBL.qgEmployeesForCompanySelectOptions.qgSurnameAndOrForenames)

        ' EmployeesForCompany
        If vblnOK Then
            vcomCombo = cboEmployee
            With vcomCombo
                .Items.Clear()

                ' BOF and EOF both True means no rows, and MoveFirst would fail on an empty
                ' recordset. In that case cboEmployee stays empty and vlngPK stays 0.
                If mrstEmployeesForCompanys.BOF And mrstEmployeesForCompanys.EOF Then
                Else
                    mrstEmployeesForCompanys.MoveFirst()
                    ' Only the first row's key is kept. It is used below to load mobjEmployee, so
                    ' the default employee is the first row of the name recordset.
                    vlngPK = mrstEmployeesForCompanys.Fields("lngPKEmployee").Value

                    While Not mrstEmployeesForCompanys.EOF

                        ' For surname "Smith" and forenames "Ann" the text is "Smith, Ann". With
                        ' empty forenames it is just "Smith", with no trailing comma.
                        If mrstEmployeesForCompanys.Fields("strForenames").Value <> "" Then
                            .Items.Add(New DataItem(mrstEmployeesForCompanys.Fields("lngPKEmployee").Value, mrstEmployeesForCompanys.Fields("strSurname").Value & ", " & mrstEmployeesForCompanys.Fields("strForenames").Value))
                        Else
                            .Items.Add(New DataItem(mrstEmployeesForCompanys.Fields("lngPKEmployee").Value, mrstEmployeesForCompanys.Fields("strSurname").Value))
                        End If
                        mrstEmployeesForCompanys.MoveNext()
                    End While

                End If

                ' Now, populate StaffNo as within the clock number is the employee number (StaffNo)
                cboStaffNumber.Items.Clear()
                vrstEmployeesForCompanyNS = New ADODB.Recordset

                ' This result overwrites vblnOK but is not tested. The empty-recordset check below
                ' guards the loop.
                vblnOK = gobjVELRERIX.TALMEVIKSelectEmployeesForCompanyRst(mlngPKCompany, gobjGlobalData.CurrentUser.QPayMode, vrstEmployeesForCompanyNS, VELRERIX.clsQTACBL.qgEmployeesForCompanySelectOptions.qgStaffNo)

                If vrstEmployeesForCompanyNS.BOF And vrstEmployeesForCompanyNS.EOF Then
                Else
                    vrstEmployeesForCompanyNS.MoveFirst()

                    While Not vrstEmployeesForCompanyNS.EOF
                        ' The staff-number text is added as it stands, with no check for empty
                        ' values, unlike the name list.
                        cboStaffNumber.Items.Add(New DataItem(vrstEmployeesForCompanyNS.Fields("lngPKEmployee").Value, vrstEmployeesForCompanyNS.Fields("strStaffNo").Value))
                        vrstEmployeesForCompanyNS.MoveNext()
                    End While

                End If

                ' This was giving a bad error when starting to add employees because no employees currently held the record
                ' If it is bad data that is the problem, lets handle it elsewhere.
                If cboStaffNumber.Items.Count > 0 Then
                    ' Both pickers are left with no selection, yet mobjEmployee is still loaded
                    ' from vlngPK. This block runs only when cboStaffNumber has at least one item.
                    .SelectedIndex = -1
                    cboStaffNumber.SelectedIndex = -1
                    vcolEmployees = New clsEmployees
                    ' The returned flag is not checked; item 1 of the collection is taken as the
                    ' employee.
                    vblnOK = gobjVELRERIX.TorteTecSelectEntity("Employee", vlngPK, vcolEmployees)
                    mobjEmployee = vcolEmployees(1)

                End If
            End With
            vcomCombo = Nothing
        End If

' Success falls through to here and restores the cursor saved at entry. The error path below
' raises instead and does not pass this point.
PopulateEmpCombos_SAFE_EXIT:
        vcolEmployeesForCompany = Nothing
        vcolEmployee = Nothing

        vcolEmployees = Nothing

        ' Changes
        System.Windows.Forms.Cursor.Current = vpicPrevious
        Exit Sub

PopulateEmpCombos_ERR:
        Dim lErr As ErrObject
        lErr = Err
        With lErr
            ' * Change this BL name to that of your application's BL DLL *
            If UCase(lErr.Source) = "NORSAVEL" Then .Source = "frmEmployeeChanges.PopulateEmployeeComboFaster"

            ' Raise leaves the procedure. Only a source of "NORSAVEL" is replaced by form and
            ' method, so errors from other components keep their own source.
            .Raise(Err.Number, .Source, Err.Description)
        End With
        lErr = Nothing

    End Sub

    ''' <summary>
    ''' Loads one company-linked list chosen by vlngEntity and puts DataItem(key, text) entries into
    ''' rctlCombo. It returns the load's success flag, which is True for the temporary-addition and
    ''' foreign-tax cases. An enum value matching no case leaves vblnOK False, and the combo is then
    ''' left untouched.
    ''' </summary>
    Private Function PopulateCompanyLinkedCombos(ByVal vlngEntity As qgCompanyLinkedEntityEnum, _
            ByVal vlngPKCompany As Integer, _
            ByRef rctlCombo As System.Windows.Forms.ComboBox)

        Dim vblnOK As Boolean
        Dim vcolAdditions As clsAdditionDeductions
        Dim vcolDeductions As clsAdditionDeductions
        Dim vcolDepartments As clsDepartments
        Dim vcolDivisions As clsDivisions
        Dim vcolLocations As clsLocations
        Dim vcolPensionFunds As clsPensionFunds
        Dim vlngCount As Long
        Dim vcomCombo As System.Windows.Forms.ComboBox
        Dim vudtDepartment As clsDepartment
        Dim vudtDivision As clsDivision
        Dim vudtLocation As clsLocation
        Dim vudtAddition As clsAdditionDeduction
        Dim vudtDeduction As clsAdditionDeduction
        Dim vudtPensionFund As clsPensionFund
        Dim vintCalcType As Integer
        Dim vpicPrevious As System.Windows.Forms.Cursor
        Dim vstrEntityName As String

        On Error GoTo PopulateCompanyLinkedCombos_ERR

        ' These instances are created up front because the temporary-addition and foreign-tax
        ' branches pass vcolAdditions and vcolDeductions to TorteTecSelectEntity without creating
        ' them in their own case.
        vcolAdditions = New clsAdditionDeductions
        vcolDeductions = New clsAdditionDeductions
        vcolPensionFunds = New clsPensionFunds
        vcolDivisions = New clsDivisions
        vcolDepartments = New clsDepartments
        vcolLocations = New clsLocations

        vpicPrevious = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' The first Select only loads data and the second only fills the combo, so a failed load
        ' returns False before the combo is cleared.
        Select Case vlngEntity
            Case qgCompanyLinkedEntityEnum.qgcleDivision
                vstrEntityName = "Divisions"
                vcolDivisions = New clsDivisions
                vblnOK = gobjVELRERIX.TorteTecSelectDivisionsForCompany(vlngPKCompany, vcolDivisions)

            Case qgCompanyLinkedEntityEnum.qgcleDepartment
                vstrEntityName = "Departments"
                vcolDepartments = New clsDepartments
                vblnOK = gobjVELRERIX.TorteTecSelectDepartmentsForCompany(vlngPKCompany, vcolDepartments)

            Case qgCompanyLinkedEntityEnum.qgcleLocation
                vstrEntityName = "Locations"
                vcolLocations = New clsLocations
                vblnOK = gobjVELRERIX.TorteTecSelectLocationsForCompany(vlngPKCompany, vcolLocations)

            Case qgCompanyLinkedEntityEnum.qgcleAdditions
                vstrEntityName = "Additions"
                vcolAdditions = New clsAdditionDeductions
                vblnOK = gobjVELRERIX.TorteTecSelectAdditionsForCompany(vlngPKCompany, vcolAdditions)

            Case qgCompanyLinkedEntityEnum.qgcleDeduction
                vstrEntityName = "Deductions"
                vcolDeductions = New clsAdditionDeductions
                vblnOK = gobjVELRERIX.TorteTecSelectDeductionsForCompany(vlngPKCompany, vcolDeductions)

            ' Both pension-fund cases share one load of the company's funds. The second Select
            ' splits them on DefaultAEPension.
            Case qgCompanyLinkedEntityEnum.qgcleChangeJobRankPensionFund, qgCompanyLinkedEntityEnum.qgcleChangeJobRankAEPensionFund
                vstrEntityName = "Pension Funds"
                vcolPensionFunds = New clsPensionFunds
                vblnOK = gobjVELRERIX.TorteTecSelectCompanyPensionFunds(vlngPKCompany, vcolPensionFunds)

            ' Nothing is loaded here. These two cases build their items from the employee's own
            ' additions or deductions in the second Select.
            Case qgCompanyLinkedEntityEnum.qgcleTemporaryAddition
                vblnOK = True

            Case qgCompanyLinkedEntityEnum.qgcleForeignTaxDeduction
                vblnOK = True

        End Select

        If vblnOK Then
            vcomCombo = rctlCombo
            With vcomCombo
                .Items.Clear()

                Select Case vlngEntity

                    Case qgCompanyLinkedEntityEnum.qgcleDivision
                        For Each vudtDivision In vcolDivisions.CollectionObj
                            ' A blank name shows as "(None)" but keeps its real key, so it can
                            ' still be chosen and saved. Departments and locations do the same.
                            If vudtDivision.DivisionName = "" Then
                                vcomCombo.Items.Add(New DataItem(vudtDivision.PKDivision, "(None)"))
                            Else
                                vcomCombo.Items.Add(New DataItem(vudtDivision.PKDivision, vudtDivision.DivisionName))
                            End If
                        Next
                        vcolDivisions = Nothing
                        vudtDivision = Nothing

                    Case qgCompanyLinkedEntityEnum.qgcleDepartment
                        For Each vudtDepartment In vcolDepartments.CollectionObj
                            If vudtDepartment.DepartmentName = "" Then
                                vcomCombo.Items.Add(New DataItem(vudtDepartment.PKDepartment, "(None)"))
                            Else
                                vcomCombo.Items.Add(New DataItem(vudtDepartment.PKDepartment, vudtDepartment.DepartmentName))
                            End If
                        Next
                        vcolDepartments = Nothing
                        vudtDepartment = Nothing

                    Case qgCompanyLinkedEntityEnum.qgcleLocation
                        For Each vudtLocation In vcolLocations.CollectionObj
                            If vudtLocation.LocationName = "" Then
                                vcomCombo.Items.Add(New DataItem(vudtLocation.PKLocation, "(None)"))
                            Else
                                vcomCombo.Items.Add(New DataItem(vudtLocation.PKLocation, vudtLocation.LocationName))
                            End If
                        Next
                        vcolLocations = Nothing
                        vudtLocation = Nothing

                    Case qgCompanyLinkedEntityEnum.qgcleForeignTaxDeduction
                        ' Fault 4355 - need to show loans etc.
                        ' Foreign Tax doesn't have its one type of deduction anymore - need to load using code
                        For vlngCount = 1 To mcolEmployeeDeductions.Count
                            ' Each employee deduction's AdditionDeduction definition is read into
                            ' vcolDeductions, and item 1 is tested. The rule matches the plain
                            ' deduction case: modifiable ones or ones described exactly "Foreign
                            ' Tax". With no employee deductions the loop does not run, the combo
                            ' stays empty and the result is True.
                            If gobjVELRERIX.TorteTecSelectEntity("AdditionDeduction", mcolEmployeeDeductions(vlngCount).FKAdditionDeduction, vcolDeductions) Then
                                If vcolDeductions.Item(1).Modifiable Or vcolDeductions.Item(1).Description = "Foreign Tax" Then
                                    vcomCombo.Items.Add(New DataItem(vcolDeductions.Item(1).PKAdditionDeduction, vcolDeductions.Item(1).Description))
                                End If
                            End If
                        Next
                        vcolDeductions = Nothing

                    Case qgCompanyLinkedEntityEnum.qgcleTemporaryAddition
                        ' Fault #5285 Add temporary additions
                        For vlngCount = 1 To mcolEmployeeAdditions.Count
                            ' Only additions that are both Modifiable and Display go on to the
                            ' calculation-type test below.
                            If gobjVELRERIX.TorteTecSelectEntity("AdditionDeduction", mcolEmployeeAdditions(vlngCount).FKAdditionDeduction, vcolAdditions) Then
                                If vcolAdditions.Item(1).Modifiable And vcolAdditions.Item(1).Display Then
                                    ' The company's calculation type is the default, and the
                                    ' employee's replaces it when mobjEmployee is set. For
                                    ' example, a company type of 1 with an employee type of 3 uses
                                    ' 3, so a gross-up addition is not excluded by the first test.
                                    vintCalcType = gobjGlobalData.CurrentCompany.CalculationType
                                    If Not mobjEmployee Is Nothing Then
                                        vintCalcType = mobjEmployee.CalculationType
                                    End If

                                    ' The empty branches act as exclusions. A gross-up addition is
                                    ' dropped when the type is 1 or 2, and a holiday-pay addition
                                    ' is always dropped; only the Else adds an item.
                                    If (vintCalcType = 1 Or vintCalcType = 2) And vcolAdditions.Item(1).GrossUp Then

                                    ElseIf vcolAdditions.Item(1).HolidayPay Then

                                    Else ' Temporary additions only

                                        vcomCombo.Items.Add(New DataItem(vcolAdditions.Item(1).PKAdditionDeduction, vcolAdditions.Item(1).Description))
                                    End If
                                End If
                            End If
                        Next

                        vcolAdditions = Nothing

                    Case qgCompanyLinkedEntityEnum.qgcleAdditions
                        For Each vudtAddition In vcolAdditions.CollectionObj
                            ' This uses the same filter as the temporary-addition case, but
                            ' applied to every addition of the company rather than the employee's
                            ' own.
                            If vudtAddition.Modifiable And vudtAddition.Display Then
                                vintCalcType = gobjGlobalData.CurrentCompany.CalculationType
                                If Not mobjEmployee Is Nothing Then
                                    vintCalcType = mobjEmployee.CalculationType
                                End If

                                ' For example, with calculation type 2 a GrossUp addition is
                                ' skipped. With type 3 it is added unless it is HolidayPay.
                                If (vintCalcType = 1 Or vintCalcType = 2) And vudtAddition.GrossUp Then

                                ElseIf vudtAddition.HolidayPay Then

                                Else ' Fault 5810
                                    vcomCombo.Items.Add(New DataItem(vudtAddition.PKAdditionDeduction, vudtAddition.Description))
                                End If
                            End If
                        Next
                        vcolAdditions = Nothing
                        vudtAddition = Nothing

                    Case qgCompanyLinkedEntityEnum.qgcleDeduction
                        For Each vudtDeduction In vcolDeductions.CollectionObj
                            ' "Foreign Tax" is matched on the exact description text, so it is
                            ' listed even when it is not modifiable.
                            If vudtDeduction.Modifiable Or vudtDeduction.Description = "Foreign Tax" Then
                                vcomCombo.Items.Add(New DataItem(vudtDeduction.PKAdditionDeduction, vudtDeduction.Description))
                            End If
                        Next
                        vcolDeductions = Nothing
                        vudtDeduction = Nothing

                    Case qgCompanyLinkedEntityEnum.qgcleChangeJobRankPensionFund
                        ' "(None)" with key -1 is always the first item, so the fund can be
                        ' cleared. Only funds that are not the default AE pension follow it.
                        vcomCombo.Items.Add(New DataItem(-1, "(None)"))
                        For Each vudtPensionFund In vcolPensionFunds.CollectionObj
                            If Not vudtPensionFund.DefaultAEPension Then
                                vcomCombo.Items.Add(New DataItem(vudtPensionFund.PKPensionFund, vudtPensionFund.PensionFundName))
                            End If
                        Next
                        vcolPensionFunds = Nothing
                        vudtPensionFund = Nothing

                    Case qgCompanyLinkedEntityEnum.qgcleChangeJobRankAEPensionFund
                        ' The AE list holds only default-AE funds, and those whose scheme status
                        ' is Closed are skipped. A company with none still gets "(None)".
                        vcomCombo.Items.Add(New DataItem(-1, "(None)"))
                        For Each vudtPensionFund In vcolPensionFunds.CollectionObj
                            If vudtPensionFund.DefaultAEPension Then
                                If vudtPensionFund.enmPensionSchemeStatus <> qgPensionSchemeStatusEnum.qgPensionSchemeSTATUSClosed Then
                                    vcomCombo.Items.Add(New DataItem(vudtPensionFund.PKPensionFund, vudtPensionFund.PensionFundName))
                                End If
                                vblnOK = True
                            End If
                        Next

                        vcolPensionFunds = Nothing
                        vudtPensionFund = Nothing
                End Select


            End With
            vcomCombo = Nothing

        End If

PopulateCompanyLinkedCombos_SAFE_EXIT:
        System.Windows.Forms.Cursor.Current = vpicPrevious

        ' The function has no declared return type, so it returns vblnOK as an Object. Errors are
        ' raised to the caller rather than returned as False.
        PopulateCompanyLinkedCombos = vblnOK
        Exit Function

PopulateCompanyLinkedCombos_ERR:
        Dim lErr As ErrObject
        lErr = Err
        With lErr
            ' * Change this BL name to that of your application's BL DLL *
            If UCase(lErr.Source) = "NORSAVEL" Then .Source = "frmEmployeeChanges.PopulateCompanyLinkedCombos"
            .Raise(Err.Number, .Source, Err.Description)
        End With
        lErr = Nothing

    End Function

    ''' <summary>
    ''' Umbrella companies get the single Umbrella option and all others get Gross to Net and Net to
    ''' Gross. Each item's ID is the qgCalculationTypeEnum value, so a selection maps straight to a
    ''' calculation type.
    ''' </summary>
    Private Function PopulateCalculationMethodCombo()

        Dim vpicPrevious As System.Windows.Forms.Cursor
        Dim vcomCombo As System.Windows.Forms.ComboBox

        On Error GoTo PopulateCalculationMethodCombo_ERR

        vpicPrevious = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor


        vcomCombo = cboCalculationType
        vcomCombo.Items.Clear()

        If gobjGlobalData.CurrentCompany.CalculationType = modEnums.qgCalculationTypeEnum.qgCalculationTypeUmbrella Then
            vcomCombo.Items.Add(New DataItem(modEnums.qgCalculationTypeEnum.qgCalculationTypeUmbrella, "Umbrella"))
        Else
            vcomCombo.Items.Add(New DataItem(modEnums.qgCalculationTypeEnum.qgCalculationTypeGrossToNet, "Gross to Net"))
            vcomCombo.Items.Add(New DataItem(modEnums.qgCalculationTypeEnum.qgCalculationTypeNetToGross, "Net to Gross"))
        End If

PopulateCalculationMethodCombo_SAFE_EXIT:
        vcomCombo = Nothing

        System.Windows.Forms.Cursor.Current = vpicPrevious

        ' The result is always True on success; failures raise to the caller instead.
        PopulateCalculationMethodCombo = True
        Exit Function

PopulateCalculationMethodCombo_ERR:
        Dim lErr As ErrObject
        lErr = Err
        With lErr
            ' * Change this BL name to that of your application's BL DLL *
            If UCase(lErr.Source) = "NORSAVEL" Then .Source = "frmEmployeeChanges.PopulateCalculationMethodCombo"
            .Raise(Err.Number, .Source, Err.Description)
        End With
        lErr = Nothing

    End Function

    ''' <summary>
    ''' Only switches the wait cursor on and back and returns True. It adds nothing to any control.
    ''' </summary>
    Private Function PopulateTaxCreditAwardCombo()

        Dim vpicPrevious As System.Windows.Forms.Cursor

        On Error GoTo PopulateTaxCreditAwardCombo_ERR

        vpicPrevious = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

PopulateTaxCreditAwardCombo_SAFE_EXIT:
        System.Windows.Forms.Cursor.Current = vpicPrevious
        PopulateTaxCreditAwardCombo = True

        Exit Function

PopulateTaxCreditAwardCombo_ERR:
        Dim lErr As ErrObject
        lErr = Err
        With lErr
            ' * Change this BL name to that of your application's BL DLL *
            If UCase(lErr.Source) = "NORSAVEL" Then .Source = "frmEmployeeChanges.PopulateTaxCreditAwardCombo"
            .Raise(Err.Number, .Source, Err.Description)
        End With
        lErr = Nothing

    End Function

    ''' <summary>
    ''' Reads the selected employee and the related records into form fields and gobjGlobalData,
    ''' then fills the controls. Populated is held False while loading and afterwards set back to
    ''' the value it had on entry.
    ''' </summary>
    Private Sub PopulateCurrentEmployee()

        Dim vblnOK As Boolean
        Dim vblnHasBeenPopulated As Boolean
        Dim vcolEmployees As clsEmployees
        Dim vcolBankAccounts As clsBankAccounts
        Dim vcolEmployeeBFs As clsEmployeeBFs
        Dim vudtDataItem As DataItem
        Dim vlngPKEmployee As Integer
        Dim vlngPKBankAccount As Integer

        On Error GoTo PopulateCurrentEmployee_ERR

        vblnHasBeenPopulated = Populated
        Populated = False

        mblnStartPayWMChanged = False
        CalculatedTax = 0

        ' When StartPKEmployee is negative, cboEmployee is not read and vlngPKEmployee stays 0, so
        ' every load below runs with key 0. Otherwise cboEmployee must have a selection, because
        ' Items(-1) fails and goes to the error handler.
        If Not (StartPKEmployee < 0) Then
            ' The folder is looked up relative to the current working directory. The progress
            ' message boxes appear only when it exists.
            If System.IO.Directory.Exists("TALMEVIK DEV MSG") Then
                MsgBox("di.ID")
            End If

            vudtDataItem = cboEmployee.Items(cboEmployee.SelectedIndex)
            vlngPKEmployee = vudtDataItem.ID
        End If

        If System.IO.Directory.Exists("TALMEVIK DEV MSG") Then
            MsgBox("Bank Account")
        End If

        vcolEmployees = New clsEmployees
        ' If this load fails, mobjEmployee, mobjBankAccount and gobjGlobalData.CurrentEmployee
        ' keep whatever they held before.
        vblnOK = gobjVELRERIX.TorteTecSelectEntity("Employee", vlngPKEmployee, vcolEmployees)
        If vblnOK Then
            mobjEmployee = vcolEmployees(1)

            ' CurrentEmployee is set here because the pay-history load below takes its key from
            ' gobjGlobalData.CurrentEmployee.PKEmployee rather than from vlngPKEmployee.
            gobjGlobalData.CurrentEmployee = vcolEmployees(1)

            vcolBankAccounts = New clsBankAccounts
            vlngPKBankAccount = mobjEmployee.FKBankAccount
            vblnOK = gobjVELRERIX.TorteTecSelectEntity("BankAccount", vlngPKBankAccount, vcolBankAccounts)
            If vblnOK Then
                mobjBankAccount = vcolBankAccounts(1)
            End If
        End If

        If System.IO.Directory.Exists("TALMEVIK DEV MSG") Then
            MsgBox("Additions")
        End If

        ' Each of these loads replaces its field with a new collection even when the load fails,
        ' and vblnOK is not tested after them. The additions and deductions loaded here feed the
        ' temporary-addition and foreign-tax cases of PopulateCompanyLinkedCombos.
        mcolEmployeeAdditions = New clsEmployeeAdditionDeductions
        vblnOK = gobjVELRERIX.TorteTecSelectEmployeeAdditions(vlngPKEmployee, mcolEmployeeAdditions)

        mcolEmployeeDeductions = New clsEmployeeAdditionDeductions
        vblnOK = gobjVELRERIX.TorteTecSelectEmployeeDeductions(vlngPKEmployee, mcolEmployeeDeductions)

        mcolEmployeeAEOs = New clsEmployeeAEOs
        vblnOK = gobjVELRERIX.TorteTecSelectEntityByFK("EmployeeAEO", "Employee", vlngPKEmployee, mcolEmployeeAEOs, "")

        mcolTaxCredits = New clsTaxCredits
        vblnOK = gobjVELRERIX.TorteTecSelectEmployeeTaxCredits(vlngPKEmployee, mcolTaxCredits)

        mcolEmployeePensionFunds = New clsEmployeePensionFunds
        vblnOK = gobjVELRERIX.TorteTecSelectEmployeePensionFunds(vlngPKEmployee, mcolEmployeePensionFunds)

        vcolEmployeeBFs = New clsEmployeeBFs
        ' Only item 1 of the brought-forward rows is kept, and a failed load sets mobjEmployeeBF
        ' to Nothing rather than leaving the previous employee's row.
        vblnOK = gobjVELRERIX.TorteTecSelectEmployeeBFs(vlngPKEmployee, vcolEmployeeBFs)
        If vblnOK Then
            mobjEmployeeBF = vcolEmployeeBFs(1)
        Else
            mobjEmployeeBF = Nothing
        End If

        mcolEmployeeBFNIs = New clsEmployeeBFNIs
        vblnOK = gobjVELRERIX.TorteTecSelectEmployeeBFNIs(vlngPKEmployee, mcolEmployeeBFNIs)

        mcolDepartmentCostings = New clsDepartmentCostings
        vblnOK = gobjVELRERIX.TorteTecSelectEntityByFK("DepartmentCosting", "Employee", vlngPKEmployee, mcolDepartmentCostings, "")

        mcolPreviousEmployments = New clsPreviousEmployments
        vblnOK = gobjVELRERIX.TorteTecSelectEntityByFK("PreviousEmployment", "Employee", vlngPKEmployee, mcolPreviousEmployments, "")

        mcolPayHistorys = New clsPayHistorys
        vblnOK = gobjVELRERIX.TorteTecSelectPayHistoryByEmployee(mcolPayHistorys, gobjGlobalData.CurrentEmployee.PKEmployee)

        ' Sets the global back to mobjEmployee, which is the same object as above when the
        ' employee load succeeded.
        gobjGlobalData.CurrentEmployee = mobjEmployee

        ' The postponement date is blanked first. It is refilled from pay history only in update
        ' mode when no insert is in progress.
        mecPostponementDate.Text = DateEmpty()

        ' If we are modifying get the Postponement Date from the Pay history.
        If (ModificationMode = qgModificationModeEnum.qgModificationModeUpdate) And Not mblnInserting Then
            PopulatePostponementDate(gobjGlobalData.CurrentEmployee.FKLUPayFrequency)
        End If

        ' The controls are filled while Populated is still False. The dirty flags are reset
        ' afterwards, so any flag set while filling them ends up cleared.
        PopulateEmployeeControls()

        Populated = vblnHasBeenPopulated

        Dirty = False
        DirtyAddition = False
        DirtyDeduction = False
        DirtyTaxCredit = False
        DirtyAEO = False
        DirtyEmpBF = False
        DirtyEmpBFNI = False
        DirtyP45 = False
        DirtyPayRelatedData = False
        gobjGlobalData.DirtyBank = False

        ' The bank lookup key is reset for each employee loaded.
        mlngOldLUBankPK = 0
        ' Fault 5289
        ShowP45Part1()

PopulateCurrentEmployee_SAFE_EXIT:

        vcolEmployees = Nothing
        vcolEmployeeBFs = Nothing
        vcolBankAccounts = Nothing

        Exit Sub

PopulateCurrentEmployee_ERR:
        Dim lErr As ErrObject
        lErr = Err
        With lErr
            ' * Change this BL name to that of your application's BL DLL *
            If UCase(lErr.Source) = "NORSAVEL" Then .Source = "frmEmployeeChanges.PopulateCurrentEmployee"
            .Raise(Err.Number, .Source, Err.Description)
        End With
        lErr = Nothing
    End Sub

End Class
