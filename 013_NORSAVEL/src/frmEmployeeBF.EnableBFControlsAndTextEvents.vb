' Handles the input boxes for an employee's brought-forward pay, tax and NI figures, and fills the
' employee pickers. Each flat money box follows the same cycle: TextChanged sets the form's Dirty
' flags, Enter selects the text, KeyPress filters each key through ValidDigit, and Validating
' reformats the value to two decimals. The NI boxes are control arrays, so their handlers use
' GetIndex to find the row, and they set DirtyEmpBFNI only while Populated is True.
' PopulateEmployeeCombo fetches the company's employees twice to fill a name list and a
' staff-number list, then loads the first employee into mobjEmployee. EnableBFControls first
' decides from pay and BF record counts whether cmdUnlock and cboTaxPeriod can be used, then
' switches the BF input controls on or off.
Imports NORSAVEL.modGeneric
Imports System.Convert
Imports NORSAVEL.modRTI
Imports NORSAVEL.modAuto
Imports NORSAVEL.modErrorHandler
Imports VELRERIX
Imports NORSAVEL.modScreenSearchesGold
Imports NORSAVEL.modALL
Imports NORSAVEL.modCollection
Imports NORSAVEL.modMain
Imports NORSAVEL.modDeclarations
Imports NORSAVEL.modPayRoll18
Partial Friend Class frmEmployeeBF
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Formats the box to two decimal places when focus leaves. Cancel is copied out and written
    ''' back unchanged, so this handler never stops focus from leaving.
    ''' </summary>
    Private Sub txtNetPay_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) _
        Handles txtNetPay.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        modGeneric.FormatNumber_Renamed(Me.txtNetPay, 2)
        eventArgs.Cancel = Cancel
    End Sub
    ''' <summary>
    ''' There is no Populated check here, unlike the NI array handlers further down. Any text
    ''' change, including text set by code, sets both Dirty and DirtyEmpBF.
    ''' </summary>
    Private Sub txtRounding_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) _
        Handles txtRounding.TextChanged
        Dirty = True
        DirtyEmpBF = True
    End Sub
    Private Sub txtRounding_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) _
        Handles txtRounding.Enter
        modGeneric.SelectText(Me.txtRounding, 0)
    End Sub
    ''' <summary>
    ''' ValidDigit receives the key's character code and returns a code. The result replaces the
    ''' typed character, and a result of zero means the key is rejected.
    ''' </summary>
    Private Sub txtRounding_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) _
        Handles txtRounding.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        KeyAscii = modGeneric.ValidDigit(KeyAscii, False, True)
        eventArgs.KeyChar = Chr(KeyAscii)
        ' Setting Handled when the code is zero stops the text box from inserting the character.
        ' Without it, Chr(0) would be passed on as typed input.
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' This is the one flat field whose Validating calls ValidateControl. A False result keeps
    ''' focus in the box and skips formatting, so the text stays as typed until the user corrects
    ''' it.
    ''' </summary>
    Private Sub txtRounding_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) _
        Handles txtRounding.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        If Me.ValidateControl("txtRounding") = False Then
            Cancel = True
        Else
            modGeneric.FormatNumber_Renamed(Me.txtRounding, 2)
        End If
        eventArgs.Cancel = Cancel
    End Sub
    ''' <summary>
    ''' txtSAPPaid repeats the txtRounding pattern, except that its Validating formats the value
    ''' without consulting ValidateControl.
    ''' </summary>
    Private Sub txtSAPPaid_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) _
        Handles txtSAPPaid.TextChanged
        Dirty = True
        DirtyEmpBF = True
    End Sub
    Private Sub txtSAPPaid_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) _
        Handles txtSAPPaid.Enter
        modGeneric.SelectText(Me.txtSAPPaid, 0)
    End Sub
    Private Sub txtSAPPaid_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) _
        Handles txtSAPPaid.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        KeyAscii = modGeneric.ValidDigit(KeyAscii, False, True)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub txtSAPPaid_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) _
        Handles txtSAPPaid.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        modGeneric.FormatNumber_Renamed(Me.txtSAPPaid, 2)
        eventArgs.Cancel = Cancel
    End Sub
    ''' <summary>
    ''' txtSMPPaid uses the same dirty-flag, select, digit-filter and two-decimal cycle as
    ''' txtSAPPaid.
    ''' </summary>
    Private Sub txtSMPPaid_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) _
        Handles txtSMPPaid.TextChanged
        Dirty = True
        DirtyEmpBF = True
    End Sub
    Private Sub txtSMPPaid_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) _
        Handles txtSMPPaid.Enter
        modGeneric.SelectText(Me.txtSMPPaid, 0)
    End Sub
    Private Sub txtSMPPaid_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) _
        Handles txtSMPPaid.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        KeyAscii = modGeneric.ValidDigit(KeyAscii, False, True)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub txtSMPPaid_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) _
        Handles txtSMPPaid.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        modGeneric.FormatNumber_Renamed(Me.txtSMPPaid, 2)
        eventArgs.Cancel = Cancel
    End Sub
    ''' <summary>
    ''' The txtOSPP handlers are the same four-step cycle, written without Handles clauses.
    ''' </summary>
    Private Sub txtOSPP_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dirty = True
        DirtyEmpBF = True
    End Sub
    Private Sub txtOSPP_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        modGeneric.SelectText(Me.txtOSPP, 0)
    End Sub
    Private Sub txtOSPP_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs)
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        KeyAscii = modGeneric.ValidDigit(KeyAscii, False, True)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub txtOSPP_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs)
        Dim Cancel As Boolean = eventArgs.Cancel
        modGeneric.FormatNumber_Renamed(Me.txtOSPP, 2)
        eventArgs.Cancel = Cancel
    End Sub
    ''' <summary>
    ''' txtSSP has only TextChanged and KeyPress handlers here. Its text is therefore neither
    ''' selected on entry nor reformatted on exit by this code.
    ''' </summary>
    Private Sub txtSSP_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dirty = True
        DirtyEmpBF = True
    End Sub
    Private Sub txtSSP_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs)
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        KeyAscii = modGeneric.ValidDigit(KeyAscii, False, True)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' txtStudentLoan repeats the standard cycle: flag dirty, select on entry, filter digits,
    ''' format to two decimals.
    ''' </summary>
    Private Sub txtStudentLoan_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) _
        Handles txtStudentLoan.TextChanged
        Dirty = True
        DirtyEmpBF = True
    End Sub
    Private Sub txtStudentLoan_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) _
        Handles txtStudentLoan.Enter
        modGeneric.SelectText(Me.txtStudentLoan, 0)
    End Sub
    Private Sub txtStudentLoan_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) _
        Handles txtStudentLoan.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        KeyAscii = modGeneric.ValidDigit(KeyAscii, False, True)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub txtStudentLoan_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) _
        Handles txtStudentLoan.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        modGeneric.FormatNumber_Renamed(Me.txtStudentLoan, 2)
        eventArgs.Cancel = Cancel
    End Sub
    ''' <summary>
    ''' txtTaxGrs repeats the standard cycle unchanged.
    ''' </summary>
    Private Sub txtTaxGrs_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) _
        Handles txtTaxGrs.TextChanged
        Dirty = True
        DirtyEmpBF = True
    End Sub
    Private Sub txtTaxGrs_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) _
        Handles txtTaxGrs.Enter
        modGeneric.SelectText(Me.txtTaxGrs, 0)
    End Sub
    Private Sub txtTaxGrs_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) _
        Handles txtTaxGrs.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        KeyAscii = modGeneric.ValidDigit(KeyAscii, False, True)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub txtTaxGrs_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) _
        Handles txtTaxGrs.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        modGeneric.FormatNumber_Renamed(Me.txtTaxGrs, 2)
        eventArgs.Cancel = Cancel
    End Sub
    Private Sub txtTaxPaid_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) _
        Handles txtTaxPaid.TextChanged
        Dirty = True
        DirtyEmpBF = True
    End Sub
    Private Sub txtTaxPaid_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) _
        Handles txtTaxPaid.Enter
        modGeneric.SelectText(Me.txtTaxPaid, 0)
    End Sub
    ''' <summary>
    ''' This differs from the other money fields only in passing True as ValidDigit's second
    ''' argument. The keys it accepts may therefore differ from those of its neighbours.
    ''' </summary>
    Private Sub txtTaxPaid_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) _
        Handles txtTaxPaid.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        KeyAscii = modGeneric.ValidDigit(KeyAscii, True, True)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Formats to two decimals, with Cancel passed back untouched as in txtNetPay.
    ''' </summary>
    Private Sub txtTaxPaid_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) _
        Handles txtTaxPaid.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        modGeneric.FormatNumber_Renamed(Me.txtTaxPaid, 2)
        eventArgs.Cancel = Cancel

    End Sub
    ''' <summary>
    ''' Text set while Populated is False, such as values written while the form is filled, leaves
    ''' the dirty flags alone. Once populated, an edit sets DirtyEmpBFNI rather than DirtyEmpBF and
    ''' passes the box to ClearArithmeticText.
    ''' </summary>
    Private Sub txtEmployerNI_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) _
        Handles txtEmployerNI.TextChanged
        ' GetIndex maps the sender back to its position in the txtEmployerNI control array, so one
        ' handler serves every NI row.
        Dim Index As Short = txtEmployerNI.GetIndex(eventSender)
        If Populated = True Then
            Dirty = True
            DirtyEmpBFNI = True
            modMain.ClearArithmeticText(Me.txtEmployerNI.Item(Index))
        End If
    End Sub
    Private Sub txtEmployerNI_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) _
        Handles txtEmployerNI.Enter
        Dim Index As Short = txtEmployerNI.GetIndex(eventSender)
        modGeneric.SelectText(Me.txtEmployerNI.Item(Index), 0)
    End Sub
    ''' <summary>
    ''' Resolves the control to check, either from the name passed in or from the form's
    ''' ActiveControl, and returns blnOK.
    ''' </summary>
    Private Function ValidateControl(Optional ByVal vstrControlName As Object = "") As Boolean
        ' *************************************************************************************
        ' PURPOSE:      Ensures entry into required controls - if empty then message displayed.
        '               Also reports obvious errors in entry - NB unable to catch all errors.
        ' PARAMETERS:   vstrControlName - the required control
        '
        ' RETURNS:      Boolean
        ' *************************************************************************************

        On Error GoTo PROC_ERR

        Dim strControlName As String
        Dim objCtl As Control

        Dim blnOK As Boolean = True
        objCtl = Me.ActiveControl
        ' vstrControlName is an Object, so this comparison is late-bound. With the default empty
        ' value, the name comes from ActiveControl. If no control is active, objCtl.Name raises an
        ' error and control jumps to PROC_ERR.
        If vstrControlName <> "" Then
            strControlName = vstrControlName
        Else
            strControlName = objCtl.Name
        End If

PROC_EXIT:
        ' blnOK is set True at the start and returned as it stands. Failures reach the caller as
        ' raised errors through PROC_ERR, not as a False result.
        Return blnOK

' If the error's source is still the bare project name, it is replaced by this form and routine,
' so the caller can tell where the failure happened.
PROC_ERR:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeBF.ValidateControl"
            End If
            ' Raising inside the active error handler passes the error on to the caller with the
            ' same number and description.
            .Raise(Err().Number, _
                    .Source, _
                    Err().Description)
        End With
    End Function

    Private Sub PopulateEmployeeCombo()

        ' *************************************************************************************
        ' PURPOSE:      Fill Employee combo box with list of employees.
        '
        ' PARAMETERS:
        '
        ' RETURNS:
        '
        ' ALTERATIONS:
        '   Includes Employee TYPE selection requirement for RE-ENROLMENT REPORTING
        '   Sort order corrected.
        ' *************************************************************************************

        On Error GoTo PROC_ERR

        Dim objEmployee As clsEmployee
        Dim objEmployeesForCompany As clsEmployeesForCompany
        Dim lngEmployeeID As Integer
        Dim blnOK As Boolean
        Dim OldCursor As System.Windows.Forms.Cursor
        Dim colEmployeesForCompanys As clsEmployeesForCompanys
        Dim lobjEmployee As clsEmployees

        ' The previous cursor is saved so PROC_EXIT can put it back after both fetches finish.
        OldCursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' The form-level collection is emptied first, so after the fetch it holds only this
        ' company's employees.
        mcolEmployeesForCompanys.Clear()


        ' The first fetch is for the current employee's company and the user's QPayMode, sorted by
        ' surname, for all employee types. It feeds the name combo and the later choice of the
        ' first employee.
        blnOK = gobjVELRERIX.TorteTecSelectEmployeesForCompany(gobjGlobalData.CurrentEmployee.FKCompany, gobjGlobalData.CurrentUser.QPayMode, mcolEmployeesForCompanys, 0, _
                                clsQTACBL.TorteTecSortEmployeeField.qgEmployeeSurname, True, clsQTACBL.TorteTecSearchField.qgSearchFieldNone, _
                                clsQTACBL.TorteTecSearchComparison.qgComparisonNone, "", _
                                clsQTACBL.qgDisplayLevelsEnum.qgDisplayLevelNone, -1, _
                                clsQTACBL.qgDisplayLevelsEnum.qgDisplayLevelNone, -1, _
                                clsQTACBL.qgDisplayLevelsEnum.qgDisplayLevelNone, -1, _
                                clsQTACBL.qgDisplayLevelsEnum.qgDisplayLevelNone, 0, _
                                clsQTACBL.enmEmployeeTypeSelection.enmAllEmployees)
        ' The combos are rebuilt only when the first fetch succeeds. On failure, both keep their
        ' previous items and mobjEmployee is not changed.
        If blnOK = True Then
            ' Now fill the name combo box.
            With Me.cboEmployee
                .Items.Clear()
                For Each objEmployeesForCompany In mcolEmployeesForCompanys.CollectionObj
                    ' Entries show as "Surname, Forenames" when forenames exist, so "Smith" with
                    ' "Ann" shows "Smith, Ann". With empty forenames, only "Smith" is shown. Each
                    ' entry carries PKEmployee as its DataItem ID.
                    If Not objEmployeesForCompany.Forenames = "" Then
                        .Items.Add(New DataItem(objEmployeesForCompany.PKEmployee, _
                                objEmployeesForCompany.Surname & ", " & objEmployeesForCompany.Forenames))
                    Else
                        .Items.Add(New DataItem(objEmployeesForCompany.PKEmployee, _
                                objEmployeesForCompany.Surname))
                    End If

                Next
            End With

            ' The second fetch goes into a fresh collection with the alpha sort field, so the
            ' staff-number list can be ordered differently from the name list.
            colEmployeesForCompanys = New clsEmployeesForCompanys
            blnOK = gobjVELRERIX.TorteTecSelectEmployeesForCompany(gobjGlobalData.CurrentEmployee.FKCompany, gobjGlobalData.CurrentUser.QPayMode, colEmployeesForCompanys, 0, _
                                clsQTACBL.TorteTecSortEmployeeField.qgEmployeeAlpha, True, clsQTACBL.TorteTecSearchField.qgSearchFieldNone, _
                                clsQTACBL.TorteTecSearchComparison.qgComparisonNone, "", _
                                clsQTACBL.qgDisplayLevelsEnum.qgDisplayLevelNone, -1, _
                                clsQTACBL.qgDisplayLevelsEnum.qgDisplayLevelNone, -1, _
                                clsQTACBL.qgDisplayLevelsEnum.qgDisplayLevelNone, -1, _
                                clsQTACBL.qgDisplayLevelsEnum.qgDisplayLevelNone, 0, _
                                clsQTACBL.enmEmployeeTypeSelection.enmAllEmployees)

            ' and now for staff numbers.
            With Me.cboStaffNumber
                .Items.Clear()
                ' Because the two lists come from differently sorted fetches, the same index in
                ' cboEmployee and cboStaffNumber need not be the same employee. The PKEmployee in
                ' each DataItem is what links them.
                For Each objEmployeesForCompany In colEmployeesForCompanys.CollectionObj
                    .Items.Add(New DataItem(objEmployeesForCompany.PKEmployee, _
                            objEmployeesForCompany.StaffNo))
                Next
            End With

            ' Display first employee details.
            If Me.cboStaffNumber.Items.Count > 0 Then
                ' Both combos' items are loaded, but the staff-number combo is left with no
                ' selection.
                Me.cboStaffNumber.SelectedIndex = -1
                Me.cboStaffNumber.SelectedIndex = -1
                ' The first employee is taken from index 1 of the surname-sorted collection, not
                ' from the staff-number list.
                lngEmployeeID = mcolEmployeesForCompanys(1).PKEmployee
                lobjEmployee = New clsEmployees
                blnOK = gobjVELRERIX.TorteTecSelectEntity("Employee", lngEmployeeID, lobjEmployee)
                ' The full employee record is fetched by ID, and its first item becomes
                ' mobjEmployee for the rest of the form.
                mobjEmployee = lobjEmployee(1)
            End If
        End If

' Local object references are released and the cursor is restored when the routine completes
' normally.
PROC_EXIT:
        objEmployeesForCompany = Nothing
        objEmployee = Nothing
        lobjEmployee = Nothing
        System.Windows.Forms.Cursor.Current = OldCursor
        Exit Sub

PROC_ERR:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeBF.PopulateEmployeeCombo"
            End If
            .Raise(Err().Number, _
                    .Source, _
                    Err().Description)
        End With
    End Sub
    ''' <summary>
    ''' This behaves like txtEmployerNI_TextChanged: dirty flags and ClearArithmeticText apply only
    ''' once Populated is True.
    ''' </summary>
    Private Sub txtTotalNI_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) _
        Handles txtTotalNI.TextChanged
        Dim Index As Short = txtTotalNI.GetIndex(eventSender)
        If Populated = True Then
            Dirty = True
            DirtyEmpBFNI = True
            modMain.ClearArithmeticText(Me.txtTotalNI.Item(Index))
        End If
    End Sub
    Private Sub txtTotalNI_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) _
        Handles txtTotalNI.Enter
        Dim Index As Short = txtTotalNI.GetIndex(eventSender)
        modGeneric.SelectText(Me.txtTotalNI.Item(Index), 0)
    End Sub
    Private Sub txtTotalNI_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) _
        Handles txtTotalNI.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim Index As Short = txtTotalNI.GetIndex(eventSender)
        ' ArithmeticCalcSetup gets the first look at each key for this row's box. Only when it
        ' returns False does the key go through the usual ValidDigit filter.
        If modMain.ArithmeticCalcSetup(Me.txtTotalNI.Item(Index), KeyAscii, "") = False Then
            KeyAscii = modGeneric.ValidDigit(KeyAscii, False, True)
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub txtTotalNI_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) _
        Handles txtTotalNI.Validating
        Dim blnResult As Boolean
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim Index As Short = txtTotalNI.GetIndex(eventSender)
        ' ArithmeticCalculation runs on the box before any formatting, so the result is formatted
        ' rather than the raw text typed.
        blnResult = modMain.ArithmeticCalculation(Me.txtTotalNI.Item(Index), "")
        ' A blank or all-space box becomes "0.00", so the NI total is never left empty. Any other
        ' text is formatted to two decimals.
        If Trim(Me.txtTotalNI.Item(Index).Text) <> "" Then
            modGeneric.FormatNumber_Renamed(Me.txtTotalNI.Item(Index), 2)
        Else
            Me.txtTotalNI.Item(Index).Text = "0.00"
        End If
        eventArgs.Cancel = Cancel
    End Sub
    ''' <summary>
    ''' Unlike the total and employer NI boxes, this handler sets the dirty flags but does not call
    ''' ClearArithmeticText.
    ''' </summary>
    Private Sub txtUAPtoUEL_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) _
        Handles txtUAPtoUEL.TextChanged
        Dim Index As Short = txtUAPtoUEL.GetIndex(eventSender)
        If Populated = True Then
            Dirty = True
            DirtyEmpBFNI = True
        End If
    End Sub
    Private Sub txtUAPtoUEL_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) _
        Handles txtUAPtoUEL.Enter
        Dim Index As Short = txtUAPtoUEL.GetIndex(eventSender)
        modGeneric.SelectText(Me.txtUAPtoUEL.Item(Index), 0)
    End Sub
    ''' <summary>
    ''' This is a plain digit filter with no ArithmeticCalcSetup step, so arithmetic entry is not
    ''' offered in this box.
    ''' </summary>
    Private Sub txtUAPtoUEL_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) _
        Handles txtUAPtoUEL.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim Index As Short = txtUAPtoUEL.GetIndex(eventSender)
        KeyAscii = modGeneric.ValidDigit(KeyAscii, False, True)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Like txtTotalNI_Validating, but with no ArithmeticCalculation step: a blank box becomes
    ''' "0.00", and other text is formatted to two decimals.
    ''' </summary>
    Private Sub txtUAPtoUEL_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) _
        Handles txtUAPtoUEL.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim Index As Short = txtUAPtoUEL.GetIndex(eventSender)
        If Trim(Me.txtUAPtoUEL.Item(Index).Text) <> "" Then
            modGeneric.FormatNumber_Renamed(Me.txtUAPtoUEL.Item(Index), 2)
        Else
            Me.txtUAPtoUEL.Item(Index).Text = "0.00"
        End If
        eventArgs.Cancel = Cancel
    End Sub
    ''' <summary>
    ''' txtUptoLEL has TextChanged, Enter and KeyPress handlers here but no Validating handler, so a
    ''' blank box is not turned into "0.00" by this code.
    ''' </summary>
    Private Sub txtUptoLEL_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) _
        Handles txtUptoLEL.TextChanged
        Dim Index As Short = txtUptoLEL.GetIndex(eventSender)
        If Populated = True Then
            Dirty = True
            DirtyEmpBFNI = True
        End If
    End Sub
    Private Sub txtUptoLEL_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) _
        Handles txtUptoLEL.Enter
        Dim Index As Short = txtUptoLEL.GetIndex(eventSender)
        modGeneric.SelectText(Me.txtUptoLEL.Item(Index), 0)
    End Sub
    Private Sub txtUptoLEL_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) _
        Handles txtUptoLEL.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim Index As Short = txtUptoLEL.GetIndex(eventSender)
        KeyAscii = modGeneric.ValidDigit(KeyAscii, False, True)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Sets whether cmdUnlock and cboTaxPeriod can be used, then applies vblnEnabled to every BF
    ''' input control, including each NI row.
    ''' </summary>
    Private Function EnableBFControls(ByVal vblnEnabled As Boolean) As Boolean

        ' *************************************************************************************
        ' PURPOSE:      Enable/ disable BF benefit input controls
        '               NB Only available for finance company bureau users.
        '
        ' PARAMETERS:   vblnEnabled

        ' RETURNS:      TRUE if successful, else FALSE.
        '
        ' ALTERATIONS:
        '   Date                Reason
        '   30/08/2004          TTP 74289
        '
        '
        ' *************************************************************************************

        On Error GoTo PROC_ERR

        Dim blnOK As Boolean
        Dim intNICode As Integer

        Dim objEmployeeBFs As clsEmployeeBFs
        Dim objPays As New clsPays
        Dim lngSelectedEmployeeId As Long
        ' Pay records are fetched for the global current employee. BF records, below, come from
        ' whichever employee is selected in cboEmployee.
        blnOK = gobjVELRERIX.TorteTecSelectPayForEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, objPays)

        objEmployeeBFs = New clsEmployeeBFs
        Dim objDataItem As DataItem

        ' With no selection in cboEmployee, objEmployeeBFs stays a new, empty collection, so its
        ' Count is zero in the test below.
        If Me.cboEmployee.SelectedIndex >= 0 Then
            objDataItem = CType(Me.cboEmployee.Items(Me.cboEmployee.SelectedIndex), DataItem)
            lngSelectedEmployeeId = objDataItem.ID
            blnOK = gobjVELRERIX.TorteTecSelectEmployeeBFs(lngSelectedEmployeeId, objEmployeeBFs)

        End If

        ' Unlock and tax period are enabled when there are no pays at all, or exactly one pay plus
        ' at least one BF record. For example, one pay with no BFs disables them, and two pays
        ' with three BFs disables them. This does not depend on vblnEnabled.
        If objPays.Count = 0 Then
            Me.cmdUnlock.Enabled = True
            Me.cboTaxPeriod.Enabled = True
        Else
            If objPays.Count = 1 And objEmployeeBFs.Count > 0 Then
                Me.cmdUnlock.Enabled = True
                Me.cboTaxPeriod.Enabled = True
            Else
                Me.cmdUnlock.Enabled = False
                Me.cboTaxPeriod.Enabled = False
            End If

        End If


        ' From here on, every input control follows vblnEnabled directly. The holiday credit boxes
        ' are the one exception.
        Me.fraPayrollID.Enabled = vblnEnabled
        Me.txtGrossPay.Enabled = vblnEnabled
        Me.txtTaxGrs.Enabled = vblnEnabled
        Me.txtTaxableBenefits.Enabled = vblnEnabled
        Me.txtTaxPaid.Enabled = vblnEnabled
        Me.txtNetPay.Enabled = vblnEnabled
        Me.txtFreePay.Enabled = vblnEnabled
        Me.txtSMPPaid.Enabled = vblnEnabled
        Me.txtSAPPaid.Enabled = vblnEnabled
        Me.txtOSPP.Enabled = vblnEnabled
        Me.txtShPP.Enabled = vblnEnabled
        Me.txtStudentLoan.Enabled = vblnEnabled
        Me.txtRounding.Enabled = vblnEnabled


        'Disable holiday credits as they get entered automatically now
        If gobjGlobalData.Bureau = False And gobjGlobalData.Specialist = False Then
            ' For users who are neither Bureau nor Specialist, the holiday credit boxes stay
            ' disabled even when vblnEnabled is True.
            Me.txtHolCreditsTaken.Enabled = False
            Me.txtHolCreditsAccrued.Enabled = False
        Else
            Me.txtHolCreditsTaken.Enabled = vblnEnabled
            Me.txtHolCreditsAccrued.Enabled = vblnEnabled
        End If

        Me.cmdLELtoPTEarnAvail.Enabled = vblnEnabled
        ' The rows run from 0 to cboNICode's upper bound. Each row's NI code combo and band boxes
        ' are taken from parallel control arrays at the same index.
        For intNICode = 0 To Me.cboNICode.UBound
            Me.cboNICode.Item(intNICode).Enabled = vblnEnabled
            Me.txtUptoLEL.Item(intNICode).Enabled = vblnEnabled
            Me.txtLELtoET.Item(intNICode).Enabled = vblnEnabled
            Me.txtETtoUAP.Item(intNICode).Enabled = vblnEnabled
            Me.txtUAPtoUEL.Item(intNICode).Enabled = vblnEnabled
            Me.txtAboveUEL.Item(intNICode).Enabled = vblnEnabled
            Me.txtTotalNI.Item(intNICode).Enabled = vblnEnabled
            Me.txtEmployeeNI.Item(intNICode).Enabled = vblnEnabled
            Me.txtEmployerNI.Item(intNICode).Enabled = vblnEnabled
            ' The LEL-to-PT and ST-to-UEL boxes are separate named controls rather than arrays.
            ' Only rows 0 to 2 have them; any higher row changes only its array controls.
            Select Case intNICode
                Case 0
                    Me.txtLELtoPT0.Enabled = vblnEnabled
                    Me.txtSTtoUEL0.Enabled = vblnEnabled
                Case 1
                    Me.txtLELtoPT1.Enabled = vblnEnabled
                    Me.txtSTtoUEL1.Enabled = vblnEnabled
                Case 2
                    Me.txtLELtoPT2.Enabled = vblnEnabled
                    Me.txtSTtoUEL2.Enabled = vblnEnabled
            End Select
        Next intNICode

        ' Reaching this line means every control was set. Failures go to PROC_ERR and are
        ' re-raised to the caller rather than returned as False.
        EnableBFControls = True

PROC_EXIT:
        Exit Function

PROC_ERR:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeBF.EnableBFControls"
            End If
            .Raise(Err().Number, _
                    .Source, _
                    Err().Description)
        End With
    End Function

End Class
