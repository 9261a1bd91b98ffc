' Handles a batch-entry form's per-control behaviour: filtering and formatting keystrokes in the
' input boxes, enabling buttons from the form state, and validating the staff number, batch code,
' sequence number, PayWM and addition/deduction choice. Text changes set Dirty, and the Validating
' handlers format the text before validating it, cancelling the focus change when validation
' fails. ValidateControl picks a validator by control name. Addition/deduction choices are
' classified into an input type: an addition or a deduction, taken either by amount or by hours,
' or a fixed "other" item. That type comes either from mcolAdditionDeductions or from a set of
' fixed item-data codes, and ValidateAdditionDeduction uses it to colour the description box. The
' non-event methods re-raise errors to their caller, putting their own name in Source only when
' Source equals NORSAVEL.
Partial Friend Class frmBatchRecordMaintenance
    Inherits System.Windows.Forms.Form

    Public WithEvents cmdClose As System.Windows.Forms.Button
    Public WithEvents cmdDelete As System.Windows.Forms.Button
    Public WithEvents cmdAddNew As System.Windows.Forms.Button
    Public WithEvents cmdSave As System.Windows.Forms.Button
    Public WithEvents cmdUndo As System.Windows.Forms.Button

    Private Sub lvwBatch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwBatch.Click
        PopulateCurrentBatchInput()
    End Sub

    ''' <summary>
    ''' Shows the clicked column's width converted back to twips, the unit PopulateForm uses when it
    ''' sizes the columns, so widths can be read off and copied into that method.
    ''' </summary>
    Private Sub lvwBatch_ColumnClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ColumnClickEventArgs) Handles lvwBatch.ColumnClick
        Dim Column As System.Windows.Forms.ColumnHeader

        Column = lvwBatch.Columns.Item(eventArgs.Column)
        MsgBox(PixelsToTwipsXNET(Column.Width))

    End Sub

    ''' <summary>
    ''' Does the same as a click: reloads the input boxes from the selected row.
    ''' </summary>
    Private Sub lvwBatch_ItemClick(ByVal item As System.Windows.Forms.ListViewItem)
        PopulateCurrentBatchInput()
    End Sub

    Private Sub txtAmount_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAmount.TextChanged
        ' WinForms raises TextChanged for assignments made in code as well as for typing, so
        ' loading a value into this box also sets Dirty.
        Me.Dirty = True
    End Sub

    Private Sub txtAmount_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAmount.Enter
        SelectText(txtAmount, 0)
    End Sub

    Private Sub txtAmount_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtAmount.KeyPress
        ' ValidDigit returns 0 to reject a key. The result is written back through Chr, so
        ' ValidDigit can also substitute a different character.
        Dim KeyAscii As Short = CShort(Asc(eventArgs.KeyChar))
        KeyAscii = ValidDigit(KeyAscii, True, True)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            ' Marking the event handled drops the keystroke so the box never receives it.
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub txtAmount_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtAmount.Validating
        ' Cancel is copied out and written back unchanged, so formatting alone never blocks
        ' leaving the box. The amount is reformatted to two decimals on each exit.
        Dim Cancel As Boolean = eventArgs.Cancel
        FormatNumber_Renamed(txtAmount, 2)
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub txtBatchCode_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtBatchCode.TextChanged
        Me.Dirty = True
    End Sub

    Private Sub txtBatchCode_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtBatchCode.Enter
        SelectText(txtBatchCode, 0)
    End Sub

    Private Sub txtBatchCode_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtBatchCode.KeyPress
        Dim KeyAscii As Short = CShort(Asc(eventArgs.KeyChar))
        ' Same filter as txtAmount except that the first flag is False.
        KeyAscii = ValidDigit(KeyAscii, False, True)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub txtBatchCode_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtBatchCode.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        ' Formatting to zero decimals runs first, so ValidateBatchCode checks the formatted text.
        ' A failed check sets Cancel, which keeps focus in the box.
        FormatNumber_Renamed(txtBatchCode, 0)
        If Not ValidateBatchCode() Then Cancel = True
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub txtHours_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtHours.TextChanged
        Me.Dirty = True
    End Sub

    Private Sub txtHours_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtHours.Enter
        SelectText(txtHours, 0)
    End Sub

    ''' <summary>
    ''' Sets which buttons and controls are usable for the given form state. The fixed overrides
    ''' after the Select Case run last, so they win over whatever the state set.
    ''' </summary>
    Private Sub EnableControls(ByVal vlngState As qgFormStateEnum)

        'Disable/enable controls

        On Error GoTo LocalError

        'Update buttons based on the State of the data in the form
        Select Case vlngState

            ' Default state means no record is being edited. The list stays enabled so a row can
            ' be picked, and Save and Undo stay off because there is nothing to commit or revert.
            Case qgFormStateEnum.qgFormStateDefault

                'No 'current' record
                Me.cmdAddNew.Enabled = True
                Me.cmdSave.Enabled = False
                Me.cmdUndo.Enabled = False
                Me.cmdClose.Enabled = True
                If Me.ModificationMode = qgModificationModeEnum.qgModificationModeInsert Then
                    Me.cmdSaveAddNew.Enabled = True
                Else
                    Me.cmdSaveAddNew.Enabled = False
                End If
                ' Delete needs at least one row in the batch list. For example, an empty list with
                ' 0 items leaves Delete disabled.
                If Me.lvwBatch.Items.Count > 0 Then
                    Me.cmdDelete.Enabled = True
                Else
                    Me.cmdDelete.Enabled = False
                End If
                With Me.lvwBatch
                    .FullRowSelect = True
                    .Enabled = True
                End With

            ' While a record is being edited the list is disabled, so the selection cannot move to
            ' another row mid-edit. Add and Delete are off until the change is saved or undone.
            Case qgFormStateEnum.qgFormStateModification

                Me.cmdAddNew.Enabled = False
                Me.cmdSave.Enabled = True
                Me.cmdUndo.Enabled = True
                Me.cmdClose.Enabled = True
                Me.cmdDelete.Enabled = False
                Me.cmdSaveAddNew.Enabled = True
                With Me.lvwBatch
                    .FullRowSelect = True
                    .Enabled = False
                End With

        End Select

        ' In update mode the staff and sequence numbers are shown as read-only display fields, so
        ' an existing record's identifying values cannot be edited. In any other mode they are
        ' editable.
        If Me.ModificationMode = qgModificationModeEnum.qgModificationModeUpdate Then
            ShowControlColourTextBox(Me.txtSequenceNumber, qgControlTypeEnum.qgControlTypedisplay)
            ShowControlColourcbo(Me.cboStaffNumber, qgControlTypeEnum.qgControlTypedisplay)
        Else
            ShowControlColourTextBox(Me.txtSequenceNumber, qgControlTypeEnum.qgControlTypeEdit)
            ShowControlColourcbo(Me.cboStaffNumber, qgControlTypeEnum.qgControlTypeEdit)
        End If
        ShowControlColourcbo(Me.cboEmployee, qgControlTypeEnum.qgControlTypedisplay)
        ShowControlColourTextBox(Me.txtCompany, qgControlTypeEnum.qgControlTypedisplay)
        ShowControlColourControl(Me.chkFileImport, qgControlTypeEnum.qgControlTypedisplay)
        ShowControlColourControl(Me.chkProcessed, qgControlTypeEnum.qgControlTypedisplay)
        ShowControlColourTextBox(Me.txtBatchCode, qgControlTypeEnum.qgControlTypedisplay)

        ' A BatchCode of -1 turns Save-and-Add-New on whatever the state, even after Default state
        ' turned it off outside insert mode.
        If gobjGlobalData.BatchCode = -1 Then
            cmdSaveAddNew.Enabled = True
        End If

        ' txtTaxWM is locked once the batch holds any rows. This method never re-enables it, even
        ' when the list is empty.
        If Me.lvwBatch.Items.Count > 0 Then
            Me.txtTaxWM.Enabled = False
        End If

        ' A processed batch blocks both save buttons. This runs last, so it overrides the
        ' Modification state and the BatchCode check above.
        If chkProcessed.CheckState = CheckState.Checked Then
            cmdSave.Enabled = False
            cmdSaveAddNew.Enabled = False
        End If


        Exit Sub

LocalError:
        With Err()
            ' Only a Source still set to the project name is replaced, so the innermost method
            ' that named itself stays in the message as it is re-raised.
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmBatchRecordMaintenance.EnableControls"
            .Raise(.Number, .Source, .Description)
        End With
        Exit Sub

    End Sub

    ''' <summary>
    ''' Looks up the description and input type for an item-data value. Values below
    ''' mlngBankAccItemData are looked up as addition/deduction keys in mcolAdditionDeductions, and
    ''' values at or above it are matched against the fixed item-data fields. It returns True only
    ''' when a non-empty description was found. On False rstrDescription is untouched, though
    ''' rlngInputType may already have been set.
    ''' </summary>
    Private Function ReturnDescriptionforAddDed(ByVal vlngPKCboIndex As Integer, _
        ByRef rstrDescription As String, ByRef rlngInputType As qgBatchInputType) _
        As Boolean

        ' *************************************************************************************************
        ' Purpose:   Return the description of an addition/Deduction and return it's  input type
        ' Arguments: ByVal vlngPKCboIndex - Index of PK clicked
        '            ByRef rstrDescription - Description concatinated to be displayed
        '            ByRef rlngInputType -  Input type Returned
        ' Returns:   True if succesful otherwise False.
        ' *************************************************************************************************

        Dim objAdditionDeduction As VELRERIX.clsAdditionDeduction
        Dim strDescription As String = ""
        Dim enumI As IEnumerator

        On Error GoTo LocalError

        ReturnDescriptionforAddDed = False 'Initialy set Function to return false

        ' The same value split that ValidateAdditionDeduction relies on: fixed items must sit at
        ' or above mlngBankAccItemData, or they would be searched for in the collection instead.
        If (vlngPKCboIndex) < (mlngBankAccItemData) Then
            enumI = mcolAdditionDeductions.CollectionObj.GetEnumerator
            ' The loop does not stop at the first match, so if two entries share a key the later
            ' one's description and type win.
            Do While enumI.MoveNext
                objAdditionDeduction = CType(enumI.Current, VELRERIX.clsAdditionDeduction)
                With objAdditionDeduction
                    If .PKAdditionDeduction = vlngPKCboIndex Then
                        strDescription = .Description
                        If .Addition Then
                            ' Anything with a multiplier or optional rate is entered as hours;
                            ' otherwise as an amount. For example, Multiplier 1.5 with
                            ' OptionalRate 0 gives AdditionHours, and 0 and 0 gives
                            ' AdditionAmount.
                            If .Multiplier > 0 Or .OptionalRate > 0 Then
                                rlngInputType = qgBatchInputType.qgBatchInputTypeAdditionHours
                            Else
                                rlngInputType = qgBatchInputType.qgBatchInputTypeAdditionAmount
                            End If
                        Else
                            If .Multiplier > 0 Or .OptionalRate > 0 Then
                                rlngInputType = qgBatchInputType.qgBatchInputTypeDeductionHours
                            Else
                                rlngInputType = qgBatchInputType.qgBatchInputTypeDeductionAmount
                            End If
                        End If
                        ' A variable entry makes txtValue editable. Nothing here switches it back
                        ' to display for a non-variable entry.
                        If objAdditionDeduction.Var = True Then
                            ShowControlColourTextBox(txtValue, qgControlTypeEnum.qgControlTypeEdit)
                        End If
                    End If
                End With
            Loop
            ' An enumerator is not always disposable, so it is checked before Dispose is called.
            If TypeOf enumI Is IDisposable Then
                TryCast(enumI, IDisposable).Dispose()
            End If
        Else
            ' Each fixed item gets a text label and the Other input type. A value that matches no
            ' case leaves the description empty, so the function returns False.
            Select Case vlngPKCboIndex
                Case mlngHoursItemData
                    strDescription = "Hours This Period"
                    rlngInputType = qgBatchInputType.qgBatchInputTypeOther
                Case mlngHolidayHoursPayItemData
                    strDescription = "Holiday Hours"
                    rlngInputType = qgBatchInputType.qgBatchInputTypeOther
                Case mlngHolidayHoursItemData
                    strDescription = "Holiday Hours"
                    rlngInputType = qgBatchInputType.qgBatchInputTypeOther
                Case mlngHolidayPayItemData
                    strDescription = "Accrued Holiday Paid"
                    rlngInputType = qgBatchInputType.qgBatchInputTypeOther
                Case mlngTaxCodeItemData
                    strDescription = "Tax Code"
                    rlngInputType = qgBatchInputType.qgBatchInputTypeOther
                Case mlngSalaryItemData
                    strDescription = "Annual Salary"
                    rlngInputType = qgBatchInputType.qgBatchInputTypeOther
                Case mlngHourlyRateItemData
                    strDescription = "Hourly Rate"
                    rlngInputType = qgBatchInputType.qgBatchInputTypeOther
                Case mlngBankSortItemData
                    strDescription = "Bank Sort Code"
                    rlngInputType = qgBatchInputType.qgBatchInputTypeOther
                Case mlngBankAccItemData
                    strDescription = "Bank Account Number"
                    rlngInputType = qgBatchInputType.qgBatchInputTypeOther
                Case mlngW1M1ItemData
                    strDescription = "W1M1"
                    rlngInputType = qgBatchInputType.qgBatchInputTypeOther
                Case mlngHolidayDays
                    strDescription = "Holiday Days"
                    rlngInputType = qgBatchInputType.qgBatchInputTypeOther
                Case mlngSTDHours
                    strDescription = "Standard Hours"
                    rlngInputType = qgBatchInputType.qgBatchInputTypeOther
                Case mlngBasicThisPeriod
                    strDescription = "Basic this Period"
                    rlngInputType = qgBatchInputType.qgBatchInputTypeOther
                Case mlngHolAcc
                    strDescription = "Holiday Accrual"
                    rlngInputType = qgBatchInputType.qgBatchInputTypeOther
            End Select

        End If

        ' An entry found with an empty Description still counts as not found.
        If Len(strDescription) > 0 Then
            rstrDescription = strDescription
            ReturnDescriptionforAddDed = True
        End If

        Exit Function

