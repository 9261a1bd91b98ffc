Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports VELRERIX
Imports TelreNia1718
Imports DORVAVO
Imports GalneRen1718

Partial Friend Class frmBatchRecordMaintenance
    Inherits System.Windows.Forms.Form

    '*********** Member variables************


    Private Function InsertData(ByRef robjTempBatchInput As clsTempBatchInput) As Boolean

        '   Parameters: A BatchInput object in which to insert the values from the
        '                current screen

        '   Purpose:    Calls the functions which communicate with the DAL to
        '               insert the data from the controls on the screen into the
        '               database

        '   Returns:    TRUE is successful, else False

        On Error GoTo PROC_ERR

        Dim blnOK As Boolean
        Dim strWYT As String = ""
        Dim blnTransOpen As Boolean
        Dim lngErrNumber As Integer
        Dim strErrSource As String
        Dim strErrDescription As String

        blnOK = True

        '   open transaction
        blnOK = gobjVELRERIX.TorteTecBeginTransaction
        blnTransOpen = blnOK
        ' If the transaction cannot be opened, nothing is inserted, and blnOK is already False
        ' from the call above.
        If blnOK Then

            '   insert into the database
            If InsertTempBatchInput(robjTempBatchInput) Then
                blnOK = True
            Else
                blnOK = False
                strWYT = "Batch Input could not be inserted"
            End If

            ' After a successful rollback, blnOK stays False, so the caller still sees failure
            ' together with the insert message. A failed rollback replaces that message.
            If blnOK Then
                '   commit the transaction
                If Not gobjVELRERIX.TorteTecCommitTransaction Then
                    strWYT = "Failed to commit transaction"
                    blnOK = False
                End If
            Else
                '   rollback the transaction
                If Not gobjVELRERIX.TorteTecRollbackTransaction Then
                    strWYT = "Failed to rollback the transaction"
                    blnOK = False
                End If
            End If
            blnTransOpen = False

        Else
            strWYT = "Failed to open transaction"
        End If

        ' Every failure path sets a message, so the test on strWYT only stops an empty message
        ' box.
        If Not blnOK And strWYT <> "" Then
            '   display the warning message
            Call DisplayInformationMessage(strWYT)
        End If

        InsertData = blnOK
        Exit Function

