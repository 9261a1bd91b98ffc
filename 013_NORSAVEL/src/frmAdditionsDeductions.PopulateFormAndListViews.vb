' Sets up and fills the additions/deductions form. PopulateForm runs once: it records the keys of
' the "(None)" customer and "(None)" billing rate, lays out the columns of the two headerless list
' views, and fills the company, GL code, department and payment type combos.
' PopulateCurrentCompanyDetails acts on the company picked in cboCompany. It stores the user's
' link to that company and the company itself in gobjGlobalData, switches the umbrella/CIS
' controls, and then refills both list views. Each list filler writes subitems in the same order
' as PopulateForm adds columns, so the two must be changed together. Each routine's error handler
' renames a "NORSAVEL" Err.Source to its own name and re-raises.
Option Strict Off
Option Explicit On
Imports VELRERIX
Partial Friend Class frmAdditionsDeductions
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets up the form before any company data is shown. It fills no list rows itself; rows come
    ''' from PopulateCurrentCompanyDetails. The combos are filled in a fixed order: company combo,
    ''' then GL codes, then departments for whichever company is selected after the company combo
    ''' has been filled, then payment types.
    ''' </summary>
    Private Sub PopulateForm()

        On Error GoTo PROC_ERR

        Dim objTempAdditionListViewItem As ListViewItem
        Dim objCustomers As clsCustomers
        Dim objCustomer As clsCustomer
        Dim objBillingRates As clsBillingRates
        Dim objBillingRate As clsBillingRate
        Dim objItemHeader As ColumnHeader
        Dim rsTemp As ADODB.Recordset
        Dim lngDataItemIndex As Integer
        Dim objDataItem As DataItem
        Dim lngCurrentCompanyID As Integer

        ' A calculation type of 2 shows the umbrella expenses label and checkbox in place of the
        ' CIS materials label. The same test decides what column 8 of the additions list holds.
        ' The checkbox's top is set from 4380 twips converted to pixels.
        If gobjGlobalData.CurrentCompany.CalculationType = 2 Then
            lblUmbrellaExpenses.Visible = True
            lblCISMatl.Visible = False
            chkUmbrellaExp.Visible = True
            chkUmbrellaExp.Top = TwipsToPixelsYNET(4380)
        Else
            lblCISMatl.Visible = True
            lblUmbrellaExpenses.Visible = False
            chkUmbrellaExp.Visible = False
        End If

        ' Only key fields are fetched (qgFieldsSelectKey). The loop keeps the key of the first
        ' customer whose code is exactly "(None)". If the select returns False or no code matches,
        ' mlngKCustomerNone keeps whatever value it already had.
        objCustomers = New clsCustomers
        With gobjVELRERIX
            If .TorteTecSelectEntities("Customer", clsQTACBL.TorteTecFieldSelectionEnum.qgFieldsSelectKey, objCustomers) Then
                'find the None Customer
                For Each objCustomer In objCustomers.CollectionObj
                    If objCustomer.CustomerCode = "(None)" Then
                        mlngKCustomerNone = objCustomer.PKCustomer
                        Exit For
                    End If
                Next
            End If
        End With

        ' Same lookup for billing rates: the first rate with code "(None)" sets
        ' mlngKBillingRateNone, and it is left unchanged when nothing matches or the select fails.
        objBillingRates = New clsBillingRates
        With gobjVELRERIX
            If .TorteTecSelectEntities("BillingRate", clsQTACBL.TorteTecFieldSelectionEnum.qgFieldsSelectKey, objBillingRates) Then
                For Each objBillingRate In objBillingRates.CollectionObj
                    If objBillingRate.RateCode = "(None)" Then
                        mlngKBillingRateNone = objBillingRate.PKBillingRate
                        Exit For
                    End If
                Next
            End If
        End With

        ' Additions list: detail view with grid lines and no visible header row, so the column
        ' header text stays empty. Widths are given in twips and converted to pixels. Columns 0 to
        ' 16 are always created, and column 17 (department) is added only under job costing.
        ' PopulateAdditionListView adds subitems in this same order, so inserting or moving a
        ' column here needs the matching subitem change there.
        With lvwAddition
            .View = System.Windows.Forms.View.Details
            .GridLines = True
            .HeaderStyle = ColumnHeaderStyle.None

            'create fields - each field in one/two separate lists
            'column headers - can't have column header text longer than field size -
            'so replace
            'Additions/Deductions type names with something meaningful

            'field 0 - addition/deduction name
            objItemHeader = .Columns.Add("")
            objItemHeader.Width = TwipsToPixelsXNET(2805)

            'field 1 - short name
            objItemHeader = .Columns.Add("")
            objItemHeader.Width = TwipsToPixelsXNET(850)

            'field 2 - Tax
            objItemHeader = .Columns.Add("")
            objItemHeader.Width = TwipsToPixelsXNET(329)

            'field 3 - NIC
            objItemHeader = .Columns.Add("")
            objItemHeader.Width = TwipsToPixelsXNET(329)

            'field 4 - Pension
            objItemHeader = .Columns.Add("")
            objItemHeader.Width = TwipsToPixelsXNET(329)

            'field 5 - GrossUp
            objItemHeader = .Columns.Add("")
            objItemHeader.Width = TwipsToPixelsXNET(329)

            'field 6 - Holiday
            objItemHeader = .Columns.Add("")
            objItemHeader.Width = TwipsToPixelsXNET(329)

            'field 7 - Holiday credits
            objItemHeader = .Columns.Add("")
            objItemHeader.Width = TwipsToPixelsXNET(329)

            'field 8 - Umbrella Expense
            'field 8 - CIS Dedn

            objItemHeader = .Columns.Add("")
            ' Column 8 holds either the umbrella expense flag or the CIS deduction flag;
            ' PopulateAdditionListView picks which one from the current company's calculation
            ' type.
            objItemHeader.Width = TwipsToPixelsXNET(329)

            'field 9 - Variable
            objItemHeader = .Columns.Add("")
            objItemHeader.Width = TwipsToPixelsXNET(329)

            'field 10 - Attachable earnings
            objItemHeader = .Columns.Add("")
            objItemHeader.Width = TwipsToPixelsXNET(329)

            'field 11 - Qualifying Earnings
            objItemHeader = .Columns.Add("")
            objItemHeader.Width = TwipsToPixelsXNET(329)

            'field 12 - Optional Rate
            objItemHeader = .Columns.Add("")
            objItemHeader.Width = TwipsToPixelsXNET(1400)
            ' The numeric columns (optional rate, multiplier, payslip priority) are right-aligned
            ' so their digits line up.
            objItemHeader.TextAlign = HorizontalAlignment.Right

            'field 13 - Multiplier
            objItemHeader = .Columns.Add("")
            objItemHeader.Width = TwipsToPixelsXNET(810)
            objItemHeader.TextAlign = HorizontalAlignment.Right

            'field 14 - General Ledger Code
            objItemHeader = .Columns.Add("")
            objItemHeader.Width = TwipsToPixelsXNET(1544)

            'field 15 - Payslip Priority
            objItemHeader = .Columns.Add("")
            objItemHeader.Width = TwipsToPixelsXNET(500)
            objItemHeader.TextAlign = HorizontalAlignment.Right

            ' field 16 - Payment Type
            objItemHeader = .Columns.Add("")
            objItemHeader.Width = TwipsToPixelsXNET(1200)

            ' The department column exists only under job costing. Both list fillers test the same
            ' flag before adding a department subitem, so the column and the cell appear or
            ' disappear together.
            If gobjGlobalData.Costing = qgCosting.qgCostingJob Then
                'field 17 - Department code
                objItemHeader = .Columns.Add("")
                objItemHeader.Width = TwipsToPixelsXNET(1800)
            End If

        End With

        'Deductions
        With lvwDeduction
            ' Deductions list: 11 fixed columns (0 to 10). Compared with additions it has no
            ' gross-up, umbrella/CIS, variable, attachable, optional rate, multiplier or payment
            ' type columns, and it adds a BACS deduction column. Its subitem order in
            ' PopulateDeductionListView must match.
            .View = System.Windows.Forms.View.Details
            .GridLines = True
            .HeaderStyle = ColumnHeaderStyle.None

            'create fields - each field in one/two separate lists
            'column headers - can't have column header text longer than field size -
            'so replace
            'Additions/Deductions type names with something meaningful

            'field 0 - addition/deduction name
            objItemHeader = .Columns.Add("")
            objItemHeader.Width = TwipsToPixelsXNET(2805)

            'field 1 - short name
            objItemHeader = .Columns.Add("")
            objItemHeader.Width = TwipsToPixelsXNET(900)

            'field 2 - Tax
            objItemHeader = .Columns.Add("")
            objItemHeader.Width = TwipsToPixelsXNET(330)

            'field 3 - NIC
            objItemHeader = .Columns.Add("")
            objItemHeader.Width = TwipsToPixelsXNET(330)

            'field 4 - Pension
            objItemHeader = .Columns.Add("")
            objItemHeader.Width = TwipsToPixelsXNET(330)

            'field 5 - Holiday
            objItemHeader = .Columns.Add("")
            objItemHeader.Width = TwipsToPixelsXNET(330)

            'field 6 - Holiday credits
            objItemHeader = .Columns.Add("")
            objItemHeader.Width = TwipsToPixelsXNET(330)

            'field 7 - Qualifying Earnings
            objItemHeader = .Columns.Add("")
            objItemHeader.Width = TwipsToPixelsXNET(330)

            'field 8 - General Ledger Code
            objItemHeader = .Columns.Add("")
            objItemHeader.Width = TwipsToPixelsXNET(2350)

            'field 9 - Payslip Priority
            objItemHeader = .Columns.Add("")
            objItemHeader.Width = TwipsToPixelsXNET(700)
            objItemHeader.TextAlign = HorizontalAlignment.Right

            'field 10 - BACS deduction
            objItemHeader = .Columns.Add("")
            objItemHeader.Width = TwipsToPixelsXNET(300)

            If gobjGlobalData.Costing = qgCosting.qgCostingJob Then
                'field 11 - Department code
                objItemHeader = .Columns.Add("")
                objItemHeader.Width = TwipsToPixelsXNET(1800)
            End If

        End With

        ' A new recordset is passed with the combo to PopulateCompanyComboFaster, which fills
        ' cboCompany.
        rsTemp = New ADODB.Recordset

        PopulateCompanyComboFaster(cboCompany, rsTemp)

        PopulateGLCodeCombo()

        ' Departments are loaded only when the company combo ended up with a selection. The
        ' selected DataItem's ID is the company key. When the combo is empty, the department list
        ' is not filled here.
        If cboCompany.SelectedIndex >= 0 Then

            lngDataItemIndex = cboCompany.SelectedIndex
            objDataItem = cboCompany.Items.Item(lngDataItemIndex)
            lngCurrentCompanyID = objDataItem.ID

            PopulateDepartments(lngCurrentCompanyID)

        End If

        PopulatePaymentTypes()

        On Error GoTo 0
        Exit Sub