LocalError:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmBatchRecordMaintenance.ReturnDescriptionforAddDed"
            .Raise(.Number, .Source, .Description)
        End With
        Exit Function
    End Function

    ''' <summary>
    ''' Sets up the batch list as a grid without headers of 11 columns, with widths given in twips
    ''' and converted to pixels. The 3rd, 8th, 9th and 10th columns are right-aligned. Columns are
    ''' appended, not replaced, so a second call would double them to 22.
    ''' </summary>
    Private Sub PopulateForm()

        Dim objColumn As System.Windows.Forms.ColumnHeader

        On Error GoTo LocalError

        With Me.lvwBatch
            .View = System.Windows.Forms.View.Details
            .GridLines = True
            .HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
            objColumn = .Columns.Add("")
            objColumn.Width = TwipsToPixelsXNET(700)
            objColumn = .Columns.Add("")
            objColumn.Width = TwipsToPixelsXNET(230)
            objColumn = .Columns.Add("")
            objColumn.Width = TwipsToPixelsXNET(760)
            objColumn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
            objColumn = .Columns.Add("")
            objColumn.Width = TwipsToPixelsXNET(990)
            objColumn = .Columns.Add("")
            objColumn.Width = TwipsToPixelsXNET(2190)
            objColumn = .Columns.Add("")
            objColumn.Width = TwipsToPixelsXNET(980)
            objColumn = .Columns.Add("")
            objColumn.Width = TwipsToPixelsXNET(1750)
            objColumn = .Columns.Add("")
            objColumn.Width = TwipsToPixelsXNET(700)
            objColumn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
            objColumn = .Columns.Add("")
            objColumn.Width = TwipsToPixelsXNET(950)
            objColumn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
            objColumn = .Columns.Add("")
            objColumn.Width = TwipsToPixelsXNET(950)
            objColumn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
            objColumn = .Columns.Add("")
            objColumn.Width = TwipsToPixelsXNET(350)
        End With

        ' The combos are filled before defaults are applied, so any default that picks a combo
        ' entry has entries to choose from.
        PopulateCbos()
        SetDefaultValues()
        Exit Sub

LocalError:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmBatchRecordMaintenance.PopulateForm"
            .Raise(.Number, .Source, .Description)
        End With
        Exit Sub

    End Sub

    ''' <summary>
    ''' Validates the named control, or the active control when no name is passed, by dispatching on
    ''' its name. A control not listed in the Select Case counts as valid.
    ''' </summary>
    Private Function ValidateControl(Optional ByVal vstrControlName As Object = "") As Boolean

        Dim ctlControl As System.Windows.Forms.Control
        Dim strControlName As String

        On Error GoTo LocalError

        ValidateControl = True

        'Get the control name
        ctlControl = Me.ActiveControl

        ' An empty name falls back to ActiveControl. This needs a focused control, otherwise
        ' reading its Name raises an error that goes to LocalError.
        If vstrControlName <> "" Then
            strControlName = vstrControlName
        Else
            strControlName = ctlControl.Name
        End If

        'Validate the control
        Select Case strControlName
            Case "cboStaffNumber"
                ValidateControl = ValidateStaffNumber(False)
            Case "cboAdditionDeductionShortDesc"
                ValidateControl = ValidateAdditionDeduction()
            Case "txtTaxWM"
                ' PayWM must be a number from 1 to 56. For example, "0" and "57" fail, "56"
                ' passes, and an empty box fails.
                If Len(txtTaxWM.Text) > 0 Then
                    If IsNumericNet(txtTaxWM.Text) Then
                        ' CInt rounds, so "56.4" becomes 56 and passes, while "56.6" becomes 57
                        ' and fails.
                        If CInt(txtTaxWM.Text) <= 0 Or CInt(txtTaxWM.Text) > 56 Then
                            ValidateControl = False
                        End If
                    Else
                        ValidateControl = False
                    End If
                Else
                    ValidateControl = False
                End If
                If ValidateControl = False Then
                    DisplayValidationMessage("You must enter a valid PayWM")
                End If
        End Select

        Exit Function

LocalError:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmBatchRecordMaintenance.ValidateControl"
            .Raise(.Number, .Source, .Description)
        End With
        Exit Function

    End Function

    ''' <summary>
    ''' Finds the employee whose StaffNo equals the combo text exactly and selects that entry. A
    ''' match whose payroll status is "Left" shows an information message but still returns True.
    ''' The flag only suppresses that message; "Staff Number does not exist" is always shown on
    ''' failure.
    ''' </summary>
    Private Function ValidateStaffNumber(Optional ByRef vblnSuppressErrorMsg As Boolean = False) As Boolean

        Dim lngCount As Integer = 0
        Dim strMessage As String
        Dim objEmployeesForCompany As VELRERIX.clsEmployeesForCompany
        Dim enumI As IEnumerator

        On Error GoTo LocalError

        ValidateStaffNumber = True

        Dim objPayrollStatus As VELRERIX.clsLUPayrollStatuss
        With mcolEmployeesForCompanys
            enumI = .CollectionObj.GetEnumerator
            Do While enumI.MoveNext
                objEmployeesForCompany = enumI.Current
                With objEmployeesForCompany
                    ' Only employees with a staff number are counted, so the index set below
                    ' matches the combo only when the combo lists exactly those employees in
                    ' collection order.
                    If Len(.StaffNo) > 0 Then
                        lngCount = lngCount + 1
                        If objEmployeesForCompany.StaffNo = cboStaffNumber.Text Then
                            objPayrollStatus = New VELRERIX.clsLUPayrollStatuss
                            ' The status lookup fills objPayrollStatus. If the lookup fails, the
                            ' Left check is skipped and the employee is still accepted.
                            If gobjVELRERIX.TorteTecSelectEntity("LUPayrollStatus", objEmployeesForCompany.FKLUPayrollStatus, objPayrollStatus) Then
                                If objPayrollStatus.Item(1).PayrollStatus = "Left" Then
                                    If Not vblnSuppressErrorMsg Then
                                        strMessage = "Employee has left."
                                        DisplayInformationMessage(strMessage)
                                    End If
                                End If
                            End If
                            ' lngCount is 1-based, so the third counted employee becomes combo
                            ' index 2.
                            cboStaffNumber.SelectedIndex = lngCount - 1
                            Exit Function
                        End If
                    End If
                End With
            Loop
            If TypeOf enumI Is IDisposable Then
                TryCast(enumI, IDisposable).Dispose()
            End If
        End With
        DisplayValidationMessage("Staff Number does not exist")
        ValidateStaffNumber = False

        Exit Function

LocalError:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmBatchRecordMaintenance.ValidateStaffNumber"
            .Raise(.Number, .Source, .Description)
        End With
        Exit Function
    End Function

    ''' <summary>
    ''' A batch code is valid when it is numeric and CInt of it is above zero. For example, "12"
    ''' passes, while "0", "-3" and "abc" fail with a message. A value too large for CInt raises an
    ''' error that is re-raised to the caller.
    ''' </summary>
    Private Function ValidateBatchCode() As Boolean

        'To be valid a batch code must be numeric and greater than zero

        Dim blnValid As Boolean 'Assume Unvalidated

        On Error GoTo LocalError

        ValidateBatchCode = True

        '   **** Numeric check ****
        blnValid = False
        If IsNumericNet(txtBatchCode.Text) Then
            If CInt(txtBatchCode.Text) > 0 Then
                blnValid = True
            End If
        End If


        If Not blnValid Then
            DisplayValidationMessage("Please enter a Valid Batch Code.")
            ValidateBatchCode = False
        End If

        Exit Function

