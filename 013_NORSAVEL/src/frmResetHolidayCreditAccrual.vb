' Resets the holiday-credit carry-forward figures for the employees in scope of the node selected
' in the main form's company tree: the whole company, one employee, or a
' department/division/location level. Loading runs Initialise, then PopulateForm, then
' PopulateLookupCombos, which fills the pay-frequency combo that UpdateHolidayforEmployee later
' reads by SelectedIndex. The Process button checks the restricted carry-forward limit, then
' ProcessHoliday dispatches on the tree node's name prefix. The company and level routines fetch
' an employee list and call UpdateHolidayforEmployee for each one while stepping the progress bar.
' The checkboxes and the balance box are read live during that loop. Private routines rename a
' "NORSAVEL" error source to their own name and re-raise; the event handlers rename it the same
' way and display it.
Imports VELRERIX
Imports VELRERIX.clsQTACBL
Imports VELRERIX.clsCompanys
Imports VELRERIX.clsEmployees
Imports VELRERIX.clsEmployeesForCompanys
Imports System.ComponentModel

Friend Class frmResetHolidayCreditAccrual
    Inherits System.Windows.Forms.Form
	
    'constants for form and report naming
    Private Const mstr_MODULE_NAME As String = "frmResetHolidayCreditAccrual"

    'local variable(s) to hold properties
    Private mblnDirty As Boolean
    Private mblnPopulated As Boolean
	
    ''' <summary>
    ''' Initialise sets this to False before populating and to True afterwards, so it stays False if
    ''' population raises an error.
    ''' </summary>
    Public Property Populated() As Boolean
        Get
            Populated = mblnPopulated
        End Get
        Set(ByVal Value As Boolean)
            mblnPopulated = Value
        End Set
    End Property


    Private Sub chkCFHolCred_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkCFHolCred.CheckStateChanged

        ' The restrict option only makes sense when credits are carried forward, so it is enabled
        ' only while the carry-forward box is ticked.
        If chkCFHolCred.CheckState = System.Windows.Forms.CheckState.Checked Then
            chkRestrict.Enabled = True
        Else
            chkRestrict.Enabled = False
        End If

    End Sub


    Private Sub chkRestrict_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkRestrict.CheckStateChanged

        'When the user ticks the restrict holiday credit box then the cf
        'balance box MUST have a value of > 0

        ' User can now not adjust c/f if switching off restrict, so field can no longer be edited.
        If chkRestrict.CheckState = System.Windows.Forms.CheckState.Checked Then
            ' The maximum carry-forward box is shown as editable only while restrict is ticked.
            ' Otherwise it is shown in display style, which PopulateForm also sets at start-up.
            ShowControlColourTextBox(txtCFBalance, qgControlTypeEnum.qgControlTypeEdit)
        Else
            ShowControlColourTextBox(txtCFBalance, qgControlTypeEnum.qgControlTypedisplay)
        End If

    End Sub

    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
        'unload the form
        Close()
    End Sub

    Private Sub cmdProcess_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdProcess.Click
        On Error GoTo ErrHandler

        ' CDbl raises on an entry it cannot convert. That error lands in ErrHandler and is shown
        ' as an error message rather than the validation message.
        If chkRestrict.CheckState = CheckState.Checked Then
            If CDbl(txtCFBalance.Text) = 0 Then
                DisplayValidationMessage("You must enter a value for Maximum Carry Forward balance.")
                Exit Sub
            End If
        End If

        Call ProcessHoliday()

        Exit Sub

ErrHandler:
        With Err()
            ' Errors still tagged with the generic "NORSAVEL" source are renamed so the displayed
            ' message names the handler where they surfaced.
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmResetHolidayCreditAccrual.cmdProcess_Click"
            End If
            DisplayErrorMessage(Err)

        End With
    End Sub


    Private Sub frmResetHolidayCreditAccrual_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.F1 Then
            ShowHelp((Me))
        End If
    End Sub


    Private Sub frmResetHolidayCreditAccrual_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Initialise re-raises its own errors, so any failure while populating ends here and is
        ' displayed.
        On Error GoTo ERROR_Renamed
        'branch to the initial routine
        Call Initialise()
        Exit Sub
