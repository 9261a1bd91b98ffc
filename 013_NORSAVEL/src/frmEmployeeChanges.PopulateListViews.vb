' Fills the employee-changes form's pay history, addition and deduction list views and its
' previous-employment and department-costing controls from the form's record collections
' (mcolPayHistorys, mcolEmployeeAdditions, mcolEmployeeDeductions, mcolPreviousEmployments,
' mcolDepartmentCostings). The list builders clear their list view, hide it while rows are
' inserted in collection order, then show it again and focus the first row. Lookups through
' gobjVELRERIX turn foreign keys into display text such as pay frequency names and addition or
' deduction flags. The primary keys needed later are stored in Tag properties. Each routine
' re-raises any error to its caller, so a failure propagates rather than coming back as False.
Option Strict Off
Imports VELRERIX
Partial Friend Class frmEmployeeChanges
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds one lvwPayHistory row per pay history record, in collection order, and marks the
    ''' current pay rate's row with an icon. The pay frequency lookup table is read once before the
    ''' loop. If that read fails, the list is left untouched, but the function still returns True.
    ''' </summary>
    Private Function PopulatePayHistoryListView() As Boolean

        '-----------------------------------------------------------------------------------------------
        ' Procedure   : PopulatePayHistoryListView
        '
        ' Description : Copy every pay history record in mcolPayHistorys to the next item in the
        '               lvwPayHistory ListView.
        '
        ' Returns     : True if successful, False otherwise.
        '-----------------------------------------------------------------------------------------------
        Dim bTempUmbrella As Boolean = False
        ' Lookup table of every pay frequency, used to turn each record's FKPayFrequency into its
        ' display name.
        Dim colSysPayFreqs As VELRERIX.clsLUPayFrequencys
        Dim dteEffDate As Date
        Dim lngCurrentItem As Integer
        Dim lngIndex As Integer
        ' Holds the cursor in effect on entry, so it can be restored once the rows are built.
        Dim crsrWait As System.Windows.Forms.Cursor
        ' Primary key of the record that ReturnCurrentPayRatePK picks as current; the row with the
        ' matching PKPayHistory gets the icon.
        Dim lngPayHistoryPK As Integer
        Dim objColumnHeader As System.Windows.Forms.ColumnHeader
        Dim objListItem As System.Windows.Forms.ListViewItem
        Dim objPayFreq As VELRERIX.clsLUPayFrequency
        Dim objSubItem As System.Windows.Forms.ListViewItem.ListViewSubItem
        Const PROCEDURE_NAME As String = "PopulatePayHistoryListView" 'Usage: <ModuleName>.<PROCEDURE_NAME>
        Dim strPayFrequency As String = ""

        On Error GoTo ErrLabel

        PopulatePayHistoryListView = False

        ' The wait cursor shows while rows are built. It is put back at the end of the normal path
        ' only, because the error path re-raises without restoring it.
        crsrWait = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        colSysPayFreqs = New clsLUPayFrequencys

        ' The whole list rebuild depends on this lookup succeeding; on failure the cursor is
        ' restored and True is returned with the old rows still in place.
        If gobjVELRERIX.TorteTecSelectEntities(
          "LUPayFrequency",
          VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.qgFieldsAll,
          colSysPayFreqs, , VELRERIX.clsQTACBL.TorteTecSortOrderEnum.qgSortNone) Then
            Dim lvw As System.Windows.Forms.ListView
            'Set the current payrate to the latest payrate which has not ended.
            If (mlngPKCurrentPayFreq = 0) And (mcolPayHistorys.Count > 0) Then
                ' Falls back to the first record's pay frequency only when none has been chosen
                ' yet (key 0) and at least one record exists, so the current-rate lookup below has
                ' a frequency to work with.
                mlngPKCurrentPayFreq = mcolPayHistorys.Item(1).FKPayFrequency
            End If
            lvw = lvwPayHistory
            ' Hiding the list while it is cleared and refilled keeps it from repainting once for
            ' each inserted row.
            lvw.Visible = False
            lvw.FullRowSelect = True
            lvw.Items.Clear()
            ' The chosen key is only compared against each record's PKPayHistory below. If no
            ' record matches, no row gets the icon unless the collection holds a single record.
            lngPayHistoryPK = modMain.ReturnCurrentPayRatePK(gobjGlobalData.CurrentEmployee.PKEmployee,
              mcolPayHistorys, mlngPKCurrentPayFreq, False, "")
            ' The collection is 1-based and the list view is 0-based, so record n is inserted at
            ' position n - 1 and rows keep the collection's order.
            For lngIndex = 1 To mcolPayHistorys.Count Step 1
                bTempUmbrella = False
                ' A single record is always marked as current, whatever key was returned. For
                ' example, with three records where the second is current, only the row at
                ' position 1 gets image index 2 and the other rows get a blank text.
                If (lngPayHistoryPK = mcolPayHistorys.Item(lngIndex).PKPayHistory) Or
                  (mcolPayHistorys.Count = 1) Then
                    objListItem = lvw.Items.Insert(lngIndex - 1, "", 2)
                Else
                    objListItem = lvw.Items.Insert(lngIndex - 1, " ")
                End If

                ' The row's Tag holds the pay history key as a string, so a selected row can be
                ' traced back to its record.
                objListItem.Tag = CStr(mcolPayHistorys.Item(lngIndex).PKPayHistory)
                '-----------------------------------------------------
                'Payfrequency
                strPayFrequency = ""
                ' Linear scan of the frequency table that stops at the first key match. If no
                ' entry matches, the frequency column stays empty.
                For Each objPayFreq In colSysPayFreqs.CollectionObj
                    If (objPayFreq.PKLUPayFrequency = mcolPayHistorys.Item(lngIndex).FKPayFrequency) Then
                        strPayFrequency = objPayFreq.PayFrequency
                        Exit For
                    End If
                Next objPayFreq
                objSubItem = objListItem.SubItems.Add("")
                objSubItem.Text = strPayFrequency

                '-----------------------------------------------------
                'Effective Date
                objSubItem = objListItem.SubItems.Add("")
                ' A start date of 1 January 1800 is treated as not set and shows as a single
                ' space, while any other date is shown through CStr.
                If mcolPayHistorys.Item(lngIndex).StartDate = #1/1/1800# Then
                    dteEffDate = ReturnEffectiveDate(strPayFrequency)

                    objSubItem.Text = StrDup(1, Chr(32))
                Else
                    objSubItem.Text = CStr(mcolPayHistorys.Item(lngIndex).StartDate)
                End If

                '-----------------------------------------------------
                'Calculation Type
                objSubItem = objListItem.SubItems.Add("")
                ' The company-wide umbrella setting overrides the record's own calculation type.
                ' Without either umbrella setting, a record shows Gross to Net only for that exact
                ' value, and any other value shows Net to Gross.
                If (gobjGlobalData.CurrentCompany.CalculationType = modEnums.qgCalculationTypeEnum.qgCalculationTypeUmbrella) Then
                    objSubItem.Text = "Umbrella"
                    ' bTempUmbrella is reset at the top of each pass and controls the Salaried
                    ' column below.
                    bTempUmbrella = True
                Else
                    '---------------------------------------------------------------------------------------------
                    If (mcolPayHistorys.Item(lngIndex).CalculationType = modEnums.qgCalculationTypeEnum.qgCalculationTypeUmbrella) Then
                        objSubItem.Text = "Umbrella"
                        bTempUmbrella = True
                    Else
                        If (mcolPayHistorys.Item(lngIndex).CalculationType = modEnums.qgCalculationTypeEnum.qgCalculationTypeGrossToNet) Then
                            objSubItem.Text = "Gross to Net"
                        Else
                            objSubItem.Text = "Net to Gross"
                        End If
                    End If
                    '---------------------------------------------------------------------------------------------
                End If

                '-----------------------------------------------------
                'Salaried
                objSubItem = objListItem.SubItems.Add("")
                ' A salaried record shows Y only when the row is not an umbrella row, so umbrella
                ' rows always show a blank here.
                If mcolPayHistorys.Item(lngIndex).Salaried And (bTempUmbrella = False) Then
                    objSubItem.Text = "Y"
                Else
                    objSubItem.Text = " "
                End If

                '-----------------------------------------------------
                'Posts Hours Standard
                objSubItem = objListItem.SubItems.Add("")
                ' Standard hours are formatted with the currency pattern; a zero value is passed
                ' as the string 0 so the column shows the pattern's zero form.
                If mcolPayHistorys.Item(lngIndex).StdHours = 0 Then
                    objSubItem.Text = FormatString(CStr(0), mstr_CURRENCY_FORMAT)
                Else
                    objSubItem.Text = FormatString(CStr(mcolPayHistorys.Item(lngIndex).StdHours), mstr_CURRENCY_FORMAT)
                End If
                '-----------------------------------------------------
                'Pay Rate
                objSubItem = objListItem.SubItems.Add("")
                ' The pay rate uses a four-decimal pattern, unlike the two currency-pattern
                ' columns on either side of it.
                If mcolPayHistorys.Item(lngIndex).PayRate = 0 Then
                    objSubItem.Text = FormatString(CStr(0), "###################0.0000")
                Else
                    objSubItem.Text = FormatString(CStr(mcolPayHistorys.Item(lngIndex).PayRate), "###################0.0000")
                End If
                '-----------------------------------------------------
                'Salary
                objSubItem = objListItem.SubItems.Add("")
                ' The salary follows the same zero handling as standard hours, using the currency
                ' pattern.
                If mcolPayHistorys.Item(lngIndex).Salary = 0 Then
                    objSubItem.Text = FormatString(CStr(0), mstr_CURRENCY_FORMAT)
                Else
                    objSubItem.Text = FormatString(CStr(mcolPayHistorys.Item(lngIndex).Salary), mstr_CURRENCY_FORMAT)
                End If

            Next lngIndex
            ' The list is shown again only after every row exists, and the first row gets focus
            ' when there is one.
            lvw.Visible = True
            If lvw.Items.Count > 0 Then
                lvw.FocusedItem = lvw.Items.Item(0)
            End If
            lvw = Nothing
        End If

        System.Windows.Forms.Cursor.Current = crsrWait
        objListItem = Nothing
        objColumnHeader = Nothing

        PopulatePayHistoryListView = True
        Exit Function
' Any error inside the routine arrives here. If its Source equals NORSAVEL (compared
' case-insensitively), it is renamed to this form and procedure so the caller can see where it
' failed, and the error is then raised again.
ErrLabel:
        'DISPLAY AND LOG ANY ERROR.
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges." & PROCEDURE_NAME
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Sets the wait cursor, restores it and returns True; the error handler follows the same
    ''' re-raise pattern as the other routines.
    ''' </summary>
    Private Function PopulateTaxCreditListView() As Boolean

        '-----------------------------------------------------------------------------------------------
        ' Procedure   : PopulateTaxCreditListView
        '
        ' Returns     : True if successful, False otherwise.
        '-----------------------------------------------------------------------------------------------

        Const PROCEDURE_NAME As String = "PopulateTaxCreditListView" 'Usage: <ModuleName>.<PROCEDURE_NAME>
        Dim objTCred As VELRERIX.clsAdditionDeductions
        Dim objListItem As System.Windows.Forms.ListViewItem
        Dim objSubItem As System.Windows.Forms.ListViewItem.ListViewSubItem
        Dim crsrWait As System.Windows.Forms.Cursor

        On Error GoTo ErrLabel

        PopulateTaxCreditListView = False

        crsrWait = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        System.Windows.Forms.Cursor.Current = crsrWait

        objTCred = Nothing
        objListItem = Nothing
        objSubItem = Nothing

        PopulateTaxCreditListView = True
        Exit Function
' Same handling as the other routines: a NORSAVEL source is renamed to this procedure and the
' error is raised to the caller.
ErrLabel:
        'DISPLAY AND LOG ANY ERROR.
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges." & PROCEDURE_NAME
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Copies the first previous-employment record into the previous-employment controls, or resets
    ''' those controls to defaults when there is no record. Only item 1 is read, even when the
    ''' collection holds more.
    ''' </summary>
    Private Function PopulatePreviousEmployment() As Boolean

        '-----------------------------------------------------------------------------------------------
        ' Procedure   : PopulatePreviousEmployment
        '
        ' Returns     : True if successful, False otherwise.
        '-----------------------------------------------------------------------------------------------
        Const PROCEDURE_NAME As String = "PopulatePreviousEmployment" 'Usage: <ModuleName>.<PROCEDURE_NAME>
        Dim objPrevEmp As VELRERIX.clsPreviousEmployment

        On Error GoTo ErrLabel
        '-------------------------------------------------------------------------
        'This copies the data to the form.
        '-------------------------------------------------------------------------
        If mcolPreviousEmployments.Count > 0 Then
            ' Any records after the first are ignored.
            objPrevEmp = mcolPreviousEmployments.Item(1)

            txtPrevTaxCode.Text = objPrevEmp.TaxCode
            ' The check box is the inverse of the stored flag: a cumulative tax basis leaves
            ' chkWM1 unchecked, and a non-cumulative basis checks it.
            If objPrevEmp.CumulativeTaxBasis Then
                chkWM1.CheckState = System.Windows.Forms.CheckState.Unchecked
            Else
                chkWM1.CheckState = System.Windows.Forms.CheckState.Checked
            End If
            ' Both the DateNotDefined() value and the 30/12/1899 date are treated as having no
            ' leave date.
            If (objPrevEmp.DateLeft = DateNotDefined()) Or (objPrevEmp.DateLeft = CDate("30/12/1899")) Then
                ' The mask is removed before the text is emptied and then set back, so the control
                ' ends up blank but still masked for new input.
                mecPrevLeaveDate.Mask = ""
                mecPrevLeaveDate.Text = ""
                mecPrevLeaveDate.Mask = DateMask()
            Else
                mecPrevLeaveDate.Text = FormatString(CStr(objPrevEmp.DateLeft), DateFormat())
            End If

            If objPrevEmp.StudentLoan Then
                chkPrevSLoan.CheckState = System.Windows.Forms.CheckState.Checked
            Else
                chkPrevSLoan.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If
            If objPrevEmp.NoPayUntilApril Then
                chkNoPayUntilApril.CheckState = System.Windows.Forms.CheckState.Checked
            Else
                chkNoPayUntilApril.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If

            ' Selects the tax district entry whose item data matches the record's FKTaxDistrict,
            ' using the index that GetListIndexFromItemDataCbo returns.
            cboTaxDistrict.SelectedIndex = GetListIndexFromItemDataCbo(cboTaxDistrict, objPrevEmp.FKTaxDistrict)

            txtPrevPAYERef.Text = objPrevEmp.TaxRef

            ' Weekly is a boolean, so the combo shows only Weekly or Monthly.
            If objPrevEmp.Weekly Then
                cboWeeklyMonthly.Text = "Weekly"
            Else
                cboWeeklyMonthly.Text = "Monthly"
            End If

            ' A last pay period of -1 or 0 shows as period 1. With Option Strict Off, the integer
            ' is converted implicitly to the combo's text.
            If (objPrevEmp.LastPayPeriod = -1) Or (objPrevEmp.LastPayPeriod = 0) Then
                cboLastPayPeriod.Text = 1
            Else
                cboLastPayPeriod.Text = objPrevEmp.LastPayPeriod
            End If

            'Check for numeric
            If IsNumeric(objPrevEmp.P11Tax) Then
                txtP11Tax.Text = FormatString(CStr(objPrevEmp.P11Tax), mstr_CURRENCY_FORMAT)
            End If
            If IsNumeric(objPrevEmp.P45Tax) Then
                txtP45TaxPaid.Text = FormatString(CStr(objPrevEmp.P45Tax), mstr_CURRENCY_FORMAT)
            End If
            objPrevEmp = Nothing
        Else
            ' Without any record, every control gets a default: blank tax code and leave date,
            ' unchecked boxes, first weekly or monthly and tax district entries, zero P11 and P45
            ' tax, and pay period 1.
            txtPrevTaxCode.Text = ""
            chkWM1.CheckState = System.Windows.Forms.CheckState.Unchecked
            mecPrevLeaveDate.Mask = ""
            mecPrevLeaveDate.Text = ""
            mecPrevLeaveDate.Mask = DateMask()
            chkPrevSLoan.CheckState = System.Windows.Forms.CheckState.Unchecked
            chkNoPayUntilApril.CheckState = System.Windows.Forms.CheckState.Unchecked
            txtPrevPAYERef.Text = ""
            cboWeeklyMonthly.SelectedIndex = 0
            txtP11Tax.Text = FormatString("0.00", mstr_CURRENCY_FORMAT)
            txtP45TaxPaid.Text = FormatString("0.00", mstr_CURRENCY_FORMAT)
            cboLastPayPeriod.Text = 1
            cboTaxDistrict.SelectedIndex = 0
        End If

        PopulatePreviousEmployment = True
        Exit Function