PROC_ERR:
        ' Only errors whose source is still this project get the procedure name. Errors from lower
        ' layers keep their own source, and all errors are raised again to the caller.
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmBatchRecordMaintenance.InsertData"
        lngErrNumber = Err.Number
        strErrSource = Err.Source
        strErrDescription = Err.Description
        If blnTransOpen Then Call gobjVELRERIX.TorteTecRollbackTransaction()
        Err.Raise(lngErrNumber, strErrSource, strErrDescription)

    End Function


    Private Function InsertTempBatchInput(ByRef robjTempBatchInput As clsTempBatchInput) As Boolean

        '   Parameters: A BatchInput object in which to insert the values from the
        '                current screen

        '   Purpose:    Calls the functions which communicate with the DAL to
        '               insert the data from the controls on the screen into the
        '               database

        On Error GoTo PROC_ERR

        ' Type 20 entries are inserted exactly as passed in, with no values copied from the screen
        ' controls. The list view never shows type 20, 17 or 11 entries, so these records never
        ' come from the form's own fields.
        If robjTempBatchInput.BatchExtraInputType = 20 Then

            InsertTempBatchInput = gobjVELRERIX.TorteTecInsertEntity("TempBatchInput", robjTempBatchInput, -1)

        Else

            '   copy the control values into the clsTempBatchInput object
            If CopyControlsToTempBatchInputObject(robjTempBatchInput) Then

                '   insert into the database
                InsertTempBatchInput = gobjVELRERIX.TorteTecInsertEntity("TempBatchInput", robjTempBatchInput, -1)

            End If

        End If

        Exit Function

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmBatchRecordMaintenance.InsertTempBatchInput"
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function


    Private Function CopyControlsToTempBatchInputObject(ByRef robjTempBatchInput As clsTempBatchInput) As Boolean

        '   Parameters: TempBatchInput object
        '   Purpose:    Copy the details from the controls to the relevant properties
        '               of Tempbatchinput object.
        '               If a key is required, put in the correct lookup function
        '   Returns:    True if successful, else False

        On Error GoTo PROC_ERR

        Dim intBatchExtraInputType As Integer
        Dim intInpuTypeKey As Integer
        Dim objLUInputType As DataItem

        With robjTempBatchInput

            '   if mode is update go and get the selected ideal record
            '   otherwise it is a new record
            If ModificationMode = qgModificationModeEnum.qgModificationModeUpdate Then
                ' In update mode the key comes from the Tag of the focused list row, which
                ' PopulateListViewItem sets to PKTempBatchInput. A row must have focus here, or
                ' FocusedItem is Nothing and the call fails.
                .PKTempBatchInput = CLng(lvwBatch.FocusedItem.Tag)
            Else
            End If

            ' With no selection, both keys are -1, so the entry is saved with neither an
            ' addition/deduction nor an extra input type.
            If cboAdditionDeductionShortDesc.SelectedIndex >= 0 Then
                '   get the lookup item from the collection
                objLUInputType = CType(cboAdditionDeductionShortDesc.Items.Item(cboAdditionDeductionShortDesc.SelectedIndex), DataItem)

                '   get the new lookup key
                Call SetInputTypesKeys(objLUInputType.ID, intInpuTypeKey, intBatchExtraInputType)

                ' SetInputTypesKeys sets exactly one of these two to -1. Extra input types get
                ' FKAdditionDeduction -1, and addition/deduction items get BatchExtraInputType -1.
                .FKAdditionDeduction = intInpuTypeKey
                .BatchExtraInputType = intBatchExtraInputType

            Else
                .FKAdditionDeduction = -1
                .BatchExtraInputType = -1

            End If

            If cboEmployee.SelectedIndex >= 0 Then
                '   get the lookup item from the collection
                objLUInputType = CType(cboEmployee.Items.Item(cboEmployee.SelectedIndex), DataItem)
                .FKEmployee = objLUInputType.ID
            Else
                .FKEmployee = -1
            End If

            .FKCompany = gobjGlobalData.CurrentCompany.PKCompany

            ' Only an empty box or a single space counts as zero. Any other non-numeric text makes
            ' CDbl raise, and PROC_ERR passes that on to the caller.
            If (txtAmount.Text = " ") Or (txtAmount.Text = "") Then
                .Amount = 0
            Else
                .Amount = CDbl(txtAmount.Text)
            End If

            ' There is no blank check here, so an empty batch code raises instead of defaulting.
            .BatchCode = CInt(txtBatchCode.Text)

            If chkFileImport.CheckState = System.Windows.Forms.CheckState.Checked Then
                .FileImport = True
            Else
                .FileImport = False
            End If

            If (txtHours.Text = " ") Or (txtHours.Text = "") Then
                .Hours = 0
            Else
                .Hours = CDbl(txtHours.Text)
            End If
            ' An empty sequence is stored as -1. A single space is not treated as empty and
            ' reaches CInt.
            If txtSequenceNumber.Text = "" Then
                .SequenceNumber = -1
            Else
                .SequenceNumber = CInt(txtSequenceNumber.Text)
            End If
            .Value = txtValue.Text
            If chkProcessed.CheckState = System.Windows.Forms.CheckState.Checked Then
                .Processed = True
            Else
                .Processed = False
            End If

            ' Only the date part is kept, so the time of day is dropped.
            .CreatedDate = Now.Date


        End With


        CopyControlsToTempBatchInputObject = True
        Exit Function