ERROR_Renamed:
        With Err()

            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmResetHolidayCreditAccrual.Form_Load"
            End If

            DisplayErrorMessage(Err)

        End With
    End Sub

    Private Function Initialise() As Boolean
        On Error GoTo ERROR_Renamed

        'set the populated flag to false. When the form is populated
        'set to true
        Populated = False

        ' Populated is only set True once the icon and PopulateForm both finish without raising.
        DisplayFormIcon((Me))

        'populate the form
        Call PopulateForm()

        Populated = True


        Exit Function

ERROR_Renamed:
        With Err()

            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmResetHolidayCreditAccrual.Initialise"
            End If

            .Raise(Err.Number, .Source, Err.Description)

        End With
    End Function

    Private Sub PopulateForm()

        On Error GoTo ERROR_Renamed

        'initialise the form
        Call ShowControlColourTextBox(txtCFBalance, qgControlTypeEnum.qgControlTypedisplay)

        ' The restrict box starts disabled because the carry-forward box starts unticked.
        ' chkCFHolCred_CheckStateChanged enables it later.
        chkRestrict.Enabled = False
        PopulateLookupCombos(cboPayFrequency)
        ' Index 0 is the "All Pay Frequencies" entry (ID 99) when the lookup succeeded, because
        ' PopulateLookupCombos adds it before the real frequencies.
        cboPayFrequency.SelectedIndex = 0


        Exit Sub

ERROR_Renamed:
        With Err()

            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmResetHolidayCreditAccrual.PopulateForm"
            End If

            .Raise(Err.Number, .Source, Err.Description)

        End With
    End Sub

    Private Function PopulateLookupCombos(ByRef rctlCombo As ComboBox)

        Dim lblnOK As Boolean
        Dim lobjs As clsLUPayFrequencys
        Dim lcol As Collection
        Dim lobj As clsLUPayFrequency
        Dim lThisCursor As System.Windows.Forms.Cursor
        Dim lstrListName As String

        On Error GoTo ERROR_Renamed

        ' The current cursor is saved and shown as a wait cursor during the lookup, then restored
        ' before returning.
        lThisCursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        lstrListName = "Pay Frequencies"

        lobjs = New clsLUPayFrequencys

        ' The lookup fills lobjs with every pay-frequency row. On a False result the combo is left
        ' untouched and the user is told the list could not be obtained.
        lblnOK = gobjVELRERIX.TorteTecSelectEntitiesLookup("LUPayFrequency", clsQTACBL.TorteTecFieldSelectionEnum.qgsSelectAll, lobjs, False, False)

        If lblnOK Then

            With rctlCombo

                .Items.Clear()
                ' ID 99 is the sentinel that UpdateHolidayforEmployee treats as "every pay
                ' frequency". Each real entry below uses its lookup key as ID, which is compared
                ' against the employee's FKLUPayFrequency.
                .Items.Add(New DataItem(99, "All Pay Frequencies"))

                For Each lobj In lobjs.CollectionObj
                    .Items.Add(New DataItem(lobj.PKLUPayFrequency, lobj.PayFrequency))
                Next
            End With

        Else

            DisplayInformationMessage("Couldn't obtain a list of " & lstrListName)

        End If

        'destroy collection object
        lobjs = Nothing

        lobj = Nothing
        System.Windows.Forms.Cursor.Current = lThisCursor
        PopulateLookupCombos = lblnOK

        Exit Function