LocalError:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmBatchRecordMaintenance.ValidateBatchCode"
            .Raise(.Number, .Source, .Description)
        End With
        Exit Function

    End Function

    ''' <summary>
    ''' Same rule as ValidateBatchCode applied to txtSequenceNumber: "5" passes and "0" fails.
    ''' </summary>
    Private Function ValidateSequenceNumber() As Boolean

        'To be valid a sequence number must be numeric and greater than zero

        Dim blnValid As Boolean 'Assume Unvalidated

        On Error GoTo LocalError

        ValidateSequenceNumber = True

        '   **** Numeric check ****
        blnValid = False
        If IsNumericNet(txtSequenceNumber.Text) Then
            If CInt(txtSequenceNumber.Text) > 0 Then
                blnValid = True
            End If
        End If

        If Not blnValid Then
            DisplayValidationMessage("Please enter a Valid Sequence Code.")
            ValidateSequenceNumber = False
        End If

        Exit Function

LocalError:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmBatchRecordMaintenance.ValidateSequenceNumber"
            .Raise(.Number, .Source, .Description)
        End With
        Exit Function

    End Function

    ''' <summary>
    ''' Accepts the selected addition/deduction either by a case-insensitive ShortDesc match in the
    ''' collection or by one of the fixed short codes. It works out the input type, then colours the
    ''' description box for that type. An addition taken by the hour is accepted only when an
    ''' employee is selected and CheckRateExists finds a rate for them.
    ''' </summary>
    Private Function ValidateAdditionDeduction() As Boolean

        Dim blnValid As Boolean
        Dim strRateString As String = ""
        Dim lngIndex As Integer
        Dim lngItemData As Integer
        Dim blnSpecial As Boolean
        Dim objAdditionDeduction As VELRERIX.clsAdditionDeduction
        Dim objItem As DataItem
        Dim lngInputType As qgBatchInputType

        On Error GoTo LocalError

        blnValid = False
        ' Nothing selected fails at once, before any text matching is tried.
        If cboAdditionDeductionShortDesc.SelectedIndex = -1 Then
            DisplayValidationMessage("You must select an Addition Deduction.")
            ValidateAdditionDeduction = False
            Exit Function
        End If

        ' The collection is 1-based and the combo 0-based, so entry lngIndex is selected as
        ' lngIndex - 1. This assumes the combo lists the entries in collection order.
        For lngIndex = 1 To mcolAdditionDeductions.Count
            objAdditionDeduction = mcolAdditionDeductions.Item(lngIndex)
            If UCase(objAdditionDeduction.ShortDesc) = UCase(cboAdditionDeductionShortDesc.Text) Then
                cboAdditionDeductionShortDesc.SelectedIndex = lngIndex - 1
                If objAdditionDeduction.Addition Then
                    ' Additions become hours on Multiplier alone, while deductions also consider
                    ' OptionalRate. So an addition with only an OptionalRate is treated as an
                    ' amount here.
                    If objAdditionDeduction.Multiplier > 0 Then
                        If cboEmployee.SelectedIndex <> -1 Then
                            objItem = cboEmployee.Items(cboEmployee.SelectedIndex)
                            If CheckRateExists(mcolAdditionDeductions.Item(lngIndex), CInt(objItem.ID), strRateString) Then
                                lngInputType = qgBatchInputType.qgBatchInputTypeAdditionHours
                            Else
                                DisplayValidationMessage("You cannot add this Addition when no Rate Per Hour is set up.")
                                ValidateAdditionDeduction = False
                                Exit Function
                            End If
                        Else
                            DisplayValidationMessage("You must select an employee.")
                            ValidateAdditionDeduction = False
                            Exit Function
                        End If
                    Else
                        lngInputType = qgBatchInputType.qgBatchInputTypeAdditionAmount
                    End If
                Else
                    If objAdditionDeduction.Multiplier > 0 Or objAdditionDeduction.OptionalRate > 0 Then
                        lngInputType = qgBatchInputType.qgBatchInputTypeDeductionHours
                    Else
                        lngInputType = qgBatchInputType.qgBatchInputTypeDeductionAmount
                    End If
                End If
                blnValid = True
            End If
        Next


        ' This match is exact and case-sensitive on the current combo text. A fixed code overrides
        ' whatever the collection loop decided: it reselects the entry by item data and sets the
        ' input type to Other.
        Select Case cboAdditionDeductionShortDesc.Text
            Case "HOURS"
                lngItemData = mlngHoursItemData
                blnSpecial = True
            Case "HOL HOURS"
                lngItemData = mlngHolidayHoursItemData
                blnSpecial = True
            Case "HOLHOURS"
                lngItemData = mlngHolidayHoursPayItemData
                blnSpecial = True
            Case "HPAY"
                lngItemData = mlngHolidayPayItemData
                blnSpecial = True
            Case "TAX"
                lngItemData = mlngTaxCodeItemData
                blnSpecial = True
            Case "SAL"
                lngItemData = mlngSalaryItemData
                blnSpecial = True
            Case "HRRATE"
                lngItemData = mlngHourlyRateItemData
                blnSpecial = True
            Case "SORT"
                lngItemData = mlngBankSortItemData
                blnSpecial = True
            Case "ACC"
                lngItemData = mlngBankAccItemData
                blnSpecial = True
            Case "W1M1"
                lngItemData = mlngW1M1ItemData
                blnSpecial = True
            Case "HOL DAYS"
                lngItemData = mlngHolidayDays
                blnSpecial = True
            Case "STD HRS"
                lngItemData = mlngSTDHours
                blnSpecial = True
            Case "BASIC"
                lngItemData = mlngBasicThisPeriod
                blnSpecial = True
            Case "HOLACC"
                lngItemData = mlngHolAcc
                blnSpecial = True
        End Select

        If blnSpecial Then
            ' GetListIndexFromItemDataCbo is looked up by item data rather than by text, so the
            ' selection lands on the entry carrying that fixed value.
            cboAdditionDeductionShortDesc.SelectedIndex = GetListIndexFromItemDataCbo(cboAdditionDeductionShortDesc, lngItemData)
            lngInputType = qgBatchInputType.qgBatchInputTypeOther
            blnValid = True
        End If

        ' The box is recoloured only for a valid choice. On failure it keeps its previous colour.
        If blnValid = False Then
            DisplayValidationMessage("Addition Deduction does not exist.")

        Else
            ColourTextbyInputType(lngInputType)
        End If
        ValidateAdditionDeduction = blnValid

        Exit Function

LocalError:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmBatchRecordMaintenance.ValidateAdditionDeduction"
            .Raise(.Number, .Source, .Description)
        End With
        Exit Function

    End Function

    ''' <summary>
    ''' Colours the description box by input type: additions share one colour and deductions
    ''' another, whether taken by amount or by hours, and Other gets a third. Any other value leaves
    ''' the colour unchanged. The result is never assigned, so it is False on every path.
    ''' </summary>
    Private Function ColourTextbyInputType(ByVal vlngInputType As qgBatchInputType) As Boolean

        On Error GoTo LocalError

        'Change the BackColor of the description text box
        If vlngInputType = qgBatchInputType.qgBatchInputTypeAdditionAmount Then
            txtAdditionDeductionDescription.BackColor = System.Drawing.ColorTranslator.FromOle(49152)    'Green

        ElseIf vlngInputType = qgBatchInputType.qgBatchInputTypeAdditionHours Then
            txtAdditionDeductionDescription.BackColor = System.Drawing.ColorTranslator.FromOle(49152)    'Green
        ElseIf vlngInputType = qgBatchInputType.qgBatchInputTypeDeductionAmount Then
            txtAdditionDeductionDescription.BackColor = System.Drawing.ColorTranslator.FromOle(255)    'Red
        ElseIf vlngInputType = qgBatchInputType.qgBatchInputTypeDeductionHours Then
            txtAdditionDeductionDescription.BackColor = System.Drawing.ColorTranslator.FromOle(255)    'Red
        ElseIf vlngInputType = qgBatchInputType.qgBatchInputTypeOther Then
            txtAdditionDeductionDescription.BackColor = System.Drawing.ColorTranslator.FromOle(12648447)    'Light Yellow
        End If

        Exit Function

LocalError:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmBatchRecordMaintenance.ColourTextbyInputType"
            .Raise(.Number, .Source, .Description)
        End With
        Exit Function

    End Function

End Class