PROC_ERR:
        With Err
            ' A Source of "NORSAVEL", compared without regard to case, is replaced with this
            ' procedure's name before re-raising. Any other Source set deeper down is passed on
            ' unchanged.
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmAdditionsDeductions.PopulateForm"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub

    ''' <summary>
    ''' Fills cboCompany with one DataItem per company the current user has view permission for.
    ''' Each item is built from the company key (as a string) and the company name. The first item
    ''' is selected when any exist. The wait cursor is shown during the load and restored
    ''' afterwards. If the company select fails, a message is shown and the combo is left as it was.
    ''' Its error handler labels errors as "frmAdditionsDeductions.PopulateCompanyCombo".
    ''' </summary>
    Private Sub xPopulateCompanyCombo()

        On Error GoTo PROC_ERR

        Dim objCompanys As clsCompanys
        Dim objCompany As clsCompany
        Dim objNewListItem As DataItem
        Dim lngOldMousePointer As System.Windows.Forms.Cursor
        Dim blnOK As Boolean
        Dim lngCurrentUniqueCompanyID As Integer

        lngOldMousePointer = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        objCompanys = New clsCompanys

        'get all companys that link to company
        If gobjVELRERIX.TorteTecSelectCompanies(objCompanys) Then

            'get all Companys
            With cboCompany
                ' The combo is cleared first so that repeat calls replace the list instead of
                ' appending to it.
                .Items.Clear()
                For Each objCompany In objCompanys.CollectionObj
                    With objCompany
                        If UserHasCompanyViewPermissions(gobjGlobalData.CurrentUser.PKUser, .PKCompany) Then
                            objNewListItem = New DataItem(CStr(objCompany.PKCompany), objCompany.CompanyName)
                            cboCompany.Items.Add(objNewListItem)
                        End If
                    End With
                Next
                'Select first item in list
                If .Items.Count > 0 Then
                    .SelectedIndex = 0
                End If
            End With

        Else
            'Couldn't get list of Companys
            DisplayInformationMessage("Couldn't obtain list of Companies")
        End If

        System.Windows.Forms.Cursor.Current = lngOldMousePointer

        On Error GoTo 0
        Exit Sub

PROC_ERR:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmAdditionsDeductions.PopulateCompanyCombo"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub


    ''' <summary>
    ''' Rebuilds lvwAddition from the given company's additions. The result of the select at the
    ''' start is overwritten before returning, so the function returns True whenever it reaches its
    ''' end. Any failure is raised through PROC_ERR instead of being returned as False.
    ''' </summary>
    Private Function PopulateAdditionListView(ByVal vlngPKCompany As Integer) As Boolean

        On Error GoTo PROC_ERR

        Dim blnOK As Boolean

        Dim objAdditionDeductions As clsAdditionDeductions
        Dim objAdditionDeduction As clsAdditionDeduction
        Dim objDepartments As clsDepartments
        Dim objDepartment As clsDepartment
        Dim lngLoop As Integer
        Dim lngNoOfAdditions As Integer
        Dim lngOldMousePointer As System.Windows.Forms.Cursor
        Dim objTempAdditionListViewItem As ListViewItem
        Dim objTempAdditionDetailsSubItem As ListViewItem.ListViewSubItem
        Dim strCurrentGLCode As String

        blnOK = False

        lngOldMousePointer = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        'Get all additions and deductions for this company
        objAdditionDeductions = New clsAdditionDeductions

        blnOK = gobjVELRERIX.TorteTecSelectAdditionsForCompany(vlngPKCompany, objAdditionDeductions)

        With lvwAddition
            ' The list is hidden while it is rebuilt and shown again after the loop. Items are
            ' cleared first so that choosing another company replaces the rows instead of adding
            ' to them.
            .Visible = False
            .Items.Clear()
            .FullRowSelect = True

            lngNoOfAdditions = 0
            ' The collection is indexed from 1 to Count. An empty collection skips the loop and
            ' leaves the list empty.
            For lngLoop = 1 To objAdditionDeductions.Count

                'Only load Additions and if not Salary Exchange and if  display is true
                If objAdditionDeductions(lngLoop).Addition And objAdditionDeductions(lngLoop).Modifiable And Not objAdditionDeductions(lngLoop).SalaryExchange And objAdditionDeductions(lngLoop).Display Then

                    lngNoOfAdditions = lngNoOfAdditions + 1

                    'add to list
                    'add item
                    objTempAdditionListViewItem = New ListViewItem(Trim(objAdditionDeductions(lngLoop).Description))
                    ' The row's Tag holds the record's primary key as a string. The row text is
                    ' the trimmed description.
                    objTempAdditionListViewItem.Tag = CStr(objAdditionDeductions(lngLoop).PKAdditionDeduction)

                    'add itemdetails
                    'addition/deduction Short Name
                    objTempAdditionDetailsSubItem = objTempAdditionListViewItem.SubItems.Add("")
                    ' An empty short name is written as a single space. In the flag columns below,
                    ' a true flag writes "Y" and a false flag leaves the cell as an empty string.
                    If Len(objAdditionDeductions(lngLoop).ShortDesc) > 0 Then
                        objTempAdditionDetailsSubItem.Text = objAdditionDeductions(lngLoop).ShortDesc
                    Else
                        objTempAdditionDetailsSubItem.Text = " "
                    End If

                    'Tax
                    objTempAdditionDetailsSubItem = objTempAdditionListViewItem.SubItems.Add("")
                    If objAdditionDeductions(lngLoop).Tax Then
                        objTempAdditionDetailsSubItem.Text = "Y"
                    End If

                    'NIC
                    objTempAdditionDetailsSubItem = objTempAdditionListViewItem.SubItems.Add("")
                    If objAdditionDeductions(lngLoop).NIC Then
                        objTempAdditionDetailsSubItem.Text = "Y"
                    End If

                    'pension
                    objTempAdditionDetailsSubItem = objTempAdditionListViewItem.SubItems.Add("")
                    If objAdditionDeductions(lngLoop).Pension Then
                        objTempAdditionDetailsSubItem.Text = "Y"
                    End If

                    'Gross Up
                    objTempAdditionDetailsSubItem = objTempAdditionListViewItem.SubItems.Add("")
                    If objAdditionDeductions(lngLoop).GrossUp Then
                        objTempAdditionDetailsSubItem.Text = "Y"
                    End If

                    'Holiday
                    objTempAdditionDetailsSubItem = objTempAdditionListViewItem.SubItems.Add("")
                    If objAdditionDeductions(lngLoop).Holiday Then
                        objTempAdditionDetailsSubItem.Text = "Y"
                    End If

                    'Holiday Credits
                    objTempAdditionDetailsSubItem = objTempAdditionListViewItem.SubItems.Add("")
                    If objAdditionDeductions(lngLoop).HolidayCredits Then
                        objTempAdditionDetailsSubItem.Text = "Y"
                    End If

                    'Umbrella Expense/CIS Dedn
                    objTempAdditionDetailsSubItem = objTempAdditionListViewItem.SubItems.Add("")
                    ' The calculation type is read from gobjGlobalData.CurrentCompany.
                    ' PopulateCurrentCompanyDetails sets that to the selected company before
                    ' calling this, so column 8 follows that company's type.
                    If gobjGlobalData.CurrentCompany.CalculationType = 2 Then
                        If objAdditionDeductions(lngLoop).UmbrellaExp Then
                            objTempAdditionDetailsSubItem.Text = "Y"
                        End If
                    Else
                        If objAdditionDeductions(lngLoop).CISDedn Then
                            objTempAdditionDetailsSubItem.Text = "Y"
                        End If
                    End If

                    'Variable
                    objTempAdditionDetailsSubItem = objTempAdditionListViewItem.SubItems.Add("")
                    If objAdditionDeductions(lngLoop).Var Then
                        objTempAdditionDetailsSubItem.Text = "Y"
                    End If

                    'Attachable earnings
                    objTempAdditionDetailsSubItem = objTempAdditionListViewItem.SubItems.Add("")
                    If objAdditionDeductions(lngLoop).AttachableEarnings Then
                        objTempAdditionDetailsSubItem.Text = "Y"
                    End If

                    'Qualifying earnings
                    objTempAdditionDetailsSubItem = objTempAdditionListViewItem.SubItems.Add("")
                    If objAdditionDeductions(lngLoop).QualifyingEarnings Then
                        objTempAdditionDetailsSubItem.Text = "Y"
                    End If
                    'Optional Rate
                    objTempAdditionDetailsSubItem = objTempAdditionListViewItem.SubItems.Add("")
                    ' A zero rate is shown as a single space. Any other value is converted to a
                    ' string and passed to FormatString with a pattern of four decimal places.
                    If (objAdditionDeductions(lngLoop).OptionalRate = 0) Then
                        objTempAdditionDetailsSubItem.Text = " "
                    Else
                        objTempAdditionDetailsSubItem.Text = FormatString(CStr(objAdditionDeductions(lngLoop).OptionalRate), "###################0.0000")
                    End If

                    'Multiplier
                    objTempAdditionDetailsSubItem = objTempAdditionListViewItem.SubItems.Add("")
                    ' Multiplier is handled the same way: zero shows as a space, and other values
                    ' are passed with the pattern "##.0000".
                    If (objAdditionDeductions(lngLoop).Multiplier = 0) Then
                        objTempAdditionDetailsSubItem.Text = " "
                    Else
                        objTempAdditionDetailsSubItem.Text = FormatString(CStr(objAdditionDeductions(lngLoop).Multiplier), "##.0000")
                    End If
                    'General Ledger
                    objTempAdditionDetailsSubItem = objTempAdditionListViewItem.SubItems.Add("")
                    ' The cell text is the GL code returned by PopulateCurrentGLCode for the
                    ' record's ledger key. The cell's Tag keeps the raw key as a string, so the
                    ' key can be read back without parsing the text.
                    strCurrentGLCode = PopulateCurrentGLCode(objAdditionDeductions(lngLoop).FKGeneralLedger)
                    objTempAdditionDetailsSubItem.Text = strCurrentGLCode
                    objTempAdditionDetailsSubItem.Tag = CStr(objAdditionDeductions(lngLoop).FKGeneralLedger)

                    'PayslipPriority
                    objTempAdditionDetailsSubItem = objTempAdditionListViewItem.SubItems.Add("")
                    ' A payslip priority of -1 is shown as a blank (single space). Any other value
                    ' is shown as its number.
                    If objAdditionDeductions(lngLoop).PayslipPriority = -1 Then
                        objTempAdditionDetailsSubItem.Text = " "
                    Else
                        objTempAdditionDetailsSubItem.Text = CStr(objAdditionDeductions(lngLoop).PayslipPriority)
                    End If


                    'Payment Type
                    objTempAdditionDetailsSubItem = objTempAdditionListViewItem.SubItems.Add("")

                    ' Payment type 0 shows "None" with Tag "0". Any other value takes its display
                    ' text from GetPaymentTypeConstantFromEnum and stores CStr of the value in the
                    ' Tag.
                    If objAdditionDeductions(lngLoop).enmPaymentType = 0 Then
                        objTempAdditionDetailsSubItem.Text = "None"
                        objTempAdditionDetailsSubItem.Tag = CStr(0)
                    Else
                        objTempAdditionDetailsSubItem.Text = GalneRen.Payroll.EnumConversion.clsEnumConversion.GetPaymentTypeConstantFromEnum(objAdditionDeductions(lngLoop).enmPaymentType)
                        objTempAdditionDetailsSubItem.Tag = CStr(objAdditionDeductions(lngLoop).enmPaymentType)
                    End If

                    'Department
                    If gobjGlobalData.Costing = qgCosting.qgCostingJob Then
                        objDepartments = New clsDepartments
                        With gobjVELRERIX
                            If .TorteTecSelectEntity("Department", objAdditionDeductions(lngLoop).FKDepartment, objDepartments) Then
                                objTempAdditionDetailsSubItem = objTempAdditionListViewItem.SubItems.Add("")
                                If objDepartments(1).DepartmentName = "" Then
                                    objTempAdditionDetailsSubItem.Text = " "
                                    objTempAdditionDetailsSubItem.Tag = CStr(objDepartments(1).PKDepartment)
                                Else
                                    objTempAdditionDetailsSubItem.Text = objDepartments(1).DepartmentName
                                    objTempAdditionDetailsSubItem.Tag = CStr(objDepartments(1).PKDepartment)
                                End If
                            End If
                        End With
                    End If

                    .Items.Add(objTempAdditionListViewItem)

                End If

            Next lngLoop
            .Visible = True

            ' Puts the focus on the first row when the list is not empty. This sets focus only; it
            ' does not select the row.
            If .Items.Count > 0 Then .FocusedItem = .Items(0)

        End With

        ' The cursor saved at the start is restored only on this normal exit path.
        System.Windows.Forms.Cursor.Current = lngOldMousePointer

        objAdditionDeductions = Nothing
        objTempAdditionListViewItem = Nothing
        objTempAdditionDetailsSubItem = Nothing

        blnOK = True

        PopulateAdditionListView = blnOK

        On Error GoTo 0
        Exit Function