ERROR_Renamed:
        With Err()

            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmResetHolidayCreditAccrual.PopulateLookupCombos"
            End If

            .Raise(Err.Number, .Source, Err.Description)

        End With
    End Function

    Private Function ProcessHoliday()

        On Error GoTo ERROR_Renamed

        'vars to hold the PK Holiday & Employee
        Dim lblnOK As Boolean
        Dim lngPKHoliday As Integer
        Dim lngPKEmployee As Integer
        Dim lnode As System.Windows.Forms.TreeNode
        Dim frmCollection As System.Windows.Forms.FormCollection
        Dim lfrmMain As frmMain

        Dim vlngWhereLevel1Field As qgDisplayLevelsEnum
        Dim vlngWhereLevel1Value As Integer
        Dim vlngWhereLevel2Field As qgDisplayLevelsEnum
        Dim vlngWhereLevel2Value As Integer
        Dim vlngWhereLevel3Field As qgDisplayLevelsEnum
        Dim vlngWhereLevel3Value As Integer

        Dim vintPosInstr As Integer

        ' The main form must be open under the name "frmMain". Its tree selection decides which
        ' employees are processed.
        frmCollection = System.Windows.Forms.Application.OpenForms
        lfrmMain = CType(frmCollection.Item("frmMain"), frmMain)

        'get the chosen company from the tree view
        'Company
        ' e.g. tag = "Company:1"
        'Level
        ' tag is stored as Level:1PKDepartment:3PKDivision:-1PKLocation:2
        ' e.g. tag = "Level:1PKDepartment:3PKDivision:-1PKLocation:2"
        lblnOK = False
        Dim vstrWhereFalseFields As String = ""
        Dim vstrWhereTrueFields As String = ""
        Dim vstrWhereFields As String
        Dim vstrWhereTables As String = ""
        Dim vstrWhereAliases As String = ""
        Dim vstrFromFields As String = ""
        Dim vstrLevelsDesc As String = ""

        ' The node name prefix chooses the scope. "Com" processes the current company, "Emp" the
        ' current employee, and names starting "Level" a department/division/location subset. Any
        ' other node does nothing and returns False.
        Select Case LeftString(lfrmMain.tvwCompany.SelectedNode.Name, 3)
            Case "Com"
                ' The company key comes from gobjGlobalData rather than from the node. The
                ' completion message is shown whatever lblnOK holds.
                lblnOK = UpdateHolidayForCompany(CInt(gobjGlobalData.CurrentCompany.PKCompany))
                DisplayInformationMessage("All employees updated.")
            Case "Emp"
                ' A single employee gives a one-step progress bar, filled after the update
                ' returns.
                prgBulkPay.Minimum = 0
                prgBulkPay.Maximum = 1
                lblnOK = UpdateHolidayforEmployee(CInt(gobjGlobalData.CurrentEmployee.PKEmployee))
                prgBulkPay.Value = 1
                DisplayInformationMessage("All employees updated.")
            Case Else
                ' For a tag such as "Level:1PKDepartment:3PKDivision:-1PKLocation:2",
                ' ExtractLevelsFromTag fills the three level field/value pairs passed below. Those
                ' pairs then restrict the employee fetch in UpdateHolidayForLevel.
                If LeftString(lfrmMain.tvwCompany.SelectedNode.Name, 5) = "Level" Then

                    lnode = lfrmMain.tvwCompany.SelectedNode
                    vintPosInstr = InStr(1, lnode.FullPath, "\")
                    vstrWhereFields = Mid(lnode.FullPath, vintPosInstr + 1)
                    ' Tag
                    lblnOK = ExtractLevelsFromTag(CStr(lnode.Tag), vlngWhereLevel1Field, vlngWhereLevel1Value, vlngWhereLevel2Field, vlngWhereLevel2Value, vlngWhereLevel3Field, vlngWhereLevel3Value)
                    ReturnDeptDivLoc(CInt(vlngWhereLevel1Field), vlngWhereLevel1Value, CInt(vlngWhereLevel2Field), vlngWhereLevel2Value, CInt(vlngWhereLevel3Field), vlngWhereLevel3Value, vstrWhereFalseFields, vstrWhereTrueFields, vstrLevelsDesc)

                    lblnOK = UpdateHolidayForLevel(vlngWhereLevel1Field, vlngWhereLevel1Value, vlngWhereLevel2Field, vlngWhereLevel2Value, vlngWhereLevel3Field, vlngWhereLevel3Value, CInt(gobjGlobalData.CurrentCompany.PKCompany))
                    DisplayInformationMessage("All employees updated.")
                End If
        End Select

        ProcessHoliday = lblnOK
        lfrmMain = Nothing

        Exit Function

ERROR_Renamed:
        With Err()

            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmResetHolidayCreditAccrual.ProcessHoliday"
            End If

            .Raise(Err.Number, .Source, Err.Description)

        End With
    End Function

    Private Sub txtCFBalance_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCFBalance.Enter
        ' Entering the balance box passes it to SelectText with a start of 0 so a new figure can
        ' be typed.
        SelectText(txtCFBalance, 0)
    End Sub

    Private Sub txtCFBalance_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtCFBalance.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' ValidDigit returns 0 for a rejected key. The zero character is written back and the
        ' keystroke marked handled, so it never reaches the box.
        KeyAscii = ValidDigit(KeyAscii, False, True)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If

    End Sub

    Private Sub txtCFBalance_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtCFBalance.Validating
        ' Cancel is copied out and written back unchanged, so reformatting the box through
        ' FormatNumber_Renamed never stops focus from leaving it.
        Dim Cancel As Boolean = eventArgs.Cancel
        FormatNumber_Renamed(txtCFBalance, 2)
        eventArgs.Cancel = Cancel
    End Sub

    Private Function UpdateHolidayForCompany(ByVal vlngPKCompany As Integer) As Boolean

        ' vars for holding company & pension details
        Dim lblnOK As Boolean
        Dim lcolEmployeesForCompanys As clsEmployeesForCompanys
        Dim lobjEmployeesForCompany As clsEmployeesForCompany
        Dim llngSelectCounter As Integer
        On Error GoTo ERROR_Renamed

        lblnOK = False

        lcolEmployeesForCompanys = New clsEmployeesForCompanys
        ' All employees of the company are fetched, sorted by surname, with no level filters (each
        ' level is None with -1). True is passed in the position where UpdateHolidayForLevel
        ' passes the company's IncludeLeavers setting, so leaver filtering is left to
        ' chkIncLeavers in UpdateHolidayforEmployee.
        lblnOK = gobjVELRERIX.TorteTecSelectEmployeesForCompany(vlngPKCompany, gobjGlobalData.CurrentUser.QPayMode, lcolEmployeesForCompanys, 0, clsQTACBL.TorteTecSortEmployeeField.qgsSurname, True, clsQTACBL.TorteTecSearchField.qgsNoSearchField, clsQTACBL.TorteTecSearchComparison.qgsNoComparison, "", clsQTACBL.qgDisplayLevelsEnum.qgDisplayLevelNone, -1, clsQTACBL.qgDisplayLevelsEnum.qgDisplayLevelNone, -1, clsQTACBL.qgDisplayLevelsEnum.qgDisplayLevelNone, -1, clsQTACBL.qgDisplayLevelsEnum.qgDisplayLevelNone, 0, clsQTACBL.enmEmployeeTypeSelection.enmAllEmployees)


        If lblnOK Then

            prgBulkPay.Minimum = 0
            ' The bar runs from 0 to the employee count and is stepped before each update, so it
            ' reaches the maximum on the last employee.
            prgBulkPay.Maximum = lcolEmployeesForCompanys.Count
            prgBulkPay.Value = 0

            For Each lobjEmployeesForCompany In lcolEmployeesForCompanys.CollectionObj

                ' Move the progress bar step on
                prgBulkPay.Value = prgBulkPay.Value + 1

                lblnOK = UpdateHolidayforEmployee(lobjEmployeesForCompany.PKEmployee)

                If lblnOK = True Then
                    ' Only employees actually saved are counted. Those skipped by the leaver or
                    ' pay-frequency filters return False and are not counted.
                    llngSelectCounter = llngSelectCounter + 1
                End If
            Next

        End If

        ' Returns True if at least one employee was saved. A failed fetch, an empty list, or every
        ' employee filtered out gives False.
        If llngSelectCounter > 0 Then
            Return True
        Else
            Return False
        End If

        Exit Function

ERROR_Renamed:
        With Err()

            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmResetHolidayCreditAccrual.UpdateHolidayForCompany"
            End If

            .Raise(Err.Number, .Source, Err.Description)

        End With
    End Function


    Private Function UpdateHolidayforEmployee(ByVal vlngPKEmployee As Integer) As Boolean

        ' vars for holding employee details
        Dim lblnOK As Boolean
        Dim lobjEmployees As clsEmployees
        Dim lobjEmployee As clsEmployee
        Dim lblnEmployeeSelected As Boolean
        Dim lblnRespOK As Boolean

        Dim lobjDataItem As DataItem

        On Error GoTo ERROR_Renamed

        lblnOK = False
        lblnEmployeeSelected = False

        lobjEmployees = New clsEmployees

        ' Loads the one employee row by key. If the select fails, the function returns False
        ' without changing anything.
        If gobjVELRERIX.TorteTecSelectEntity("Employee", vlngPKEmployee, lobjEmployees) Then
            With lobjEmployees(1)

                ' Employees whose LeaveDate equals DateNotDefined() are always eligible. Others
                ' pass only when the include-leavers box is ticked.
                If .LeaveDate = DateNotDefined() Or chkIncLeavers.Checked Then

                    'Are we using a specific pay frequency
                    lobjDataItem = CType(Me.cboPayFrequency.Items(Me.cboPayFrequency.SelectedIndex), DataItem)

                    ' An employee matches a specific choice when their FKLUPayFrequency equals the
                    ' selected item's ID. The second test below also accepts everyone when the
                    ' "All Pay Frequencies" item (ID 99) is selected.
                    If lobjEmployees(1).FKLUPayFrequency = lobjDataItem.ID Then
                        lblnEmployeeSelected = True
                    End If

                    lobjDataItem = CType(Me.cboPayFrequency.Items(Me.cboPayFrequency.SelectedIndex), DataItem)

                    'Or are we using all pay frequencies
                    If 99 = lobjDataItem.ID Then
                        lblnEmployeeSelected = True
                    End If


                    ' If the employee meets the criteria then update the
                    ' employee data
                    If lblnEmployeeSelected Then

                        ' If selection is to NOT carry forward holcreds, then reset holcred value
                        If Me.chkCFHolCred.CheckState = CheckState.Unchecked Then
                            ' Without carry forward, accrued, taken and adjustment are all zeroed
                            ' and ResetHolidayCredits is flagged before saving.
                            lobjEmployees(1).CFHolidayCreditsAccrued = 0
                            lobjEmployees(1).CFHolidayCreditsTaken = 0
                            lobjEmployees(1).CFHolidayCreditsAdjustment = 0
                            lobjEmployees(1).ResetHolidayCredits = True
                        End If


                        ' If selected is to carry forward then change c/f value to c/f value + avail value - taken value
                        If Me.chkCFHolCred.CheckState = CheckState.Checked Then

                            ' With carry forward, the new accrued figure is accrued plus
                            ' adjustment minus taken. For example, 10 accrued, 3 adjustment and 5
                            ' taken give 8 carried, after which taken and adjustment are zeroed.
                            lobjEmployees(1).CFHolidayCreditsAccrued = lobjEmployees(1).CFHolidayCreditsAccrued + .CFHolidayCreditsAdjustment - lobjEmployees(1).CFHolidayCreditsTaken
                            lobjEmployees(1).CFHolidayCreditsTaken = 0
                            lobjEmployees(1).CFHolidayCreditsAdjustment = 0
                            lobjEmployees(1).ResetHolidayCredits = True
                        End If

                        ' The restrict box's state is read even when it is disabled.
                        If Me.chkRestrict.CheckState = CheckState.Checked Then
                            'If the contributions are restricted then see if we are trying to carry
                            'forward too many
                            If lobjEmployees(1).CFHolidayCreditsAccrued + .CFHolidayCreditsAdjustment > CDbl(Me.txtCFBalance.Text) Then
                                lobjEmployees(1).CFHolidayCreditsAccrued = CDbl(Me.txtCFBalance.Text)
                            End If
                        End If
                        ' The result is True only if this save call reports success. Filtered-out
                        ' employees keep the initial False.
                        lblnRespOK = gobjVELRERIX.TorteTecUpdateEntity("employee", lobjEmployees(1))
                    End If
                End If
            End With
        End If

        UpdateHolidayforEmployee = lblnRespOK

        Exit Function

ERROR_Renamed:
        With Err()

            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmResetHolidayCreditAccrual.UpdateHolidayForEmployee"
            End If

            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Function

    Private Function UpdateHolidayForLevel(ByVal vlngWhereLevel1Field As qgDisplayLevelsEnum, ByVal vlngWhereLevel1Value As Integer, ByVal vlngWhereLevel2Field As qgDisplayLevelsEnum, ByVal vlngWhereLevel2Value As Integer, ByVal vlngWhereLevel3Field As qgDisplayLevelsEnum, ByVal vlngWhereLevel3Value As Integer, ByVal vlngPKCompany As Integer) As Boolean

        Dim lblnOK As Boolean
        Dim lblnOK1 As Boolean
        Dim lblnUserWarnedPension As Boolean
        Dim lcolEmployeesForCompanys As clsEmployeesForCompanys
        Dim lobjEmployeesForCompany As clsEmployeesForCompany
        Dim llngSelectCounter As Integer

        Dim lenmSortOrder As clsQTACBL.TorteTecSortEmployeeField

        On Error GoTo ERROR_Renamed

        'initialise vars
        lblnOK = False
        lblnUserWarnedPension = False

        lcolEmployeesForCompanys = New clsEmployeesForCompanys

        ' The company's sort flags choose the fetch order, combining tax period with staff number
        ' or name when SortByCurrentTaxPeriod is set. If no case matches, lenmSortOrder keeps the
        ' enum's default zero value.
        Select Case True
            Case gobjGlobalData.CurrentCompany.SortByStaffNumber And Not gobjGlobalData.CurrentCompany.SortByCurrentTaxPeriod
                lenmSortOrder = clsQTACBL.TorteTecSortEmployeeField.qgsEmployeeStaffNo
            Case gobjGlobalData.CurrentCompany.SortByStaffName And Not gobjGlobalData.CurrentCompany.SortByCurrentTaxPeriod
                lenmSortOrder = clsQTACBL.TorteTecSortEmployeeField.qgsSurname
            Case gobjGlobalData.CurrentCompany.SortByCurrentTaxPeriod And gobjGlobalData.CurrentCompany.SortByStaffNumber
                lenmSortOrder = clsQTACBL.TorteTecSortEmployeeField.qgsCurrentTaxPeriodAndStaff
            Case gobjGlobalData.CurrentCompany.SortByCurrentTaxPeriod And gobjGlobalData.CurrentCompany.SortByStaffName
                lenmSortOrder = clsQTACBL.TorteTecSortEmployeeField.qgsCurrentTaxPeriodAndName
        End Select

        ' Get all the employees for the current company that has been selected
        lblnOK1 = gobjGlobalData.CurrentCompany.IncludeLeavers

        ' Unlike the company routine, this fetch passes the current user's key and the three level
        ' field/value pairs from the tree tag, so only employees in that
        ' department/division/location subset are returned.
        lblnOK = gobjVELRERIX.TorteTecSelectEmployeesForCompany(CInt(gobjGlobalData.CurrentCompany.PKCompany), gobjGlobalData.CurrentUser.QPayMode, lcolEmployeesForCompanys, gobjGlobalData.CurrentUser.PKUser, lenmSortOrder, lblnOK1, clsQTACBL.TorteTecSearchField.qgsNoSearchField, clsQTACBL.TorteTecSearchComparison.qgsNoComparison, "", vlngWhereLevel1Field, vlngWhereLevel1Value, vlngWhereLevel2Field, vlngWhereLevel2Value, vlngWhereLevel3Field, vlngWhereLevel3Value, clsQTACBL.qgDisplayLevelsEnum.qgDisplayLevelNone, 0, clsQTACBL.enmEmployeeTypeSelection.enmAllEmployees)

        If lblnOK Then

            With gobjGlobalData.CurrentCompany

                prgBulkPay.Minimum = 0
                ' The bar is sized to the fetched list and stepped once before each employee
                ' update.
                prgBulkPay.Maximum = lcolEmployeesForCompanys.Count
                prgBulkPay.Value = 0

                For Each lobjEmployeesForCompany In lcolEmployeesForCompanys.CollectionObj

                    ' Move the progress bar step on
                    prgBulkPay.Value = prgBulkPay.Value + 1

                    lblnUserWarnedPension = False
                    ' lblnOK is overwritten on every pass, so the function's result reflects only
                    ' the last employee processed. An empty list leaves the fetch result in place.
                    lblnOK = UpdateHolidayforEmployee(lobjEmployeesForCompany.PKEmployee)

                Next

            End With

        End If

        UpdateHolidayForLevel = lblnOK

        Exit Function

ERROR_Renamed:
        With Err()

            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmResetHolidayCreditAccrual.UpdateHolidayForLevel"
            End If

            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Function
    
End Class