ErrLabel:
        'DISPLAY AND LOG ANY ERROR.
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges." & PROCEDURE_NAME
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Fills the five department-costing slots from mcolDepartmentCostings. Each record goes to the
    ''' slot numbered by its DepartmentIndex.
    ''' </summary>
    Private Function PopulateDepartmentCosting() As Boolean

        '-----------------------------------------------------------------------------------------------
        ' Procedure   : PopulateDepartmentCosting
        '
        ' Returns     : True if successful, False otherwise.
        '-----------------------------------------------------------------------------------------------
        Const PROCEDURE_NAME As String = "PopulateDepartmentCosting" 'Usage: <ModuleName>.<PROCEDURE_NAME>
        Dim i As Integer
        Dim j As Integer
        Dim objDeptCostings As VELRERIX.clsDepartmentCosting

        On Error GoTo ErrLabel
        '-------------------------------------------------------------------------
        'This copies the data to the form.
        '-------------------------------------------------------------------------
        cboDepartmentCosting1.Text = "(None)"
        cboDepartmentCosting2.Text = "(None)"
        cboDepartmentCosting3.Text = "(None)"
        cboDepartmentCosting4.Text = "(None)"
        cboDepartmentCosting5.Text = "(None)"
        txtDeptCosting1.Text = "0.00"
        txtDeptCosting2.Text = "0.00"
        txtDeptCosting3.Text = "0.00"
        txtDeptCosting4.Text = "0.00"
        txtDeptCosting5.Text = "0.00"

        ' Only DepartmentIndex values 1 to 5 reach a slot and any other index is skipped. If two
        ' records share an index, the later one in the collection overwrites the earlier.
        For Each objDeptCostings In mcolDepartmentCostings.CollectionObj
            With objDeptCostings
                Select Case objDeptCostings.DepartmentIndex
                    Case 1
                        ' The combo selection comes from matching FKDepartment against item data,
                        ' and the allocation percentage is shown with the currency pattern.
                        cboDepartmentCosting1.SelectedIndex = GetListIndexFromItemDataCbo(cboDepartmentCosting1, .FKDepartment)
                        txtDeptCosting1.Text = FormatString(CStr(.AllocationPercentage), mstr_CURRENCY_FORMAT)
                    Case 2
                        cboDepartmentCosting2.SelectedIndex = GetListIndexFromItemDataCbo(cboDepartmentCosting2, .FKDepartment)
                        txtDeptCosting2.Text = FormatString(CStr(.AllocationPercentage), mstr_CURRENCY_FORMAT)
                    Case 3
                        cboDepartmentCosting3.SelectedIndex = GetListIndexFromItemDataCbo(cboDepartmentCosting3, .FKDepartment)
                        txtDeptCosting3.Text = FormatString(CStr(.AllocationPercentage), mstr_CURRENCY_FORMAT)
                    Case 4
                        cboDepartmentCosting4.SelectedIndex = GetListIndexFromItemDataCbo(cboDepartmentCosting4, .FKDepartment)
                        txtDeptCosting4.Text = FormatString(CStr(.AllocationPercentage), mstr_CURRENCY_FORMAT)
                    Case 5
                        cboDepartmentCosting5.SelectedIndex = GetListIndexFromItemDataCbo(cboDepartmentCosting5, .FKDepartment)
                        txtDeptCosting5.Text = FormatString(CStr(.AllocationPercentage), mstr_CURRENCY_FORMAT)

                End Select
            End With
        Next objDeptCostings

        PopulateDepartmentCosting = True
        Exit Function