PROC_ERR:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmAdditionsDeductions.PopulateAdditionListView"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Rebuilds lvwDeduction from the given company's deductions, following the same pattern as
    ''' PopulateAdditionListView, including returning True whenever it reaches its end. The row
    ''' filter here checks only that the record is not an addition and is modifiable. There is no
    ''' salary exchange or display test.
    ''' </summary>
    Private Function PopulateDeductionListView(ByVal vlngPKCompany As Integer) As Boolean

        On Error GoTo PROC_ERR

        Dim blnOK As Boolean

        Dim objAdditionDeductions As clsAdditionDeductions
        Dim objAdditionDeduction As clsAdditionDeduction
        Dim objDepartments As clsDepartments
        Dim objDepartment As clsDepartment
        Dim lngLoop As Integer
        Dim lngNoOfDeductions As Integer
        Dim lngOldMousePointer As System.Windows.Forms.Cursor
        Dim objTempDeductionListViewItem As ListViewItem
        Dim objTempDeductionDetailsSubItem As ListViewItem.ListViewSubItem
        Dim strCurrentGLCode As String

        blnOK = False

        lngOldMousePointer = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        'Get all additions and deductions
        objAdditionDeductions = New clsAdditionDeductions
        blnOK = gobjVELRERIX.TorteTecSelectDeductionsForCompany(vlngPKCompany, objAdditionDeductions)

        With lvwDeduction
            ' The list is hidden and cleared before rebuilding, so repeat calls replace the rows.
            ' An empty collection leaves the list empty.
            .Visible = False
            .Items.Clear()
            .FullRowSelect = True

            lngNoOfDeductions = 0
            For lngLoop = 1 To objAdditionDeductions.Count

                'Only load Deductions
                If Not objAdditionDeductions(lngLoop).Addition And objAdditionDeductions(lngLoop).Modifiable Then

                    lngNoOfDeductions = lngNoOfDeductions + 1

                    'add to list
                    'add item
                    objTempDeductionListViewItem = New ListViewItem(Trim(objAdditionDeductions(lngLoop).Description))
                    ' The Tag holds the deduction's primary key as a string. Flag columns write
                    ' "Y" when the flag is true and stay empty otherwise.
                    objTempDeductionListViewItem.Tag = CStr(objAdditionDeductions(lngLoop).PKAdditionDeduction)

                    'add itemdetails
                    'addition/deduction Short Name
                    objTempDeductionDetailsSubItem = objTempDeductionListViewItem.SubItems.Add("")
                    If Len(objAdditionDeductions(lngLoop).ShortDesc) > 0 Then
                        objTempDeductionDetailsSubItem.Text = objAdditionDeductions(lngLoop).ShortDesc
                    Else
                        objTempDeductionDetailsSubItem.Text = " "
                    End If

                    'Tax
                    objTempDeductionDetailsSubItem = objTempDeductionListViewItem.SubItems.Add("")
                    If objAdditionDeductions(lngLoop).Tax Then
                        objTempDeductionDetailsSubItem.Text = "Y"
                    End If

                    'NIC
                    objTempDeductionDetailsSubItem = objTempDeductionListViewItem.SubItems.Add("")
                    If objAdditionDeductions(lngLoop).NIC Then
                        objTempDeductionDetailsSubItem.Text = "Y"
                    End If

                    'Pension
                    objTempDeductionDetailsSubItem = objTempDeductionListViewItem.SubItems.Add("")
                    If objAdditionDeductions(lngLoop).Pension Then
                        objTempDeductionDetailsSubItem.Text = "Y"
                    End If

                    'Holiday
                    objTempDeductionDetailsSubItem = objTempDeductionListViewItem.SubItems.Add("")
                    If objAdditionDeductions(lngLoop).Holiday Then
                        objTempDeductionDetailsSubItem.Text = "Y"
                    End If

                    'Holiday Credits
                    objTempDeductionDetailsSubItem = objTempDeductionListViewItem.SubItems.Add("")
                    If objAdditionDeductions(lngLoop).HolidayCredits Then
                        objTempDeductionDetailsSubItem.Text = "Y"
                    End If

                    'Qualifying Earnings
                    objTempDeductionDetailsSubItem = objTempDeductionListViewItem.SubItems.Add("")
                    If objAdditionDeductions(lngLoop).QualifyingEarnings Then
                        objTempDeductionDetailsSubItem.Text = "Y"
                    End If

                    'General Ledger
                    objTempDeductionDetailsSubItem = objTempDeductionListViewItem.SubItems.Add("")
                    ' As in the additions list, the text is the resolved GL code and the Tag keeps
                    ' the raw ledger key.
                    strCurrentGLCode = PopulateCurrentGLCode(objAdditionDeductions(lngLoop).FKGeneralLedger)
                    objTempDeductionDetailsSubItem.Text = strCurrentGLCode
                    objTempDeductionDetailsSubItem.Tag = CStr(objAdditionDeductions(lngLoop).FKGeneralLedger)

                    'PayslipPriority
                    objTempDeductionDetailsSubItem = objTempDeductionListViewItem.SubItems.Add("")
                    ' A priority of -1 is shown as a space.
                    If objAdditionDeductions(lngLoop).PayslipPriority = -1 Then
                        objTempDeductionDetailsSubItem.Text = " "
                    Else
                        objTempDeductionDetailsSubItem.Text = CStr(objAdditionDeductions(lngLoop).PayslipPriority)
                    End If

                    'BACS deduction
                    objTempDeductionDetailsSubItem = objTempDeductionListViewItem.SubItems.Add("")
                    If objAdditionDeductions(lngLoop).BACSDeduction Then
                        objTempDeductionDetailsSubItem.Text = "Y"
                    End If

                    'Department
                    If gobjGlobalData.Costing = qgCosting.qgCostingJob Then
                        objDepartments = New clsDepartments
                        With gobjVELRERIX
                            If .TorteTecSelectEntity("Department", objAdditionDeductions(lngLoop).FKDepartment, objDepartments) Then
                                objTempDeductionDetailsSubItem = objTempDeductionListViewItem.SubItems.Add("")
                                If objDepartments(1).DepartmentName = "" Then
                                    objTempDeductionDetailsSubItem.Text = " "
                                    objTempDeductionDetailsSubItem.Tag = CStr(objDepartments(1).PKDepartment)
                                Else
                                    objTempDeductionDetailsSubItem.Text = objDepartments(1).DepartmentName
                                    objTempDeductionDetailsSubItem.Tag = CStr(objDepartments(1).PKDepartment)
                                End If
                            End If
                        End With
                    End If

                    .Items.Add(objTempDeductionListViewItem)


                End If

            Next lngLoop
            .Visible = True

            ' Gives focus to the first deduction row without selecting it.
            If .Items.Count > 0 Then .FocusedItem = .Items(0)

        End With

        System.Windows.Forms.Cursor.Current = lngOldMousePointer

        objAdditionDeductions = Nothing
        objTempDeductionListViewItem = Nothing
        objTempDeductionDetailsSubItem = Nothing

        blnOK = True

        PopulateDeductionListView = blnOK

        On Error GoTo 0
        Exit Function

