' Maintains the rows of a pay batch stored as TempBatchInput entities, editing one row at a time
' through gobjVELRERIX. The focused row of lvwBatch is copied into the edit controls by
' PopulateCurrentBatchInput. Changes are written by UpdateData, which runs UpdateTempBatchInput
' inside a begin/commit/rollback transaction. Deletion asks for confirmation, then reloads the
' list and the controls. The chosen addition/deduction or input type decides which of hours,
' amount and value can be edited, and the employee's pay frequency sets the number-of-weeks
' default; extra rows are written with BatchExtraInputType 20 for the Pay WM amount and 17 for the
' weeks.
Option Strict Off
Option Explicit On

Imports NORSAVEL.modEnums
Imports NORSAVEL.modDeclarations
Imports NORSAVEL.modGeneric
Imports NORSAVEL.modSecurity
Imports VELRERIX

Partial Friend Class frmBatchRecordMaintenance
	Inherits System.Windows.Forms.Form

	'Item Data of Frequent Addition/Deductions

    Public WithEvents lblNoWeeks As System.Windows.Forms.Label

	
	
	''' <summary>
	''' Numbered from 1, so 0 is not a member of this enum.
	''' </summary>
	Private Enum qgCboEntityEnum
		qgCompanyAddition = 1
		qgCompanydeduction = 2
	End Enum

    Private Enum qgFormStateEnum
        qgFormStateDefault = 0
        qgFormStateModification = 1
    End Enum
	
	''' <summary>
	''' Rounds the entry to a whole number before ValidateSequenceNumber checks it; a failed check
	''' cancels the focus change, so the user stays in the box.
	''' </summary>
	Private Sub txtSequenceNumber_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtSequenceNumber.Validating
' The local copy starts from the incoming value, so a cancel set earlier is kept unless the check
' below sets it again, and it is written back at the end.
Dim Cancel As Boolean = eventArgs.Cancel
		FormatNumber_Renamed(txtSequenceNumber, 0)
		
		If Not ValidateSequenceNumber Then
			Cancel = True
		End If
		
eventArgs.Cancel = Cancel
	End Sub
	
    ''' <summary>
    ''' Column map of a lvwBatch row: 0 batch code, 1 file import flag "Y", 2 sequence number, 3
    ''' staff (ID in Tag), 5 addition/deduction (ID in Tag), 7 hours, 8 amount, 9 value, 10
    ''' processed flag "Y"; columns 4 and 6 are not read here.
    ''' </summary>
    Private Function PopulateCurrentBatchInput() As Boolean
        On Error GoTo ErrLabel
        Const ThisProc As String = "PopulateCurrentBatchInput"

        Dim oLVWSubItem As ListViewItem.ListViewSubItem
        Dim lngNoOfCols As Integer
        Dim lngCount As Integer
        Dim strMsg As String

        ' Populated is cleared while the controls are filled and set again only at the end, so it
        ' stays False if an error is raised part way through.
        Populated = False

        With lvwBatch
            If .Items.Count > 0 Then
                'Display items on the current row
                '---------------------------------
                txtBatchCode.Text = .FocusedItem.Text

                oLVWSubItem = .FocusedItem.SubItems(1)
                If oLVWSubItem.Text = "Y" Then
                    chkFileImport.CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    chkFileImport.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If
                oLVWSubItem = .FocusedItem.SubItems(2)
                txtSequenceNumber.Text = oLVWSubItem.Text

                oLVWSubItem = .FocusedItem.SubItems(3)
                ' The combo is matched on the stored ID rather than the displayed text; for
                ' example, a Tag of 42 selects the combo entry whose item data is 42.
                cboStaffNumber.SelectedIndex = GetListIndexFromItemDataCbo(cboStaffNumber, CInt(oLVWSubItem.Tag))

                oLVWSubItem = .FocusedItem.SubItems(5)
                cboAdditionDeductionShortDesc.SelectedIndex = GetListIndexFromItemDataCbo(cboAdditionDeductionShortDesc, CInt(oLVWSubItem.Tag))
                oLVWSubItem = .FocusedItem.SubItems(7)
                txtHours.Text = oLVWSubItem.Text
                oLVWSubItem = .FocusedItem.SubItems(8)
                txtAmount.Text = oLVWSubItem.Text
                oLVWSubItem = .FocusedItem.SubItems(9)
                txtValue.Text = oLVWSubItem.Text
                oLVWSubItem = .FocusedItem.SubItems(10)
                ' A processed row only triggers a message; its fields are still filled in below.
                If oLVWSubItem.Text = "Y" Then
                    chkProcessed.CheckState = System.Windows.Forms.CheckState.Checked
                    strMsg = "You can not edit records which have already been processed"
                    DisplayInformationMessage(strMsg)
                Else
                    chkProcessed.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If
            Else
                'Clear all fields if no records selected
                '----------------------------------------
                txtBatchCode.Text = 0
                chkFileImport.CheckState = System.Windows.Forms.CheckState.Unchecked
                txtSequenceNumber.Text = 0
                cboStaffNumber.SelectedIndex = -1
                cboEmployee.SelectedIndex = -1
                cboAdditionDeductionShortDesc.SelectedIndex = -1
                txtAdditionDeductionDescription.Text = ""
                txtHours.Text = ""
                txtAmount.Text = ""
                txtValue.Text = ""
                chkProcessed.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If
        End With

        oLVWSubItem = Nothing

        Populated = True
        PopulateCurrentBatchInput = True

        Exit Function

