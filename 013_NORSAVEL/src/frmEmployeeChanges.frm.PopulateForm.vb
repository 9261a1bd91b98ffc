' Prepares the employee-changes form for use: it resets the date fields, builds the column layouts
' of the addition, deduction, AEO, pay-history and benefit-in-kind list views, fills the lookup
' and company-linked combos, and shows or hides the costing, umbrella-expense and user-defined
' controls. What is shown depends on company and session values read from gobjGlobalData,
' mobjCompany and a CompanyExtension lookup. PopulateAEGroups and PopulatePaymentSources each
' reload a form-level collection, and PopulateForm fills the matching combo from it straight
' after. The current employee is loaded last, and only once every combo and list view it may use
' has been set up.
Imports System.Data.SqlClient
Imports ADODB
Imports VELRERIX
Imports DORVAVO
Imports DORVAVO.modData
Imports NORSAVEL.modEnums
Imports GovGateway
Imports NorteTor.clsEEPeriod_ActionType


Partial Friend Class frmEmployeeChanges
	Inherits System.Windows.Forms.Form

    'DO NOT PUT ANY CONTROL EVENT/S (SUB) IN THE FOLLOWING REGION. PLEASE PUT THEM 
    'OUTSIDE THIS REGION.
#Region "Form, routine calls"


    
    ''' <summary>
    ''' Runs as a single pass that reads global and company settings and writes to controls. Errors
    ''' from any step jump to ErrLabel and are raised again to the caller, so a failure part way
    ''' through leaves the controls set up to that point and no further. Columns are added to the
    ''' list views on every call, so the column layouts below assume each list view starts with no
    ''' columns.
    ''' </summary>
    Private Sub PopulateForm()

        ' Every error in this routine, including those raised inside the Populate helpers it
        ' calls, lands at ErrLabel. Execution does not go on to later steps after an error.
        On Error GoTo ErrLabel

        '------------------------------------------------------------------------------
        '       PURPOSE: CREATES THE COLUMNS/FORMAT LISTVIEW CONTROL AND POPULATES
        '                VARIOUS COMBO BOXES.
        'MODIFICATIONS: DDBC-64 - do not display User-Defined flags if all (5) labels are blank, (without this, too much space is taken up in all screens)
        '------------------------------------------------------------------------------
        Dim bCosting As Boolean
        Dim fNo As Integer
        Dim xDataItem As DataItem
        Dim lngPK As Long
        Dim lvwColumn As ColumnHeader
        Dim oExt As clsCompanyExtensions

        ' The user-defined flags frame can end up visible only when the session is a Bureau or
        ' Specialist one. For any other session it is always hidden.
        With gobjGlobalData
            If .Bureau = True Or .Specialist = True Then
                'Only set the 'user defined fields' frame to visible for Bureau Users, 
                'as all user fields are company specific
                Me.fraUserDefinedFlags.Visible = True


                With .CurrentCompany
                    ' The frame is hidden only when all five labels are blank. For example, if
                    ' only UserDefinedLabel3 has text, the frame stays visible.
                    If .UserDefinedLabel1 = "" And .UserDefinedLabel2 = "" And .UserDefinedLabel3 = "" And .UserDefinedLabel4 = "" And .UserDefinedLabel5 = "" Then
                        fraUserDefinedFlags.Visible = False
                    End If
                End With
            Else
                Me.fraUserDefinedFlags.Visible = False
            End If

        End With

        If gobjGlobalData.CurrentCompany.CalculationType = 2 Then
            lblUmbrellaExpenses.Visible = True
            chkUmbrellaExp.Visible = True

            ' The checkbox is moved only in the branch where it is shown. The hidden branch has no
            ' need to position it.
            chkUmbrellaExp.Top = TwipsPerPixelYNET(3510)

        Else
            lblUmbrellaExpenses.Visible = False
            chkUmbrellaExp.Visible = False
        End If


        '***Ensure all the date fields are cleared and unmasked***
        mecDirectorStartDate.Mask = ""
        ' Each date field is handled in the same three steps. The mask is removed, Text is blanked
        ' and then DateMask() is applied again, so every field starts empty with the current date
        ' mask in force.
        mecDirectorStartDate.Text = ""
        mecDirectorStartDate.Mask = DateMask()
        mecBFLastPIWEndDate.Mask = ""
        mecBFLastPIWEndDate.Text = ""
        mecBFLastPIWEndDate.Mask = DateMask()
        mecStudentLoanStartDate.Mask = ""
        mecStudentLoanStartDate.Text = ""
        mecStudentLoanStartDate.Mask = DateMask()
        mecSLoanStopDate.Mask = ""
        mecSLoanStopDate.Text = ""
        mecSLoanStopDate.Mask = DateMask()
        mecDOB.Mask = ""
        mecDOB.Text = ""
        mecDOB.Mask = DateMask()
        mecDateJoined.Mask = ""
        mecDateJoined.Text = ""
        mecDateJoined.Mask = DateMask()
        mecDateLeft.Mask = ""
        mecDateLeft.Text = ""
        mecDateLeft.Mask = DateMask()
        mecPrevLeaveDate.Mask = ""
        mecPrevLeaveDate.Text = ""
        mecPrevLeaveDate.Mask = DateMask()
        mecSSPStartDate.Mask = ""
        mecSSPStartDate.Text = ""
        mecSSPStartDate.Mask = DateMask()
        mecStartDate.Mask = ""
        mecStartDate.Text = ""
        mecStartDate.Mask = DateMask()
        mecAEODateReceived.Mask = ""
        mecAEODateReceived.Text = ""
        mecAEODateReceived.Mask = DateMask()
        mecDateofIssue.Mask = ""
        mecDateofIssue.Text = ""
        mecDateofIssue.Mask = DateMask()
        mecAEOStartDate.Mask = ""
        mecAEOStartDate.Text = ""
        mecAEOStartDate.Mask = DateMask()
        mecFinishDate.Mask = ""
        mecFinishDate.Text = ""
        mecFinishDate.Mask = DateMask()
        mecStartDate.Mask = ""
        mecStartDate.Text = ""
        mecStartDate.Mask = DateMask()

        mecTaxCodeEffectiveDate.Mask = ""
        mecTaxCodeEffectiveDate.Text = ""
        mecTaxCodeEffectiveDate.Mask = DateMask()

        mecP453Received.Mask = ""
        mecP453Received.Text = ""
        mecP453Received.Mask = DateMask()
        mecP46Received.Mask = ""
        mecP46Received.Text = ""
        mecP46Received.Mask = DateMask()
        mecEffectiveDate.Mask = ""
        mecEffectiveDate.Text = ""
        mecEffectiveDate.Mask = DateMask()

        '----------------------------------------------------------------------
        '***Ensure the Addition/Deduction/AEO columns are correctly setup***
        '1)  ADDITIONS *************************************************
        With lvwAddition
            ' Headers are hidden, so columns are told apart only by position. Eleven columns are
            ' always created. The four costing columns raise that to 15, and the two job-costing
            ' columns add two more, giving 13 or 17 as well.
            .View = View.Details
            .GridLines = True
            .HeaderStyle = ColumnHeaderStyle.None

            lvwColumn = .Columns.Add("")
            lvwColumn.Width = 183

            lvwColumn = .Columns.Add("")
            lvwColumn.Width = 22
            lvwColumn = .Columns.Add("")
            lvwColumn.Width = 22
            lvwColumn = .Columns.Add("")
            lvwColumn.Width = 22

            lvwColumn = .Columns.Add("")
            lvwColumn.Width = 22
            lvwColumn = .Columns.Add("")
            lvwColumn.Width = 22
            lvwColumn = .Columns.Add("")
            lvwColumn.Width = 22
            lvwColumn = .Columns.Add("")
            lvwColumn.Width = 22


            lvwColumn = .Columns.Add("")
            lvwColumn.Width = 94
            lvwColumn.TextAlign = HorizontalAlignment.Right

            lvwColumn = .Columns.Add("")
            lvwColumn.Width = 76
            lvwColumn.TextAlign = HorizontalAlignment.Right

            lvwColumn = .Columns.Add("")
            lvwColumn.Width = 122
            lvwColumn.TextAlign = HorizontalAlignment.Right


            ' oExt.Item(1) is read only when the lookup returns True. If it returns False,
            ' bCosting keeps its initial False value, and no costing columns are added.
            oExt = New clsCompanyExtensions
            'Only add in the costings columns if the company is setup for costings

            If gobjVELRERIX.TorteTecSelectEntityByFK("CompanyExtension", "Company", gobjGlobalData.CurrentCompany.PKCompany, oExt, "") Then

                If oExt.Item(1).Costings = 1 Then
                    bCosting = True
                Else
                    bCosting = False
                End If
            End If
            ' The last two of the four costing columns have width 0. They still exist, so any
            ' column that follows them keeps its position.
            If bCosting Then
                lvwColumn = .Columns.Add("")
                lvwColumn.Width = 90
                lvwColumn.TextAlign = HorizontalAlignment.Right

                lvwColumn = .Columns.Add("")
                lvwColumn.Width = 90
                lvwColumn.TextAlign = HorizontalAlignment.Right

                lvwColumn = .Columns.Add("") '**NOT USED**
                lvwColumn.Width = 0
                lvwColumn.TextAlign = HorizontalAlignment.Right

                lvwColumn = .Columns.Add("") '**NOT USED**
                lvwColumn.Width = 0
                lvwColumn.TextAlign = HorizontalAlignment.Right
            End If

            ' This check is separate from bCosting. A job-costing session gets these two
            ' left-aligned columns whether or not the company extension has costings set.
            If gobjGlobalData.Costing = qgCosting.qgCostingJob Then
                lvwColumn = .Columns.Add("")
                lvwColumn.Width = 106
                lvwColumn.TextAlign = HorizontalAlignment.Left

                lvwColumn = .Columns.Add("")
                lvwColumn.Width = 118
                lvwColumn.TextAlign = HorizontalAlignment.Left

            End If

        End With


        '***2)  DEDUCTIONS ***************************************************
        With lvwDeduction
            ' Twelve columns are created here. The last two have zero width, so they are present
            ' in position but not seen.
            .View = View.Details
            .GridLines = True
            .HeaderStyle = ColumnHeaderStyle.None

            lvwColumn = .Columns.Add("")
            lvwColumn.Width = 182

            lvwColumn = .Columns.Add("")
            lvwColumn.Width = 22
            lvwColumn = .Columns.Add("")
            lvwColumn.Width = 22
            lvwColumn = .Columns.Add("")
            lvwColumn.Width = 22

            lvwColumn = .Columns.Add("")
            lvwColumn.Width = 22
            lvwColumn = .Columns.Add("")
            lvwColumn.Width = 22


            lvwColumn = .Columns.Add("")
            lvwColumn.Width = 75
            lvwColumn.TextAlign = HorizontalAlignment.Right

            lvwColumn = .Columns.Add("")
            lvwColumn.Width = 66
            lvwColumn.TextAlign = HorizontalAlignment.Right

            lvwColumn = .Columns.Add("")
            lvwColumn.Width = 82
            lvwColumn.TextAlign = HorizontalAlignment.Right

            lvwColumn = .Columns.Add("")
            lvwColumn.Width = 80
            lvwColumn.TextAlign = HorizontalAlignment.Right

            lvwColumn = .Columns.Add("") '**NOT USED**
            lvwColumn.Width = 0

            lvwColumn = .Columns.Add("") '**NOT USED**
            lvwColumn.Width = 0
        End With

        '***3)  AEO ***************************************************
        With lvwAEO
            ' Fourteen columns are created in a fixed order. The column with width 0 keeps its
            ' slot but is not seen.
            .View = View.Details
            .GridLines = True
            .HeaderStyle = ColumnHeaderStyle.None

            lvwColumn = .Columns.Add("")
            lvwColumn.Width = 78                    'Order Description

            lvwColumn = .Columns.Add("")
            lvwColumn.Width = 54                    'Paid on
            lvwColumn.TextAlign = HorizontalAlignment.Right

            lvwColumn = .Columns.Add("")
            lvwColumn.Width = 63                    'Effective Date
            lvwColumn.TextAlign = HorizontalAlignment.Right

            lvwColumn = .Columns.Add("")
            lvwColumn.Width = 67                    'CCJ Date
            lvwColumn.TextAlign = HorizontalAlignment.Right

            lvwColumn = .Columns.Add("")
            lvwColumn.Width = mlng_FEMALE_RETIRING_AGE                    'Ending Date
            lvwColumn.TextAlign = HorizontalAlignment.Right

            lvwColumn = .Columns.Add("")
            lvwColumn.Width = 70                    'Start Balance
            lvwColumn.TextAlign = HorizontalAlignment.Right

            lvwColumn = .Columns.Add("")              'Start of Week - Not used. Stored in Company record.
            lvwColumn.Width = 0
            lvwColumn.TextAlign = HorizontalAlignment.Right

            lvwColumn = .Columns.Add("")
            lvwColumn.Width = 70                    'This Weeks Deduction
            lvwColumn.TextAlign = HorizontalAlignment.Right

            lvwColumn = .Columns.Add("")
            lvwColumn.Width = 67                    'Payment Modifier
            lvwColumn.TextAlign = HorizontalAlignment.Right

            lvwColumn = .Columns.Add("")
            lvwColumn.Width = 23                    'AEO Comment Exists
            lvwColumn = .Columns.Add("")
            lvwColumn.Width = 55                    'Locked
            lvwColumn.TextAlign = HorizontalAlignment.Right
            lvwColumn = .Columns.Add("")
            lvwColumn.Width = 52
            lvwColumn.TextAlign = HorizontalAlignment.Right
            lvwColumn = .Columns.Add("")
            lvwColumn.Width = 17                    'Currently Active
            lvwColumn = .Columns.Add("")
            lvwColumn.Width = 0                     'AEO - Deduction Flag
        End With

        '***4)  Pay History ***************************************************
        With lvwPayHistory
            ' Header text is set on each column, but HeaderStyle None keeps the headers from being
            ' shown. Only this list view and the benefit-in-kind one select whole rows.
            .View = View.Details
            .GridLines = True
            .HeaderStyle = ColumnHeaderStyle.None

            lvwColumn = .Columns.Add("")
            lvwColumn.Text = "Current"
            lvwColumn.Width = 28

            lvwColumn = .Columns.Add("")
            lvwColumn.Text = "Pay Frequency"
            lvwColumn.Width = 63

            lvwColumn = .Columns.Add("")
            lvwColumn.Text = "Effective Date"
            lvwColumn.Width = 81

            lvwColumn = .Columns.Add("")
            lvwColumn.Text = "Calculation Type"
            lvwColumn.Width = 105

            lvwColumn = .Columns.Add("")
            lvwColumn.Text = "Salaried"
            lvwColumn.Width = 27

            lvwColumn = .Columns.Add("")
            lvwColumn.Text = "Standard Hours"
            lvwColumn.Width = 75
            lvwColumn.TextAlign = HorizontalAlignment.Right

            lvwColumn = .Columns.Add("")
            lvwColumn.Text = "Rate Per Hour"
            lvwColumn.Width = 81
            lvwColumn.TextAlign = HorizontalAlignment.Right

            lvwColumn = .Columns.Add("")
            lvwColumn.Text = "Pay Rate"
            lvwColumn.Width = 69
            lvwColumn.TextAlign = HorizontalAlignment.Right
            .FullRowSelect = True
        End With

        '7)  Benefit In Kind *****************************************************
        With lvwBenefitInKind
            .View = View.Details
            .FullRowSelect = True
            .GridLines = True
            .HeaderStyle = ColumnHeaderStyle.Nonclickable

            lvwColumn = .Columns.Add("")
            lvwColumn.Text = "Benefit in kind type"
            ' Each of the two visible columns takes half of the list view's current width, rounded
            ' by CInt. For example, a width of 401 gives 200.5, which CInt rounds to 200.
            lvwColumn.Width = CInt(.Width / 2)

            lvwColumn = .Columns.Add("")
            lvwColumn.Text = "Annual taxable benefit"
            lvwColumn.Width = CInt(.Width / 2)

            lvwColumn = .Columns.Add("")
            lvwColumn.Text = ""
            lvwColumn.Width = 0

        End With
        '---------------------------------------------------------------------

        '***Set the Suppress Error Messages checkbox according to the value 
        '   held in Consts/gobjGlobalData

        If gobjGlobalData.SuppressEmployeeErrorMessages = True Then
            ' The checkbox shows the session-wide setting as it stands when the form is populated.
            Me.chkSuppressErrors.CheckState = CheckState.Checked
        Else
            Me.chkSuppressErrors.CheckState = CheckState.Unchecked
        End If


        'Ensure the Staff No field adheres to the company setting
        txtStaffNumber.MaxLength = mobjCompany.StaffNoLength


        'Populate the Employee comboboxes
        'Populate Employee Combo with employees which are valid,
        'not suspended, belongs to current company, not invites
        'If invites have been issued, then no change is allowed
        PopulateEmployeeComboFaster()

        'IF employees have been populated, then set the cboEmployeecombo 
        'and the Staff Number Combo
        If mrstEmployeesForCompanys.RecordCount > 0 Then

            ' A StartPKEmployee of -1 leaves both combos with no selection. Later in this routine,
            ' that also stops PopulateCurrentEmployee from running.
            If StartPKEmployee = -1 Then
                Me.cboEmployee.SelectedIndex = -1
                Me.cboStaffNumber.SelectedIndex = -1
            Else
                'This section cycles through the employees in the cboEmployee
                'and selects the current Employee in the combobox.
                For fNo = 0 To cboEmployee.Items.Count - 1
                    xDataItem = cboEmployee.Items(fNo)
                    lngPK = xDataItem.ID
                    If lngPK = StartPKEmployee Then Exit For
                Next fNo
                ' When the loop finds no match it finishes with fNo equal to Items.Count, and that
                ' is how a miss is detected. For example, with three items and no match, fNo ends
                ' at 3 and SelectedIndex becomes -1.
                If fNo < cboEmployee.Items.Count Then Me.cboEmployee.SelectedIndex = fNo Else Me.cboEmployee.SelectedIndex = -1


                For fNo = 0 To cboStaffNumber.Items.Count - 1
                    xDataItem = cboStaffNumber.Items(fNo)
                    lngPK = xDataItem.ID
                    If lngPK = StartPKEmployee Then Exit For
                Next fNo

                ' The staff-number combo is searched separately by the same ID, because its item
                ' order can differ from cboEmployee.
                If fNo >= cboStaffNumber.Items.Count Then
                    cboStaffNumber.SelectedIndex = -1
                Else
                    cboStaffNumber.SelectedIndex = fNo
                End If
            End If
        End If

        '***Now populate the lookups combos***
        PopulateLookupCombos(qgLookupsEnum.qgPersonnelDatabaseNameLK, cboPersonnelDatabaseName, False, False)
        ' Each lookup type fills its own combo, and both flags are passed as False for every one
        ' of them.
        PopulateLookupCombos(qgLookupsEnum.qgTitleLK, cboTitle, False, False)
        PopulateLookupCombos(qgLookupsEnum.qgPayrollStatusLK, cboPayrollStatus, False, False)
        PopulateLookupCombos(qgLookupsEnum.qgNICodeLetterLK, cboNICodeLetter, False, False)
        PopulateLookupCombos(qgLookupsEnum.qgPayMethodLK, cboPayMethod, False, False)
        PopulateLookupCombos(qgLookupsEnum.qgPayFrequencyLK, cboPayFrequency, False, False)
        PopulateLookupCombos(qgLookupsEnum.qgOrderTypeLK, cboOrderType, False, False)

        'Create and fill the collection of banks for this country code 
        If PopulateLUBanks() Then
            ' The bank combo is filled only when the bank collection was built, so it is never
            ' filled from a failed load.
            PopulateLUBanksCombo()
        End If

        PopulateCalculationMethodCombo()
        PopulateTaxCreditAwardCombo()


        'Get the company Divisions
        PopulateCompanyLinkedCombos(qgCompanyLinkedEntityEnum.qgCLEDivision, mlngPKCompany, cboDivision)

        'Get the company Departments
        PopulateCompanyLinkedCombos(qgCompanyLinkedEntityEnum.qgCLEDepartment, mlngPKCompany, cboDepartment)

        'Get the cost centres for a costed (job) system
        PopulateCompanyLinkedCombos(qgCompanyLinkedEntityEnum.qgCLEDepartment, mlngPKCompany, cboDepartmentCosting1)
        ' All five costing combos are filled with the same department list as cboDepartment.
        PopulateCompanyLinkedCombos(qgCompanyLinkedEntityEnum.qgCLEDepartment, mlngPKCompany, cboDepartmentCosting2)
        PopulateCompanyLinkedCombos(qgCompanyLinkedEntityEnum.qgCLEDepartment, mlngPKCompany, cboDepartmentCosting3)
        PopulateCompanyLinkedCombos(qgCompanyLinkedEntityEnum.qgCLEDepartment, mlngPKCompany, cboDepartmentCosting4)
        PopulateCompanyLinkedCombos(qgCompanyLinkedEntityEnum.qgCLEDepartment, mlngPKCompany, cboDepartmentCosting5)

        'Get the company Locations
        PopulateCompanyLinkedCombos(qgCompanyLinkedEntityEnum.qgCLELocation, mlngPKCompany, cboLocation)

        'Get the company Addition/Deduction codes
        PopulateCompanyLinkedCombos(qgCompanyLinkedEntityEnum.qgCLEAdditionDescription, mlngPKCompany, cboAdditionDescription)
        PopulateCompanyLinkedCombos(qgCompanyLinkedEntityEnum.qgCLEDeductionDescription, mlngPKCompany, cboDeductionDescription)

        'Get the company Pension Scheme names and add a '(None)' Option
        If PopulateCompanyLinkedCombos(qgCompanyLinkedEntityEnum.qgCLEPensionScheme, mlngPKCompany, _cboFundName_0) = False Then
            ' An item with ID -1 and text (None) is added only when the scheme lookup returns
            ' False. That gives the SelectedIndex = 0 below an item to select.
            _cboFundName_0.Items.Add(New DataItem(-1, "(None)"))

        End If
        If PopulateCompanyLinkedCombos(qgCompanyLinkedEntityEnum.qgCLEPensionScheme, mlngPKCompany, _cboFundName_1) = False Then
            _cboFundName_1.Items.Add(New DataItem(-1, "(None)"))
        End If
        ' Index 0 picks the first scheme, or (None) when the lookup failed. The scheme-type combo
        ' for each fund is then filled from that selection, with the two flag pairs swapped
        ' between the first and second fund.
        _cboFundName_0.SelectedIndex = 0
        PopulatePensionSchemeType(_cboSchemeType_0, _cboFundName_0, True, False)

        _cboFundName_1.SelectedIndex = 0
        PopulatePensionSchemeType(_cboSchemeType_1, _cboFundName_1, False, True)

        'Get the company Pension Scheme names for AE and add a '(None)' Option
        If PopulateCompanyLinkedCombos(qgCompanyLinkedEntityEnum.qgCLEAEPensionScheme, mlngPKCompany, cboAEFundName) = False Then
            ' The AE fund combo is set to index 0 only in the failure case. When the lookup
            ' succeeds, its selection is left as the fill left it.
            cboAEFundName.Items.Add(New DataItem(-1, "(None)"))
            cboAEFundName.SelectedIndex = 0
        End If


        'Create and fill the collection of tax districts and the combo
        PopulateTaxDistricts()
        PopulateTaxDistrictCombo()
        ' Index 0 needs the combo to hold at least one district after PopulateTaxDistrictCombo. On
        ' an empty combo this raises an error that goes to ErrLabel.
        cboTaxDistrict.SelectedIndex = 0


        'CalculationMethod - weekly/monthly
        cboWeeklyMonthly.Items.Add("Weekly")
        cboWeeklyMonthly.Items.Add("Monthly")
        ' Index 0 selects Weekly. cboLastPayPeriod is given index 0 without being filled here, so
        ' it relies on items it already holds.
        cboWeeklyMonthly.SelectedIndex = 0


        'Populate LastPayPeriod
        '---------------------------------
        cboLastPayPeriod.SelectedIndex = 0


        ' The same CompanyExtension lookup is repeated. If it returns False, bCosting keeps the
        ' value set during the addition-column setup.
        oExt = New clsCompanyExtensions
        'Only show the costings fields if the company is setup for costings

        If gobjVELRERIX.TorteTecSelectEntityByFK("CompanyExtension", "Company", gobjGlobalData.CurrentCompany.PKCompany, oExt, "") Then

            If oExt.Item(1).Costings = 1 Then
                bCosting = True
            Else
                bCosting = False
            End If
        End If

        'AE Groups - toggles
        PopulateAEGroups()
        PopulateAEGroupCombo()

        ' A selection is made only when the collection produced at least one item, so an empty
        ' list leaves the combo unselected without an error.
        If cboAEGroup.Items.Count > 0 Then
            cboAEGroup.SelectedIndex = 0
        End If

        'Payment Sources - toggles
        PopulatePaymentSources()
        PopulatePaymentSourceCombo()
        If cboPaymentSource.Items.Count > 0 Then
            cboPaymentSource.SelectedIndex = 0
        End If

        If bCosting Then
            'NEW - 2.27.1 - the initial population of these fields is down to the current employee's customer code/ billing rate code

            PopulateCustomerCombo()
            ' The selected customer's ID sets which billing rate codes are loaded. This relies on
            ' PopulateCustomerCombo leaving an item selected.
            xDataItem = cboCustomerCode.Items(cboCustomerCode.SelectedIndex)
            PopulateBillingRateCode(xDataItem.ID)

            cboCustomerCode.Visible = True
            cboBillingRateCode.Visible = True
            txtPayandBillRef.Visible = True

            lblPayandBill(0).Visible = True
            lblPayandBill(1).Visible = True
            lblPayandBill(2).Visible = True

        Else
            ' Without costing, the customer, billing rate and pay-and-bill reference controls and
            ' their three labels are all hidden.
            cboCustomerCode.Visible = False
            cboBillingRateCode.Visible = False
            txtPayandBillRef.Visible = False

            lblPayandBill(0).Visible = False
            lblPayandBill(1).Visible = False
            lblPayandBill(2).Visible = False
        End If


        ' GL codes and the department collection are loaded only for job costing, keyed by the
        ' current company's PK.
        If gobjGlobalData.Costing = qgCosting.qgCostingJob Then        'Populate the GLCodes if necessary
            PopulateGLCodeCombo()
            PopulateDepartments(gobjGlobalData.CurrentCompany.PKCompany)
        End If


        ' This runs after every combo and list view above has been set up, and only when an
        ' employee was matched in cboEmployee.
        If Me.cboEmployee.SelectedIndex >= 0 Then
            'Populate the employee record if they exist in the Employee Combo
            PopulateCurrentEmployee()
        End If

        Exit Sub

ErrLabel:
        With Err
            ' Only errors whose Source is "NORSAVEL", in any case, are renamed to this routine.
            ' Errors from other sources keep their own Source. The number and description are
            ' always passed on unchanged.
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.PopulateForm"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub

    ''' <summary>
    ''' Reloads the company's AE groups into mcolAEGroups, showing a wait cursor while doing so. Its
    ''' return value is the Boolean from the entity lookup, and PopulateAEGroupCombo then reads the
    ''' collection this leaves behind.
    ''' </summary>
    Private Function PopulateAEGroups() As Boolean

        On Error GoTo ErrLabel

        Dim intOldCursor As System.Windows.Forms.Cursor
        intOldCursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' A new, empty collection replaces the previous one on every call, so groups from an
        ' earlier company or call are not carried over.
        mcolAEGroups = Nothing
        mcolAEGroups = New clsAEGroups

        ' The lookup fills the collection by the Company foreign key of the current company, and
        ' its result becomes the function's return value.
        PopulateAEGroups = gobjVELRERIX.TorteTecSelectEntityByFK("AEGroup", "Company", gobjGlobalData.CurrentCompany.PKCompany, mcolAEGroups, "")


        ' The cursor saved on entry is put back on the normal exit path, after the lookup
        ' finishes.
        System.Windows.Forms.Cursor.Current = intOldCursor
        Exit Function

ErrLabel:
        With Err
            ' The error is raised again with its number and description unchanged. Its Source is
            ' renamed to this function only when it is NORSAVEL, compared case-insensitively.
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.PopulateAEGroups"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With


    End Function

    ''' <summary>
    ''' Works the same way as PopulateAEGroups, but for payment sources. It rebuilds
    ''' mcolPaymentSources for the current company, and PopulatePaymentSourceCombo fills the combo
    ''' from that collection afterwards.
    ''' </summary>
    Private Function PopulatePaymentSources() As Boolean

        On Error GoTo ErrLabel

        Dim intOldCursor As System.Windows.Forms.Cursor
        intOldCursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        mcolPaymentSources = Nothing
        mcolPaymentSources = New clsPaymentSources

        ' The Boolean returned by the PaymentSource lookup becomes this function's result. An
        ' error is raised to the caller instead of returning False.
        PopulatePaymentSources = gobjVELRERIX.TorteTecSelectEntityByFK("PaymentSource", "Company", gobjGlobalData.CurrentCompany.PKCompany, mcolPaymentSources, "")


        System.Windows.Forms.Cursor.Current = intOldCursor
        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.PopulatePaymentSources"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With


    End Function

#End Region

End Class