PROC_ERR:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmAdditionsDeductions.PopulateDeductionListView"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Refreshes everything that depends on the company chosen in cboCompany. It does nothing when
    ''' no item is selected. The steps run in a fixed order: user link, company record and
    ''' umbrella/CIS controls, then both list views, then the current addition and deduction.
    ''' </summary>
    Private Function PopulateCurrentCompanyDetails() As Boolean

        On Error GoTo PROC_ERR

        Dim lngDataItemIndex As Integer
        Dim objDataItem As DataItem
        Dim lngCurrentCompanyID As Integer
        Dim objUserCompanys As clsUserCompanys
        Dim objUserCompany As clsUserCompany
        Dim objCompanys As clsCompanys
        Dim objCompany As clsCompany

        If cboCompany.SelectedIndex >= 0 Then

            lngDataItemIndex = cboCompany.SelectedIndex
            objDataItem = cboCompany.Items.Item(lngDataItemIndex)
            lngCurrentCompanyID = objDataItem.ID

            'need to save user company data in one global usercompany var
            'so that link & alter user company permission can find appropriate type of link
            objUserCompanys = New clsUserCompanys
            ' The return value of the select is not checked. The loop stores the first
            ' user-company link whose user key equals the current user's. If none matches,
            ' CurrentUserCompany keeps its previous value.
            With gobjVELRERIX
                .TorteTecSelectUserCompanysForCompany(lngCurrentCompanyID, objUserCompanys)
                For Each objUserCompany In objUserCompanys.CollectionObj
                    If objUserCompany.FKUser = gobjGlobalData.CurrentUser.PKUser Then
                        gobjGlobalData.CurrentUserCompany = objUserCompany
                        Exit For
                    End If
                Next
            End With

            'Used to check current company's calculation type
            'Need to check if umbrella expenses should be visible.
            objCompanys = New clsCompanys
            With gobjVELRERIX
                ' This is the same umbrella/CIS switch as in PopulateForm, but it reads the
                ' calculation type from the freshly fetched company rather than from the global
                ' current company.
                If .TorteTecSelectEntity("Company", lngCurrentCompanyID, objCompanys) Then
                    If objCompanys(1).CalculationType = 2 Then
                        lblUmbrellaExpenses.Visible = True
                        lblCISMatl.Visible = False
                        chkUmbrellaExp.Visible = True
                        chkUmbrellaExp.Top = TwipsToPixelsYNET(4380)
                    Else
                        lblCISMatl.Visible = True
                        lblUmbrellaExpenses.Visible = False
                        chkUmbrellaExp.Visible = False
                    End If
                End If
            End With

            ' The global current company must be set before the lists are filled, because
            ' PopulateAdditionListView reads its calculation type to fill column 8. Moving this
            ' line after the list calls would fill that column using the previously selected
            ' company's type.
            gobjGlobalData.CurrentCompany = objCompanys(1)

            'Used to populate Addition and Deduction lists
            PopulateAdditionListView(lngCurrentCompanyID)
            PopulateDeductionListView(lngCurrentCompanyID)
            PopulateCurrentAddition()
            PopulateCurrentDeduction()

        End If

        On Error GoTo 0
        Exit Function

PROC_ERR:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmAdditionsDeductions.PopulateCurrentCompanyDetails"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

End Class