PROC_ERR:

        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmBatchRecordMaintenance.CopyControlsToTempBatchInputObject"
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    Private Function SetInputTypesKeys(ByVal vlngInputTypesKey As Integer, _
                            ByRef rlngFKAdditionDeduction As Integer, ByRef rlngBatchExtraInputType As Integer) _
                            As Boolean


        '   Purpose:    Accepts the key of the item selected in the dropdoen
        '               list and gets the relevant value for BatchExtraInputTypesKey
        '               or InputTypeKey depending on which is being returned

        On Error GoTo PROC_ERR

        ' Each Case compares against a member field, so the first Case whose field equals the key
        ' wins. Any fields holding the same value make the later Cases unreachable. Integer fields
        ' that have not been assigned all hold 0.
        Select Case vlngInputTypesKey

            ' The type numbers given here must match the Select Case in PopulateListViewItem, or
            ' saved entries will be listed without a code and description.
            Case mlngHoursItemData

                rlngFKAdditionDeduction = -1
                rlngBatchExtraInputType = 1

            Case mlngHolidayHoursPayItemData

                rlngFKAdditionDeduction = -1
                rlngBatchExtraInputType = 2

            Case mlngHolidayHoursItemData

                rlngFKAdditionDeduction = -1
                rlngBatchExtraInputType = 3


            Case mlngHolidayPayItemData

                rlngFKAdditionDeduction = -1
                rlngBatchExtraInputType = 9

            Case mlngTaxCodeItemData

                rlngFKAdditionDeduction = -1
                rlngBatchExtraInputType = 4

            Case mlngSalaryItemData

                rlngFKAdditionDeduction = -1
                rlngBatchExtraInputType = 7

            Case mlngSalaryItemData

                rlngFKAdditionDeduction = -1
                rlngBatchExtraInputType = 7

            Case mlngHourlyRateItemData

                rlngFKAdditionDeduction = -1
                rlngBatchExtraInputType = 8

            Case mlngBankSortItemData

                rlngFKAdditionDeduction = -1
                rlngBatchExtraInputType = 5

            Case mlngBankAccItemData

                rlngFKAdditionDeduction = -1
                rlngBatchExtraInputType = 6

            Case mlngW1M1ItemData

                rlngFKAdditionDeduction = -1
                rlngBatchExtraInputType = 14
            Case mlngHolidayDays
                rlngFKAdditionDeduction = -1
                rlngBatchExtraInputType = 15
            Case mlngSTDHours
                rlngFKAdditionDeduction = -1
                rlngBatchExtraInputType = 16
            Case mlngBasicThisPeriod
                rlngFKAdditionDeduction = -1
                rlngBatchExtraInputType = 10
            Case mlngHolAcc
                rlngFKAdditionDeduction = -1
                rlngBatchExtraInputType = 13

            ' Any key that is not one of the extra input item values is taken to be an
            ' AdditionDeduction primary key.
            Case Else

                rlngFKAdditionDeduction = vlngInputTypesKey
                rlngBatchExtraInputType = -1

        End Select


        SetInputTypesKeys = True
        Exit Function

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmBatchRecordMaintenance.SetInputTypesKeys"
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    Private Function PopulateListView(ByVal vlngBatchCode As Integer) As Boolean

        '   Purpose:    Interface with the BL to get all the records and
        '               display the details in the list view
        '   Returns:    True if successful, else false

        On Error GoTo PROC_ERR

        Dim blnOK As Boolean

        Dim objTempBatchInputs As clsTempBatchInputs
        Dim objTempBatchInput As clsTempBatchInput

        Dim objLvwType As System.Windows.Forms.ListView
        Dim intCount As Integer
        Dim objEmployeesForCompany As clsEmployeesForCompany
        Dim lngEmpCount As Integer
        Dim lngTaxWM As Integer
        Dim objCursor As System.Windows.Forms.Cursor

        blnOK = False

        objCursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        objTempBatchInputs = New clsTempBatchInputs
        ' If the select fails, the list is not cleared, the existing rows stay, and the function
        ' still returns True.
        If gobjVELRERIX.TorteTecSelectEntityBylng("TempBatchInput", "BatchCode", vlngBatchCode, objTempBatchInputs) Then

            ' When the batch already has a week/month value, it is shown and locked so that later
            ' entries in the batch cannot change it.
            If ReturnBatchPayWM(vlngBatchCode, lngTaxWM) Then
                txtTaxWM.Text = CStr(lngTaxWM)
                txtTaxWM.Enabled = False
            End If

            objLvwType = lvwBatch

            objLvwType.Items.Clear()

            lngEmpCount = 0

            objEmployeesForCompany = New clsEmployeesForCompany()
            ' The collection is 1-based.
            For intCount = 1 To objTempBatchInputs.Count

                ' Records with both keys 0 or -1 carry neither an addition/deduction nor an extra input
                ' type, so they are not listed.
                If objTempBatchInputs.Item(intCount).BatchExtraInputType <= 0 And _
                    objTempBatchInputs.Item(intCount).FKAdditionDeduction <= 0 Then
                    '   Skip this record
                ElseIf (objTempBatchInputs.Item(intCount).BatchExtraInputType = 9) And _
                    (gobjGlobalData.CurrentCompany.AllowHolAccRelease = True) Then
                    'Skip this record
                ElseIf Not objTempBatchInputs.Item(intCount).BatchExtraInputType = 20 And _
                        Not objTempBatchInputs.Item(intCount).BatchExtraInputType = 17 And _
                        Not objTempBatchInputs.Item(intCount).BatchExtraInputType = 11 Then
                    ' One employee object is reused across the loop, and PopulateListViewItem
                    ' replaces it whenever the employee changes. Only consecutive entries for the
                    ' same employee avoid a fresh database read.
                    Call PopulateListViewItem(objTempBatchInputs.Item(intCount), objEmployeesForCompany)

                End If


            Next intCount
            objLvwType = Nothing
        End If

        objTempBatchInputs = Nothing


        System.Windows.Forms.Cursor.Current = objCursor


        PopulateListView = True
        Exit Function

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmBatchRecordMaintenance.PopulateListView"
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function


    Private Function PopulateListViewItem(ByVal vobjTempBatchInput As clsTempBatchInput, _
                                            ByRef robjEmployeesForCompany As clsEmployeesForCompany) As Boolean

        '   Parameters: Batch object, ListItems collection
        '   Purpose:    Add the details of the Batch object passed in as a ListItem
        '               to the ListItems collection.
        '   Returns:    True is successful, else False
        '   QA1-2597 - Handle employees who haveended their employment. (2005.0611)

        On Error GoTo PROC_ERR

        Dim blnOK As Boolean
        Dim itmX As Integer              '   Used to insert new items at specified position
        Dim objLVW As System.Windows.Forms.ListViewItem
        Dim objLVWSubItem As System.Windows.Forms.ListViewItem.ListViewSubItem

        Dim objAdditionDeductions As clsAdditionDeductions
        Dim objEmployeesForCompanys As clsEmployeesForCompanys


        '   turn off the visible property while adding items to the listview
        'Denotes an insert into the VB collection hence the 5th parameter always
        'follows the key 'TableName'

        With lvwBatch

            ' Create new row entry
            .Visible = False
            ' itmX is never assigned, so every row is inserted at index 0. The last entry loaded
            ' appears first in the list.
            objLVW = .Items.Insert(itmX, Trim(vobjTempBatchInput.BatchCode))
            ' Add tag
            objLVW.Tag = CStr(vobjTempBatchInput.PKTempBatchInput)

            ' Column order matters: batch code, file import, sequence, staff number, name, code,
            ' description, hours, amount, value, processed. Every path must add the same number of
            ' sub-items.
            objLVWSubItem = objLVW.SubItems.Add("")
            If vobjTempBatchInput.FileImport Then
                objLVWSubItem.Text = "Y"
            End If

            objLVWSubItem = objLVW.SubItems.Add("")
            ' A single space rather than an empty string is used for blank cells throughout this
            ' list.
            If vobjTempBatchInput.SequenceNumber = 0 Then
                objLVWSubItem.Text = " "
            Else
                objLVWSubItem.Text = CStr(vobjTempBatchInput.SequenceNumber)
            End If

            ' Check to see if the employee has changed, if not don't go back to the DB to get that employee again
            If robjEmployeesForCompany.PKEmployee = vobjTempBatchInput.FKEmployee Then
                Call PopulateEmployeeListItems(robjEmployeesForCompany, objLVW)
            Else
                ' Different employee so load in new employee
                objEmployeesForCompanys = New clsEmployeesForCompanys()

                ' The lookup is by company and employee. When nothing is returned, the employee is
                ' treated as no longer active.
                If gobjVELRERIX.TorteTecSelectEmployeesForBatch(CInt(vobjTempBatchInput.FKCompany), CInt(vobjTempBatchInput.FKEmployee), objEmployeesForCompanys) Then
                    Call PopulateEmployeeListItems(objEmployeesForCompanys.Item(1), objLVW)
                    ' Only overwrite the object being passes in, i.e. the current employee
                    ' object, if the employee returned is not the current employee
                    robjEmployeesForCompany = New clsEmployeesForCompany()
                    ' Only the four fields that PopulateEmployeeListItems reads are copied into
                    ' the reused object.
                    robjEmployeesForCompany.PKEmployee = objEmployeesForCompanys.Item(1).PKEmployee
                    robjEmployeesForCompany.StaffNo = objEmployeesForCompanys.Item(1).StaffNo
                    robjEmployeesForCompany.Surname = objEmployeesForCompanys.Item(1).Surname
                    robjEmployeesForCompany.Forenames = objEmployeesForCompanys.Item(1).Forenames
                Else
                    'This employee is not an active employee
                    objLVWSubItem = objLVW.SubItems.Add("")
                    ' These two blank columns stand in for staff number and name, so the later
                    ' columns stay aligned with rows that have an employee.
                    objLVWSubItem.Text = " "
                    objLVWSubItem = objLVW.SubItems.Add("")
                    objLVWSubItem.Text = " "

                End If

            End If

        End With

        'Get the matching BatchInputType record for the BatchInputType key value in
        'the BatchInput record
        objAdditionDeductions = New clsAdditionDeductions

        'Get the  AdditionDeductions Code and Description from the Employee object

        'Change the select type so it selects by the ADDeduction key this solves the
        'nothohg on cboADDeduction select problem.
        If gobjVELRERIX.TorteTecSelectEntity("AdditionDeduction", _
            CInt(vobjTempBatchInput.FKAdditionDeduction), objAdditionDeductions) Then

            ' This is reached only when FKAdditionDeduction matches a record. Extra input entries
            ' saved with -1 fall through to the Select Case below.
            objLVWSubItem = objLVW.SubItems.Add("")
            If objAdditionDeductions.Item(1).ShortDesc = "" Then
                objLVWSubItem.Text = " "
            Else
                objLVWSubItem.Text = objAdditionDeductions.Item(1).ShortDesc
            End If
            ' The Tag holds the key that the code combo uses for this item, so a row can be
            ' matched back to its combo entry.
            objLVWSubItem.Tag = CStr(objAdditionDeductions.Item(1).PKAdditionDeduction)

            objLVWSubItem = objLVW.SubItems.Add("")
            If objAdditionDeductions.Item(1).Description = "" Then
                objLVWSubItem.Text = " "
            Else
                objLVWSubItem.Text = objAdditionDeductions.Item(1).Description
            End If

        Else

            'It is a BatchExtraInputType field
            Select Case vobjTempBatchInput.BatchExtraInputType

                ' The Tag values here are the combo item values for each extra input type, the
                ' same ones SetInputTypesKeys compares against.
                Case 1

                    objLVWSubItem = objLVW.SubItems.Add("")
                    objLVWSubItem.Text = "HOURS"
                    objLVWSubItem.Tag = CStr(mlngHoursItemData)

                    objLVWSubItem = objLVW.SubItems.Add("")
                    objLVWSubItem.Text = "Hours This Period"

                Case 2

                    objLVWSubItem = objLVW.SubItems.Add("")
                    objLVWSubItem.Text = "HOLHOURS"
                    objLVWSubItem.Tag = CStr(mlngHolidayHoursPayItemData)

                    objLVWSubItem = objLVW.SubItems.Add("")
                    objLVWSubItem.Text = "Holiday Hours"

                Case 3

                    objLVWSubItem = objLVW.SubItems.Add("")
                    objLVWSubItem.Text = "HOL HOURS"
                    objLVWSubItem.Tag = CStr(mlngHolidayHoursItemData)

                    objLVWSubItem = objLVW.SubItems.Add("")
                    objLVWSubItem.Text = "Holiday Hours"

                Case 9

                    objLVWSubItem = objLVW.SubItems.Add("")
                    objLVWSubItem.Text = "HPAY"
                    objLVWSubItem.Tag = CStr(mlngHolidayPayItemData)

                    objLVWSubItem = objLVW.SubItems.Add("")
                    objLVWSubItem.Text = "Accrued Holiday Paid"

                Case 6

                    objLVWSubItem = objLVW.SubItems.Add("")
                    objLVWSubItem.Text = "ACC"
                    objLVWSubItem.Tag = CStr(mlngBankAccItemData)

                    objLVWSubItem = objLVW.SubItems.Add("")
                    objLVWSubItem.Text = "Bank Account Number"

                Case 5

                    objLVWSubItem = objLVW.SubItems.Add("")
                    objLVWSubItem.Text = "SORT"
                    objLVWSubItem.Tag = CStr(mlngBankSortItemData)

                    objLVWSubItem = objLVW.SubItems.Add("")
                    objLVWSubItem.Text = "Bank Sort Code"

                Case 8

                    objLVWSubItem = objLVW.SubItems.Add("")
                    objLVWSubItem.Text = "HRRATE"
                    objLVWSubItem.Tag = CStr(mlngHourlyRateItemData)

                    objLVWSubItem = objLVW.SubItems.Add("")
                    objLVWSubItem.Text = "HRRATE"

                Case 7

                    objLVWSubItem = objLVW.SubItems.Add("")
                    objLVWSubItem.Text = "SAL"
                    objLVWSubItem.Tag = CStr(mlngSalaryItemData)

                    objLVWSubItem = objLVW.SubItems.Add("")
                    objLVWSubItem.Text = "Annual Salary"


                Case 4

                    objLVWSubItem = objLVW.SubItems.Add("")
                    objLVWSubItem.Text = "TAX"
                    objLVWSubItem.Tag = CStr(mlngTaxCodeItemData)

                    objLVWSubItem = objLVW.SubItems.Add("")
                    objLVWSubItem.Text = "Tax Code"

                Case 14

                    'W1/M1 flag
                    objLVWSubItem = objLVW.SubItems.Add("")
                    objLVWSubItem.Text = "W1M1"
                    objLVWSubItem.Tag = CStr(mlngW1M1ItemData)

                    objLVWSubItem = objLVW.SubItems.Add("")
                    objLVWSubItem.Text = "W1M1"

                Case 15

                    'Holiday days flag
                    objLVWSubItem = objLVW.SubItems.Add("")
                    objLVWSubItem.Text = "HOL DAYS"
                    objLVWSubItem.Tag = CStr(mlngHolidayDays)

                    objLVWSubItem = objLVW.SubItems.Add("")
                    objLVWSubItem.Text = "Holiday Days"

                Case 16

                    'Standard Hours flag
                    objLVWSubItem = objLVW.SubItems.Add("")
                    objLVWSubItem.Text = "STD HRS"
                    objLVWSubItem.Tag = CStr(mlngSTDHours)

                    objLVWSubItem = objLVW.SubItems.Add("")
                    objLVWSubItem.Text = "Standard Hours"

                Case 10

                    'Basic this period flag
                    objLVWSubItem = objLVW.SubItems.Add("")
                    objLVWSubItem.Text = "BASIC"
                    objLVWSubItem.Tag = CStr(mlngBasicThisPeriod)

                    objLVWSubItem = objLVW.SubItems.Add("")
                    objLVWSubItem.Text = "Basic this Period"

                Case 13

                    'Holiday Accrual flag
                    objLVWSubItem = objLVW.SubItems.Add("")
                    objLVWSubItem.Text = "HOLACC"
                    objLVWSubItem.Tag = CStr(mlngHolAcc)

                    objLVWSubItem = objLVW.SubItems.Add("")
                    objLVWSubItem.Text = "Holiday Accrual"

            End Select

        End If

        ' Zero hours and a zero amount show as blank, so a real zero cannot be told apart from a
        ' blank in the list.
        objLVWSubItem = objLVW.SubItems.Add("")
        If vobjTempBatchInput.Hours = 0 Then
            objLVWSubItem.Text = " "
        Else
            objLVWSubItem.Text = CStr(vobjTempBatchInput.Hours)
        End If

        objLVWSubItem = objLVW.SubItems.Add("")
        If vobjTempBatchInput.Amount = 0 Then
            objLVWSubItem.Text = " "
        Else
            objLVWSubItem.Text = FormatString(CStr(vobjTempBatchInput.Amount), "##.00")
        End If

        objLVWSubItem = objLVW.SubItems.Add("")
        If vobjTempBatchInput.Value = "" Then
            objLVWSubItem.Text = " "
        Else
            objLVWSubItem.Text = vobjTempBatchInput.Value
        End If


        objLVWSubItem = objLVW.SubItems.Add("")
        If vobjTempBatchInput.Processed Then
            objLVWSubItem.Text = "Y"
        End If

        With lvwBatch
            .Visible = True
            ' Focus goes to the first row, which is the most recently inserted one because rows
            ' are inserted at index 0.
            If .Items.Count > 0 Then
                .FocusedItem = .Items(0)
            End If
        End With

        'Keep track of the sequencenumber in the code not the text in the text
        'control.
        If MaxSequence < vobjTempBatchInput.SequenceNumber Then
            ' MaxSequence records the highest sequence number loaded, so the next sequence number
            ' does not depend on what is typed in the text box.
            MaxSequence = vobjTempBatchInput.SequenceNumber
        End If
        ' DoEvents lets the form repaint while a long batch is loading, one row at a time.
        System.Windows.Forms.Application.DoEvents()
        objEmployeesForCompanys = Nothing

        objAdditionDeductions = Nothing

        objLVW = Nothing
        objLVWSubItem = Nothing

        blnOK = True

        PopulateListViewItem = blnOK
        Exit Function

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmBatchRecordMaintenance.PopulateListViewItem"
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    Private Function PopulateEmployeeListItems(ByVal vobjEmployeesForCompany As clsEmployeesForCompany, ByRef robjlvwItem As System.Windows.Forms.ListViewItem) As Boolean

        '   Parameters: Current ListItem, Employee details to be added
        '   Purpose:    Add the relevant employee details to the current ListView item
        '   Returns:    True is successful, else False
        On Error GoTo PROC_ERR

        Dim blnOK As Boolean
        Dim objLVWSubItem As System.Windows.Forms.ListViewItem.ListViewSubItem
        Dim strName As String

        blnOK = False

        objLVWSubItem = robjlvwItem.SubItems.Add("")
        If vobjEmployeesForCompany.StaffNo = "" Then
            objLVWSubItem.Text = " "
        Else
            objLVWSubItem.Text = vobjEmployeesForCompany.StaffNo
        End If
        ' The Tag keeps the employee key, so the row can be linked back to the employee without
        ' reading the staff number text.
        objLVWSubItem.Tag = CStr(vobjEmployeesForCompany.PKEmployee)


        objLVWSubItem = robjlvwItem.SubItems.Add("")
        If vobjEmployeesForCompany.Surname = "" Then
            objLVWSubItem.Text = " "
        Else
            If Len(vobjEmployeesForCompany.Forenames) > 0 Then
                ' The name is shown as "Surname, Forenames", or as the surname alone when there
                ' are no forenames.
                strName = vobjEmployeesForCompany.Surname & ", " & vobjEmployeesForCompany.Forenames
            Else
                strName = vobjEmployeesForCompany.Surname
            End If

            objLVWSubItem.Text = strName
        End If

        blnOK = True

        PopulateEmployeeListItems = blnOK
        Exit Function

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmBatchRecordMaintenance.PopulateEmployeeListItems"
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    Private Function AddItemToListView(ByVal vobjTempBatchInput As clsTempBatchInput) As Boolean

        '   Parameters: Item to be added to listview control
        '   Purpose:    Provide functionality to add the Item to the listview control
        '               The details of the new item are copied from the Item object

        '   Returns     True is successful, else False


        On Error GoTo PROC_ERR

        Dim blnOK As Boolean
        Dim objCursor As System.Windows.Forms.Cursor
        Dim objEmployeesForCompany As clsEmployeesForCompany

        blnOK = False

        objCursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' A new, empty employee object is passed each time, so a single added row always reads its
        ' employee from the database.
        objEmployeesForCompany = New clsEmployeesForCompany

        Call PopulateListViewItem(vobjTempBatchInput, objEmployeesForCompany)

        lvwBatch.Refresh()
        System.Windows.Forms.Cursor.Current = objCursor

        blnOK = True
        AddItemToListView = blnOK

        Exit Function

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmBatchRecordMaintenance.AddItemToListView"
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function

    Private Function SetDefaultValues() As Boolean

        '   Parameters: none
        '   Purpose:    Set the default value for sequence number on the form, hours
        '               and Amount

        On Error GoTo PROC_ERR

        ' Setting these texts fires their TextChanged handlers. For the sequence box, that marks
        ' the form Dirty.
        txtSequenceNumber.Text = CStr(1)

        txtHours.Text = CStr(0)
        txtAmount.Text = CStr(0)



        ' Weeks are set from the company pay frequency only when there are employees to choose
        ' from.
        If cboEmployee.Items.Count > 0 Then

            Call SetNumberOfWeeks(CInt(gobjGlobalData.CurrentCompany.FKLUPayFrequency))

        End If


        Exit Function

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmBatchRecordMaintenance.SetDefaultValues"
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function

    Private Sub txtHours_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtHours.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' ValidDigit returns 0 for a key it rejects. Setting Handled then stops that character
        ' from reaching the box.
        KeyAscii = ValidDigit(KeyAscii, True, True)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub txtHours_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtHours.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        Call FormatNumber_Renamed(txtHours, 2)
        eventArgs.Cancel = Cancel
    End Sub
    Private Sub txtTaxWM_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTaxWM.Enter
        Call SelectText(txtTaxWM, 0)
    End Sub
    Private Sub txtTaxWM_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtTaxWM.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        KeyAscii = ValidDigit(KeyAscii, False, False)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub txtTaxWM_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtTaxWM.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        On Error GoTo PROC_ERR
        ' Cancelling keeps focus in the box until the value passes ValidateControl.
        If Not ValidateControl("txtTaxWM") Then
            Cancel = True
        End If

        GoTo PROC_EXIT

' This is an event handler with no caller to pass the error to, so the error is displayed instead
' of raised, and the validation is not cancelled.
PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmBatchRecordMaintenance.txtTaxWM_Validate"
        Call DisplayErrorMessage(Err)

PROC_EXIT:
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub txtSequenceNumber_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSequenceNumber.TextChanged
        ' Any change to the sequence number, including a programmatic one, marks the entry as
        ' having unsaved changes.
        Dirty = True
    End Sub


    Private Sub txtSequenceNumber_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSequenceNumber.Enter
        Call SelectText(txtSequenceNumber, 0)
    End Sub

    Private Sub txtSequenceNumber_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtSequenceNumber.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        KeyAscii = ValidDigit(KeyAscii, False, True)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
End Class