' Errors whose source is this project (compared case-insensitively) are re-tagged with form and
' procedure so the caller sees where they arose; errors from other components keep their own
' source. The error is then raised again, so the caller must handle it.
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmBatchRecordMaintenance." & ThisProc
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
	
    ''' <summary>
    ''' Returns the Boolean outcome as an Object: False when the user answers No, when the controls
    ''' cannot be copied, or when the delete fails. The row to delete is identified from the edit
    ''' controls, not from the list view.
    ''' </summary>
    Public Function ModificationDeleteData() As Object
        Const ThisProc As String = "ModificationDeleteData"
        On Error GoTo ErrLabel

        Dim objTempBatchInput As clsTempBatchInput
        Dim CorrectDeletion As Boolean
        Dim lngResponse As Integer
        Dim strMsg As String

        strMsg = "Are you sure you want to delete " & "this Batch record?"

        ' Question and YesNo are added to give one combined style, a question icon with Yes and No
        ' buttons.
        lngResponse = MsgBox(strMsg, CType(CInt(MsgBoxStyle.Question) + CInt(MsgBoxStyle.YesNo), MsgBoxStyle), gobjGlobalData.CurrentVariant.ApplicationTitle)

        If lngResponse = MsgBoxResult.Yes Then
            objTempBatchInput = New clsTempBatchInput
            If CopyControlsToTempBatchInputObject(objTempBatchInput) Then
                CorrectDeletion = gobjVELRERIX.TorteTecDeleteEntity("TempBatchInput", objTempBatchInput)
                If CorrectDeletion Then
                    strMsg = "Batch Code: " & Trim(objTempBatchInput.BatchCode & "") & vbNewLine & "Sequence Number: " & Trim(objTempBatchInput.SequenceNumber & "") & vbNewLine & "has been deleted"
                    DisplayInformationMessage(strMsg)
                    ' The extra parentheses pass the batch code by value, so PopulateListView
                    ' cannot change the global.
                    PopulateListView((gobjGlobalData.BatchCode))
                    PopulateCurrentBatchInput()
                    If lvwBatch.Items.Count = 0 Then
                        ' Once the last row is deleted, the controls are reset to defaults after
                        ' PopulateCurrentBatchInput has blanked them.
                        SetDefaultValues()
                    End If
                Else
                    strMsg = "Batch Code:  " & Trim(objTempBatchInput.BatchCode & "") & " Sequence Number: " & " " & Trim(objTempBatchInput.SequenceNumber & "") & " could not be deleted"
                    DisplayInformationMessage(strMsg)
                End If
            End If
        End If

        ModificationDeleteData = CorrectDeletion

        Exit Function
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmBatchRecordMaintenance." & ThisProc
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
	
    ''' <summary>
    ''' Outcomes: if begin fails, returns False with a message; if the update fails, it rolls back
    ''' and returns False, showing a message only if the rollback also fails; if the commit fails,
    ''' returns False with a message.
    ''' </summary>
    Private Function UpdateData() As Boolean
        Const ThisProc As String = "UpdateData"
        On Error GoTo ErrLabel

        Dim strMessage As String

        strMessage = ""

        UpdateData = True
        'Open the new transaction
        UpdateData = gobjVELRERIX.TorteTecBeginTransaction

        If UpdateData Then
            'Insert a new "TempBatchInput record
            If UpdateTempBatchInput() Then
                UpdateData = True
            Else
                UpdateData = False
                strMessage = ""
            End If
            If UpdateData Then
                'All updating is successful so commit
                If Not gobjVELRERIX.TorteTecCommitTransaction Then
                    strMessage = "Failed to commit transaction"
                    UpdateData = False
                End If
            Else
                If Not gobjVELRERIX.TorteTecRollbackTransaction Then
                    strMessage = "Failed to rollback the transaction"
                    UpdateData = False
                End If
            End If
        Else
            strMessage = "Failed to open transaction"
        End If
        ' An empty message means the failure was already reported further down, or needs no
        ' report, so nothing is shown.
        If Not UpdateData And strMessage <> "" Then DisplayInformationMessage(strMessage)

        Exit Function
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmBatchRecordMaintenance." & ThisProc
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
	
    ''' <summary>
    ''' The list row's Tag holds the record ID. The stored record is loaded first so that fields not
    ''' on the form keep their saved values. If the select fails, the empty object created at
    ''' declaration is filled from the controls instead.
    ''' </summary>
    Private Function UpdateTempBatchInput() As Boolean
        On Error GoTo ErrLabel
        Const ThisProc As String = "UpdateTempBatchInput"

        'Update current record
        '---------------------
        Dim lngTempBatchInputID As Integer
        Dim objTempBatchInput As New clsTempBatchInput
        Dim objTempBatchInputs As clsTempBatchInputs

        lngTempBatchInputID = lvwBatch.FocusedItem.Tag

        objTempBatchInputs = New clsTempBatchInputs
        If gobjVELRERIX.TorteTecSelectEntity("TempBatchInput", lngTempBatchInputID, objTempBatchInputs) Then
            objTempBatchInput = objTempBatchInputs.Item(1)
        End If

        If CopyControlsToTempBatchInputObject(objTempBatchInput) Then
            UpdateTempBatchInput = gobjVELRERIX.TorteTecUpdateEntity("TempBatchInput", objTempBatchInput)
        Else
            UpdateTempBatchInput = False
        End If

        objTempBatchInput = Nothing

        Exit Function
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmBatchRecordMaintenance." & ThisProc
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
	
    ''' <summary>
    ''' For the AD type, the selected entry's ID is a string and is compared against each
    ''' module-level item-data ID turned into a string. Hour items unlock hours, pay items unlock
    ''' amount, and bank, tax code and W1M1 items unlock value only. An ID that matches no group
    ''' leaves the controls as they were. With nothing selected, reading the item at index -1 raises
    ''' an error, which is passed on to the caller.
    ''' </summary>
    Private Function EnableControlsShortDesc(ByVal vlngInputType As qgBatchInputType) As Boolean
        On Error GoTo ErrLabel
        Const ThisProc As String = "EnableControlsShortDesc"

        Dim oItem As DataItem
        Dim strItemID As String

        'Get currently selected additions/deductions
        Select Case vlngInputType
            Case qgBatchInputType.qgBatchInputTypeAD
                oItem = cboAdditionDeductionShortDesc.Items.Item(cboAdditionDeductionShortDesc.SelectedIndex)
                strItemID = oItem.ID
                ' disable controls as required:
                ' hours, amount, value
                '----------------------------
                If strItemID = CStr(mlngHolidayHoursItemData) OrElse strItemID = CStr(mlngSTDHours) Then
                    EnabletxtHours()
                ElseIf strItemID = CStr(mlngHoursItemData) OrElse strItemID = CStr(mlngHolidayHoursPayItemData) Then
                    EnabletxtHours()
                ElseIf strItemID = CStr(mlngHolidayPayItemData) OrElse strItemID = CStr(mlngSPPItemData) OrElse strItemID = CStr(mlngSAPItemData) OrElse strItemID = CStr(mlngSMPItemData) OrElse strItemID = CStr(mlngSSPItemData) Then
                    EnabletxtAmount()
                ElseIf strItemID = CStr(mlngSalaryItemData) OrElse strItemID = CStr(mlngHourlyRateItemData) OrElse strItemID = CStr(mlngHolidayDays) OrElse strItemID = CStr(mlngBasicThisPeriod) OrElse strItemID = CStr(mlngHolAcc) Then
                    EnabletxtAmount()
                ElseIf strItemID = CStr(mlngBankSortItemData) OrElse strItemID = CStr(mlngTaxCodeItemData) OrElse strItemID = CStr(mlngBankAccItemData) OrElse strItemID = CStr(mlngW1M1ItemData) Then
                    ' Only the value box stays editable here; hours and amount are cleared, but
                    ' value keeps its text.
                    ShowControlColourTextBox(txtAmount, qgControlTypeEnum.qgControlTypedisplay)
                    ShowControlColourTextBox(txtHours, qgControlTypeEnum.qgControlTypedisplay)
                    ShowControlColourTextBox(txtValue, qgControlTypeEnum.qgControlTypeEdit)
                    txtHours.Text = ""
                    txtAmount.Text = ""
                End If
            ' The other input types map directly: add and deduct use amount, while hours and
            ' overtime use hours. Any other type leaves the controls unchanged.
            Case qgBatchInputType.qgBatchInputTypeAdd, qgBatchInputType.qgBatchInputTypeDeduct
                EnabletxtAmount()
            Case qgBatchInputType.qgBatchInputTypeHours, qgBatchInputType.qgBatchInputTypeOT
                EnabletxtHours()
        End Select

        EnableControlsShortDesc = True

        Exit Function
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmBatchRecordMaintenance." & ThisProc
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
	
    Private Sub txtValue_TextChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles txtValue.TextChanged
        ' Marks the form as having unsaved changes on any edit, including text set by code.
        Dirty = True
    End Sub
	
    Private Sub txtValue_Enter(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles txtValue.Enter
        SelectText(txtValue, 0)
    End Sub
	
    ''' <summary>
    ''' Makes hours the only editable box and blanks amount and value, so those boxes do not keep
    ''' figures from a previous selection.
    ''' </summary>
    Private Function EnabletxtHours() As Boolean
        On Error GoTo ErrLabel
        Const ThisProc As String = "EnabletxtHours"

        ShowControlColourTextBox(txtValue, qgControlTypeEnum.qgControlTypedisplay)
        ShowControlColourTextBox(txtHours, qgControlTypeEnum.qgControlTypeEdit)
        ShowControlColourTextBox(txtAmount, qgControlTypeEnum.qgControlTypedisplay)

        txtAmount.Text = ""
        txtValue.Text = ""

        EnabletxtHours = True

        Exit Function

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmBatchRecordMaintenance." & ThisProc
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
	
    ''' <summary>
    ''' Mirror of EnabletxtHours: amount becomes the only editable box, and hours and value are
    ''' blanked.
    ''' </summary>
    Private Function EnabletxtAmount() As Boolean
        On Error GoTo ErrLabel
        Const ThisProc As String = "EnabletxtAmount"

        ShowControlColourTextBox(txtValue, qgControlTypeEnum.qgControlTypedisplay)
        ShowControlColourTextBox(txtHours, qgControlTypeEnum.qgControlTypedisplay)
        ShowControlColourTextBox(txtAmount, qgControlTypeEnum.qgControlTypeEdit)

        txtHours.Text = ""
        txtValue.Text = ""

        EnabletxtAmount = True

        Exit Function

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmBatchRecordMaintenance." & ThisProc
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
	
	''' <summary>
	''' Writes the Pay WM row for the employee in this batch, plus a weeks row when txtNoWeeks has
	''' text. Errors are shown rather than raised, so the caller just sees False.
	''' </summary>
	Private Function InsertBatchPayWM(ByVal vobjTempBatchInput As clsTempBatchInput, ByVal vlngPayWm As Integer) As Boolean
        On Error GoTo ErrLabel
        Const ThisProc As String = "InsertBatchPayWM"

        Dim objTempBatchInput As clsTempBatchInput
        Dim objTempBatchInputs As New clsTempBatchInputs

        'Check that we haven't already done a Pay WM
        '-------------------------------------------
        If gobjVELRERIX.TorteTecSelectEntityByFK("TempBatchInput", "Employee", vobjTempBatchInput.FKEmployee, objTempBatchInputs, "") Then
            For Each objTempBatchInput In objTempBatchInputs.CollectionObj
                ' Only one Pay WM row is allowed per employee per batch; if one exists, the
                ' function exits and returns its default of False without inserting.
                If objTempBatchInput.BatchExtraInputType = 20 And objTempBatchInput.BatchCode = vobjTempBatchInput.BatchCode Then
                    Exit Function
                End If
            Next objTempBatchInput
        End If
        '------------------------------------------

        ' Create an initial entry for the Pay WM
        '---------------------------------------
        objTempBatchInput = New clsTempBatchInput
        With objTempBatchInput
            .BatchCode = vobjTempBatchInput.BatchCode
            .FileImport = vobjTempBatchInput.FileImport
            .FKCompany = vobjTempBatchInput.FKCompany
            .FKEmployee = vobjTempBatchInput.FKEmployee
            .SequenceNumber = vobjTempBatchInput.SequenceNumber
            .Amount = vlngPayWm
            .BatchExtraInputType = 20
            ' -1 and an empty Value mark this as an extra row that is not linked to any
            ' addition/deduction.
            .FKAdditionDeduction = -1
            .Hours = 0
            .Value = ""
            ' Only the date part is kept, so the time of day is dropped.
            .CreatedDate = Now.Date
        End With
        ' The weeks row is written only when this insert succeeds, and its outcome then becomes
        ' the result.
        InsertBatchPayWM = gobjVELRERIX.TorteTecInsertEntity("TempBatchInput", objTempBatchInput, -1)

        'Insert the number of weeks (if required)
        '----------------------------------------
        If InsertBatchPayWM AndAlso Len(txtNoWeeks.Text) > 0 Then
            ' The same object is reused, so the weeks row copies batch, employee, company and
            ' sequence from the Pay WM row; for example, "4" in txtNoWeeks gives a second row with
            ' Amount 4 and type 17.
            objTempBatchInput.Amount = CDbl(txtNoWeeks.Text)
            objTempBatchInput.BatchExtraInputType = 17
            InsertBatchPayWM = gobjVELRERIX.TorteTecInsertEntity("TempBatchInput", objTempBatchInput, -1)
        End If

        Exit Function
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmBatchRecordMaintenance." & ThisProc
            End If
            DisplayErrorMessage(Err)
        End With
    End Function
	
    ''' <summary>
    ''' Copies the Amount of the first type-20 row in the batch into rlngPayWm. If there is none, or
    ''' the select fails, rlngPayWm is left unchanged and the result is still True; False comes only
    ''' from an error, which is shown.
    ''' </summary>
    Private Function ReturnBatchPayWM(ByVal vlngBatchCode As Integer, ByRef rlngPayWm As Integer) As Boolean
        On Error GoTo ErrLabel
        Const ThisProc As String = "ReturnBatchPayWM"

        Dim objTempBatchInput As clsTempBatchInput
        Dim objTempBatchInputs As New clsTempBatchInputs

        If gobjVELRERIX.TorteTecSelectEntityBylng("TempBatchInput", "BatchCode", vlngBatchCode, objTempBatchInputs) Then
            For Each objTempBatchInput In objTempBatchInputs.CollectionObj
                If objTempBatchInput.BatchExtraInputType = 20 Then
                    rlngPayWm = objTempBatchInput.Amount
                    Exit For
                End If
            Next objTempBatchInput
        End If

        ReturnBatchPayWM = True

        Exit Function
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmBatchRecordMaintenance." & ThisProc
            End If
            DisplayErrorMessage(Err)
        End With
    End Function
	
    Private Sub txtNoWeeks_Enter(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles txtNoWeeks.Enter
        SelectText(txtNoWeeks, 0)
    End Sub
	
    ''' <summary>
    ''' ValidDigit returns 0 for a rejected key; marking the event handled stops that character from
    ''' reaching the box.
    ''' </summary>
    Private Sub txtNoWeeks_KeyPress(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtNoWeeks.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        KeyAscii = ValidDigit(KeyAscii, False, False)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
	
    ''' <summary>
    ''' Rounds to whole weeks, then warns when the count does not fit the employee's frequency held
    ''' in cboEmployee.Tag; for example, 6 weeks on a "4-weekly" employee gives 6 Mod 4 = 2 and a
    ''' warning. Cancel is never set, so focus still moves on. Non-numeric text makes CInt raise,
    ''' and the error is passed on.
    ''' </summary>
    Private Sub txtNoWeeks_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtNoWeeks.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        On Error GoTo ErrLabel
        Const ThisProc As String = "txtNoWeeks_Validate"

        Dim lngNoWeeks As Integer

        FormatNumber_Renamed(txtNoWeeks, 0)
        If cboEmployee.Items.Count > 0 Then
            If cboEmployee.Tag = "2-weekly" Then
                lngNoWeeks = CInt(CInt(txtNoWeeks.Text) / 2)
                If CInt(txtNoWeeks.Text) Mod 2 <> 0 Then
                    DisplayValidationMessage("Number of weeks not divisable by 2.")
                End If
            ElseIf cboEmployee.Tag = "4-weekly" Then
                lngNoWeeks = CInt(CInt(txtNoWeeks.Text) / 4)
                If CInt(txtNoWeeks.Text) Mod 4 <> 0 Then
                    DisplayValidationMessage("Number of weeks not divisable by 4.")
                End If
            End If
        End If
        GoTo EventExitSub
ErrLabel:
        With Err()
            ' Unlike the other handlers, this one compares the source with the assembly name
            ' exactly, without changing case.
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "frmBatchRecordMaintenance." & ThisProc
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
EventExitSub:
eventArgs.Cancel = Cancel
    End Sub
	
    ''' <summary>
    ''' Looks up the pay frequency by ID. Weekly, 2-weekly and 4-weekly fill an empty weeks box with
    ''' 1, 2 or 4 but never overwrite an existing entry. Monthly and longer periods blank and
    ''' disable the box and its label. Any other frequency text leaves the box enabled and
    ''' unchanged.
    ''' </summary>
    Private Function SetNumberOfWeeks(ByVal vlngLUPayFrequency As Integer) As Boolean
        On Error GoTo ErrLabel
        Const ThisProc As String = "SetNumberOfWeeks"

        Dim objLUPayFrequencys As New clsLUPayFrequencys
        Dim enabled As Boolean

        SetNumberOfWeeks = gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", vlngLUPayFrequency, objLUPayFrequencys)

        ' The controls are re-enabled first, so a frequency that disabled them earlier is undone
        ' before the new case is applied.
        txtNoWeeks.Enabled = True
        lblNoWeeks.Enabled = True

        Select Case objLUPayFrequencys.Item(1).PayFrequency
            Case "Weekly"
                If txtNoWeeks.Text = "" Then
                    txtNoWeeks.Text = 1
                End If
            Case "2-weekly"
                If txtNoWeeks.Text = "" Then
                    txtNoWeeks.Text = 2
                End If
            Case "4-weekly"
                If txtNoWeeks.Text = "" Then
                    txtNoWeeks.Text = 4
                End If
            Case "Monthly", "Annual", "Quarterly", "Half-Yearly"
                txtNoWeeks.Text = ""
                txtNoWeeks.Enabled = False
                lblNoWeeks.Enabled = False
        End Select

        ' Errors are shown rather than raised, in which case the function returns the value it
        ' held at the time, not this True.
        SetNumberOfWeeks = True

        Exit Function
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmBatchRecordMaintenance." & ThisProc
            End If
            DisplayErrorMessage(Err)
        End With
    End Function
	
	Private Sub txtTaxWM_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTaxWM.TextChanged
		
	End Sub
	
	Private Sub lvwBatch_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwBatch.SelectedIndexChanged
		
	End Sub
End Class