' Errors get the same source renaming and re-raise as the other routines.
ErrLabel:
        'DISPLAY AND LOG ANY ERROR.
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges." & PROCEDURE_NAME
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Rebuilds lvwAddition with one row per employee addition, in collection order. Each row
    ''' combines the addition's definition, read from gobjVELRERIX, with the employee's own values.
    ''' The columns after the amount depend on the company's costing mode.
    ''' </summary>
    Private Function PopulateAdditionListView() As Boolean

        '-----------------------------------------------------------------------------------------------
        ' Procedure   : PopulateAdditionListView
        '
        ' Returns     : True if successful, False otherwise.
        '-----------------------------------------------------------------------------------------------
        Const PROCEDURE_NAME As String = "PopulateAdditionListView" 'Usage: <ModuleName>.<PROCEDURE_NAME>
        Dim objAdditionDeductTemp As VELRERIX.clsAdditionDeductions
        Dim objDepartment As VELRERIX.clsDepartments
        Dim objEmployees As VELRERIX.clsEmployees
        Dim dblRate As Double
        Dim lngIndex As Integer
        Dim crsrWait As System.Windows.Forms.Cursor
        Dim lvw As System.Windows.Forms.ListView
        Dim lngKeyPropValue As Integer
        Dim objDataItem As DataItem
        Dim objEmployee As VELRERIX.clsEmployee
        Dim objListItem As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem
        Dim objSubItem As System.Windows.Forms.ListViewItem.ListViewSubItem

        On Error GoTo ErrLabel
        PopulateAdditionListView = False

        ' Fresh objects are created so that a failed employee lookup still leaves a usable
        ' employee, whose pay rate feeds the Rate column.
        objEmployee = New VELRERIX.clsEmployee
        objEmployees = New VELRERIX.clsEmployees

        ' The employee selected in cboEmployee, if any, is loaded by the ID held in its DataItem,
        ' and the first match replaces the blank employee.
        If cboEmployee.SelectedIndex >= 0 Then
            objDataItem = cboEmployee.Items.Item(cboEmployee.SelectedIndex)
            lngKeyPropValue = CInt(objDataItem.ID)
            If gobjVELRERIX.TorteTecSelectEntity("Employee", lngKeyPropValue, objEmployees) Then
                objEmployee = objEmployees.Item(1)
            End If
        End If

        'Set the parameters for the addition rate.
        If objEmployee Is Nothing Then
            ' Falls back to the globally current employee only when the lookup above has left
            ' objEmployee as Nothing.
            objEmployee = gobjGlobalData.CurrentEmployee
        End If
        '-------------------------------------------------------------------------
        crsrWait = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        lvw = lvwAddition
        lvw.Visible = False
        lvw.Items.Clear()
        lvw.FullRowSelect = True
        ' Record n is inserted at position n - 1, so rows follow the collection's order.
        For lngIndex = 1 To mcolEmployeeAdditions.Count Step 1
            objAdditionDeductTemp = New VELRERIX.clsAdditionDeductions
            ' The function's return value takes each lookup's result, but it is set to True again
            ' after the loop ends.
            PopulateAdditionListView = gobjVELRERIX.TorteTecSelectEntity(
              "AdditionDeduction", mcolEmployeeAdditions.Item(lngIndex).FKAdditionDeduction, objAdditionDeductTemp)
            ' A definition that is not found still gets its row, blank up to the amount, so each
            ' row stays at its record's place in the collection.
            If objAdditionDeductTemp.Count = 0 Then
                objListItem = lvw.Items.Insert(lngIndex - 1, "")
                ' Nine blank subitems match the nine columns a found definition adds (seven flags,
                ' then Rate and Multiplier), so the Amount column and those after it line up with
                ' the other rows.
                objListItem.SubItems.AddRange({"", "", "", "", "", "", "", "0.0000", "0.0000"})
                objListItem.SubItems(1).Tag = CStr(mcolEmployeeAdditions.Item(lngIndex).PKEmployeeAdditionDeduction)
            End If
            If objAdditionDeductTemp.Count > 0 Then
                objListItem = lvw.Items.Insert(lngIndex - 1, Trim(objAdditionDeductTemp.Item(1).Description))
                ' For a found definition, the row Tag holds the definition's key and the first
                ' subitem's Tag holds the employee addition's own key. A blank row carries only
                ' the second key, in the same subitem.
                objListItem.Tag = CStr(objAdditionDeductTemp.Item(1).PKAdditionDeduction)

                'Tax
                objSubItem = objListItem.SubItems.Add("")
                If objAdditionDeductTemp.Item(1).Tax = True Then
                    objSubItem.Text = "Y"
                End If
                objSubItem.Tag = CStr(mcolEmployeeAdditions.Item(lngIndex).PKEmployeeAdditionDeduction)

                'NIC
                objSubItem = objListItem.SubItems.Add("")
                If objAdditionDeductTemp.Item(1).NIC = True Then
                    objSubItem.Text = "Y"
                End If
                'Pension
                objSubItem = objListItem.SubItems.Add("")
                If objAdditionDeductTemp.Item(1).Pension = True Then
                    objSubItem.Text = "Y"
                End If
                'GrossUp
                objSubItem = objListItem.SubItems.Add("")
                If objAdditionDeductTemp.Item(1).GrossUp = True Then
                    objSubItem.Text = "Y"
                End If
                'Holiday
                objSubItem = objListItem.SubItems.Add("")
                If objAdditionDeductTemp.Item(1).Holiday = True Then
                    objSubItem.Text = "Y"
                End If
                'Holiday Credits
                objSubItem = objListItem.SubItems.Add("")
                If objAdditionDeductTemp.Item(1).HolidayCredits Then
                    objSubItem.Text = "Y"
                End If
                ' The seventh flag column means different things: under umbrella companies it
                ' shows UmbrellaExp, and otherwise it shows CISDedn.
                If gobjGlobalData.CurrentCompany.CalculationType = modEnums.qgCalculationTypeEnum.qgCalculationTypeUmbrella Then
                    objSubItem = objListItem.SubItems.Add("")
                    If objAdditionDeductTemp.Item(1).UmbrellaExp Then
                        objSubItem.Text = "Y"
                    End If
                Else
                    objSubItem = objListItem.SubItems.Add("")
                    If objAdditionDeductTemp.Item(1).CISDedn Then
                        objSubItem.Text = "Y"
                    End If
                End If
                'Rate
                objSubItem = objListItem.SubItems.Add("")
                ' A non-zero OptionalRate is always shown. When it is zero, a positive Multiplier
                ' shows the employee's PayRate, and anything else shows 0. For example,
                ' OptionalRate 0, Multiplier 1.5 and PayRate 10 gives 10 in the four-decimal
                ' pattern. Both salaried branches show the same PayRate.
                If objAdditionDeductTemp.Item(1).OptionalRate = 0 Then

                    If (objAdditionDeductTemp.Item(1).Multiplier > 0) And (objAdditionDeductTemp.Item(1).OptionalRate = 0) Then
                        If objEmployee.Salaried Then
                            dblRate = objEmployee.PayRate
                            objSubItem.Text = FormatString(CStr(dblRate), "###################0.0000")
                        Else
                            objSubItem.Text = FormatString(CStr(objEmployee.PayRate), "###################0.0000")
                        End If
                    Else
                        objSubItem.Text = FormatString(CStr("0"), "###################0.0000")
                    End If
                Else
                    objSubItem.Text = FormatString(CStr(objAdditionDeductTemp.Item(1).OptionalRate), "###################0.0000")
                End If

                ' For a variable addition, the employee's own non-zero Rate replaces whatever the
                ' lines above chose. With Rate 12, the example above shows 12 instead of 10.
                If objAdditionDeductTemp.Item(1).Var Then
                    If Not (mcolEmployeeAdditions.Item(lngIndex).Rate = 0) Then
                        objSubItem.Text = FormatString(CStr(mcolEmployeeAdditions.Item(lngIndex).Rate), "###################0.0000")
                    End If
                End If

                'Multiplier
                objSubItem = objListItem.SubItems.Add("")
                ' Zero goes through a pattern with a leading digit, while other multipliers use a
                ' pattern without a required units digit.
                If (objAdditionDeductTemp.Item(1).Multiplier = 0) Then
                    objSubItem.Text = FormatString(CStr("0"), "#0.0000")
                Else
                    objSubItem.Text = FormatString(CStr(objAdditionDeductTemp.Item(1).Multiplier), "##.0000")
                End If
            End If
            'Amount
            objSubItem = objListItem.SubItems.Add("")
            ' The amount always comes from the employee's own record, so even a row without a
            ' definition shows it.
            If mcolEmployeeAdditions.Item(lngIndex).Value = 0 Then
                objSubItem.Text = FormatString(CStr(0), mstr_CURRENCY_FORMAT)
            Else
                objSubItem.Text = FormatString(CStr(mcolEmployeeAdditions.Item(lngIndex).Value), mstr_CURRENCY_FORMAT)
            End If
            '---Pay & Bill

            'Customer Code
            If gobjGlobalData.Costing = qgCosting.qgCostingPayandBill Then
                objSubItem = objListItem.SubItems.Add("")
                objSubItem.Text = PopulateCurrentCustomerCode(mcolEmployeeAdditions.Item(lngIndex).FKCustomer)
                objSubItem.Tag = CStr(mcolEmployeeAdditions.Item(lngIndex).FKCustomer)
                'Billing Rate
                objSubItem = objListItem.SubItems.Add("")
                objSubItem.Text = PopulateCurrentBillingRateCode(mcolEmployeeAdditions.Item(lngIndex).FKBillingRate)
                objSubItem.Tag = CStr(mcolEmployeeAdditions.Item(lngIndex).FKBillingRate)
                'Pay and Bill Ref
                objSubItem = objListItem.SubItems.Add("")
                If mcolEmployeeAdditions.Item(lngIndex).PayandBillRef = "" Then
                    objSubItem.Text = ""
                Else
                    objSubItem.Text = mcolEmployeeAdditions.Item(lngIndex).PayandBillRef
                End If
            End If


            '---Job Costing
            'Department
            If gobjGlobalData.Costing = qgCosting.qgCostingJob Then
                objDepartment = New VELRERIX.clsDepartments
                If gobjVELRERIX.TorteTecSelectEntity(
                  "Department", mcolEmployeeAdditions.Item(lngIndex).FKDepartment, objDepartment) Then

                    objSubItem = objListItem.SubItems.Add("")
                    ' An empty department name becomes a single space; either way the Tag holds
                    ' the department key.
                    If objDepartment.Item(1).DepartmentName = "" Then
                        objSubItem.Text = " "
                        objSubItem.Tag = CStr(objDepartment.Item(1).PKDepartment)
                    Else
                        objSubItem.Text = objDepartment.Item(1).DepartmentName
                        objSubItem.Tag = CStr(objDepartment.Item(1).PKDepartment)
                    End If
                Else
                    objSubItem = objListItem.SubItems.Add("")
                    objSubItem.Text = " "
                    objSubItem.Tag = CStr(-1)
                End If

                'GL Code
                objSubItem = objListItem.SubItems.Add("")
                objSubItem.Text = PopulateCurrentGLCode(mcolEmployeeAdditions.Item(lngIndex).FKGeneralLedger)
                objSubItem.Tag = CStr(mcolEmployeeAdditions.Item(lngIndex).FKGeneralLedger)
            End If
            '---------------------------
            objSubItem = objListItem.SubItems.Add("")
            If objAdditionDeductTemp.Count > 0 AndAlso objAdditionDeductTemp.Item(1).Var Then
                objSubItem.Text = "Y"
            End If

        Next lngIndex

        ' The list becomes visible again after every row is built, with focus on the first row
        ' when there is one.
        lvw.Visible = True
        If lvw.Items.Count > 0 Then
            lvw.FocusedItem = lvw.Items.Item(0)
        End If
        lvw = Nothing
        System.Windows.Forms.Cursor.Current = crsrWait
        objListItem = Nothing
        objSubItem = Nothing
        PopulateAdditionListView = True
        Exit Function
' Errors get the same source renaming and re-raise as the other routines.
ErrLabel:
        'DISPLAY AND LOG ANY ERROR.
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges." & PROCEDURE_NAME
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Rebuilds lvwDeduction with one row per employee deduction, in collection order. Definition
    ''' flags are merged with the employee's loan, date, amount, balance and bank account values.
    ''' </summary>
    Private Function PopulateDeductionListView() As Boolean

        '-----------------------------------------------------------------------------------------------
        ' Procedure   : PopulateDeductionListView
        '
        ' Returns     : True if successful, False otherwise.
        '-----------------------------------------------------------------------------------------------
        Const PROCEDURE_NAME As String = "PopulateDeductionListView" 'Usage: <ModuleName>.<PROCEDURE_NAME>
        Dim objAdditionDeductTemp As VELRERIX.clsAdditionDeductions
        Dim dblBalance As Double
        Dim lngIndex As Integer
        Dim crsrWait As System.Windows.Forms.Cursor
        Dim objListItem As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem
        Dim objSubItem As System.Windows.Forms.ListViewItem.ListViewSubItem
        ' Reset on every pass, so a deduction whose definition is missing never shows the BACS
        ' flag.
        Dim bBACSDeduction As Boolean
        Dim lvw As System.Windows.Forms.ListView


        On Error GoTo ErrLabel
        PopulateDeductionListView = False

        crsrWait = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        lvw = lvwDeduction
        lvw.Visible = False
        lvw.FullRowSelect = True
        lvw.Items.Clear()
        For lngIndex = 1 To mcolEmployeeDeductions.Count Step 1
            bBACSDeduction = False
            objAdditionDeductTemp = New VELRERIX.clsAdditionDeductions
            ' As in the additions list, this result is overwritten with True after the loop ends.
            PopulateDeductionListView = gobjVELRERIX.TorteTecSelectEntity(
              "AdditionDeduction", mcolEmployeeDeductions.Item(lngIndex).FKAdditionDeduction, objAdditionDeductTemp)
            ' As for additions, a definition that is not found still gets a blank row.
            If objAdditionDeductTemp.Count = 0 Then
                objListItem = lvw.Items.Insert(lngIndex - 1, "")
                ' Five blank subitems stand in for the five flag columns a found definition adds,
                ' keeping the later columns aligned.
                objListItem.SubItems.AddRange({"", "", "", "", ""})
                objListItem.SubItems(1).Tag = CStr(mcolEmployeeDeductions.Item(lngIndex).PKEmployeeAdditionDeduction)
            End If
            If objAdditionDeductTemp.Count > 0 Then
                objListItem = lvw.Items.Insert(lngIndex - 1, Trim(objAdditionDeductTemp.Item(1).Description))
                objListItem.Tag = CStr(objAdditionDeductTemp.Item(1).PKAdditionDeduction)

                'Tax
                objSubItem = objListItem.SubItems.Add("")
                If objAdditionDeductTemp.Item(1).Tax = True Then
                    objSubItem.Text = "Y"
                End If
                ' The first subitem's Tag holds the employee deduction's key, the same place the
                ' blank-row branch puts it.
                objSubItem.Tag = CStr(mcolEmployeeDeductions.Item(lngIndex).PKEmployeeAdditionDeduction)

                'NIC
                objSubItem = objListItem.SubItems.Add("")
                If objAdditionDeductTemp.Item(1).NIC = True Then
                    objSubItem.Text = "Y"
                End If
                'Pension
                objSubItem = objListItem.SubItems.Add("")
                If objAdditionDeductTemp.Item(1).Pension = True Then
                    objSubItem.Text = "Y"
                End If
                'Holiday
                objSubItem = objListItem.SubItems.Add("")
                If objAdditionDeductTemp.Item(1).Holiday = True Then
                    objSubItem.Text = "Y"
                End If
                'Holiday Credits
                objSubItem = objListItem.SubItems.Add("")
                If objAdditionDeductTemp.Item(1).HolidayCredits Then
                    objSubItem.Text = "Y"
                End If

                ' Stored for the BACS column, which is written after the shared columns.
                bBACSDeduction = objAdditionDeductTemp.Item(1).BACSDeduction
            End If


            ' The loan amount uses the currency pattern, and zero shows as the pattern's zero
            ' form.
            If mcolEmployeeDeductions.Item(lngIndex).LoanAmount = 0 Then
                objSubItem = objListItem.SubItems.Add("")
                objSubItem.Text = FormatString(CStr(0), mstr_CURRENCY_FORMAT)
            Else
                objSubItem = objListItem.SubItems.Add("")
                objSubItem.Text = FormatString(CStr(mcolEmployeeDeductions.Item(lngIndex).LoanAmount), mstr_CURRENCY_FORMAT)
            End If
            objSubItem = objListItem.SubItems.Add("")
            ' A start date equal to DateNotDefined() shows as a single space instead of a
            ' formatted date.
            If mcolEmployeeDeductions.Item(lngIndex).RBStartDate = DateNotDefined() Then
                objSubItem.Text = StrDup(1, " ")
            Else
                objSubItem.Text = FormatString(CStr(mcolEmployeeDeductions.Item(lngIndex).RBStartDate), DateFormat())
            End If
            objSubItem = objListItem.SubItems.Add("")
            If mcolEmployeeDeductions.Item(lngIndex).Value = 0 Then
                objSubItem.Text = FormatString(CStr(0), mstr_CURRENCY_FORMAT)
            Else
                objSubItem.Text = FormatString(CStr(mcolEmployeeDeductions.Item(lngIndex).Value), mstr_CURRENCY_FORMAT)
            End If
            'Balance brought forward
            objSubItem = objListItem.SubItems.Add("")
            ' The outstanding balance is LoanAmount minus BFLoanDeduction, shown only when a loan
            ' exists. For example, a 500 loan with 200 brought forward shows 300, while a fully
            ' repaid or zero loan shows a space.
            With mcolEmployeeDeductions.Item(lngIndex)
                If .LoanAmount > 0 Then
                    dblBalance = .LoanAmount - .BFLoanDeduction
                    If dblBalance = 0 Then
                        objSubItem.Text = " "
                    Else
                        objSubItem.Text = FormatString(CStr(dblBalance), mstr_CURRENCY_FORMAT)
                    End If
                Else
                    objSubItem.Text = " "
                End If

            End With

            objSubItem = objListItem.SubItems.Add("")
            If bBACSDeduction = True Then
                objSubItem.Text = "Y"
            End If

            ' The final column shows the raw FKBankAccount number as text rather than a looked-up
            ' name.
            objSubItem = objListItem.SubItems.Add("")
            objSubItem.Text = CStr(mcolEmployeeDeductions.Item(lngIndex).FKBankAccount)

        Next lngIndex

        ' Visibility and first-row focus are restored the same way as in the other list builders.
        lvw.Visible = True
        If lvw.Items.Count > 0 Then
            lvw.FocusedItem = lvw.Items.Item(0)
        End If
        lvw = Nothing
        System.Windows.Forms.Cursor.Current = crsrWait
        objListItem = Nothing
        objSubItem = Nothing
        PopulateDeductionListView = True
        Exit Function
' Errors get the same source renaming and re-raise as the other routines.
ErrLabel:
        'DISPLAY AND LOG ANY ERROR.
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges." & PROCEDURE_NAME
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function


End Class
