' Lets the user choose which additions, deductions, statutory pay items and LUAEO entries a report
' covers, then hands those choices to modReports. On load, Initialise fills both checked lists
' with every item checked and leaves both lists disabled. Populated is set False around every
' programmatic check change so that the ItemCheck handlers do not apply their limit of five items
' across both lists. The Select All box sets both lists to the same state and enables them only
' when it is cleared. OK first requires at least one checked item, then ModificationSave turns the
' choices into flags and comma-separated ID strings, stores them, and the form closes.
Option Explicit On
Friend Class frmAdditionDeductionReport
	Inherits System.Windows.Forms.Form

    Private Const mstr_MODULE_NAME As String = "frmAdditionDeductionReport"
	
	Private Const mbln_DEBUG_MODE As Boolean = False
	
	Private Const mstr_BASIC_PAY As String = "Basic Pay"
	''' <summary>
	''' These statutory names go into the list as plain strings, not DataItem entries, so they carry
	''' no ID. ModificationSave recognises them by exact text and sets one flag for each.
	''' </summary>
	Private Const mstr_SSP As String = "SSP"
	Private Const mstr_SMP As String = "SMP"
	Private Const mstr_SAP As String = "SAP"
	Private Const mstr_SPP As String = "SPP"
	Private Const mstr_STUDENT_LOAN As String = "Student Loan"
	Private Const mstr_SHPP As String = "SHPP"
	''' <summary>
	''' There is a space before the hyphen and none after it, so "Addition -" &amp; "Basic Pay"
	''' gives "Addition -Basic Pay", the exact text ModificationSave tests for.
	''' </summary>
	Private Const mstr_ADDITION As String = "Addition -"
	Private Const mstr_DEDUCTION As String = "Deduction -"
	
	''' <summary>
	''' This is False while code changes check states and True otherwise. The ItemCheck handlers
	''' enforce the five-item limit only while it is True.
	''' </summary>
	Private mblnPopulated As Boolean
	
	Public Property Populated() As Boolean
		Get
			Populated = mblnPopulated
		End Get
		Set(ByVal Value As Boolean)
			mblnPopulated = Value
		End Set
	End Property
	
    ''' <summary>
    ''' Checking Select All checks every item in both lists and locks the lists. Clearing it
    ''' unchecks everything and unlocks the lists, so the user starts from an empty selection under
    ''' the five-item limit.
    ''' </summary>
    Private Sub chkSelectAll_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSelectAll.CheckStateChanged
        Dim i As Integer
        Dim blnCheck As Boolean
        On Error GoTo Error_Handler

        ' Without this, checking all items would be stopped by the ItemCheck limit once five were
        ' checked across the two lists, leaving the rest unchecked.
        Me.Populated = False
        If chkSelectAll.CheckState = CheckState.Checked Then
            blnCheck = True
            With lstAdditionDeduction
                For i = 0 To .Items.Count - 1
                    .SetItemChecked(i, blnCheck)
                Next i
                If .Items.Count > 0 Then
                    .SelectedIndex = 0
                End If
            End With
            With lstLUAEO
                For i = 0 To .Items.Count - 1
                    .SetItemChecked(i, blnCheck)
                Next i
                If .Items.Count > 0 Then
                    .SelectedIndex = 0
                End If
            End With
            lstAdditionDeduction.Enabled = False
            lstLUAEO.Enabled = False
        Else
            blnCheck = False
            With lstAdditionDeduction
                For i = 0 To .Items.Count - 1
                    .SetItemChecked(i, blnCheck)
                Next i
                If .Items.Count > 0 Then
                    .SelectedIndex = 0
                End If
            End With
            With lstLUAEO
                For i = 0 To .Items.Count - 1
                    .SetItemChecked(i, blnCheck)
                Next i
                If .Items.Count > 0 Then
                    .SelectedIndex = 0
                End If
            End With
            lstAdditionDeduction.Enabled = True
            lstLUAEO.Enabled = True
        End If
        Me.Populated = True

        Exit Sub
' This is an event handler, so the error is shown here instead of being raised further. The Source
' is renamed only if no inner routine has already set its own name.
Error_Handler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = mstr_MODULE_NAME & ".chkSelectAll_Click"
            End If
            modGeneric.DisplayErrorMessage(Err)
        End With

    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        ' CheckforSelectedItems shows its own message when nothing is checked, and the form then
        ' stays open with the choices unchanged.
        If CheckforSelectedItems() Then
            ModificationSave()
            Me.Close()
        End If
    End Sub

    Private Sub frmAdditionDeductionReport_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.F1 Then
            modGeneric.ShowHelp(Me)
        End If
    End Sub

    Private Sub frmAdditionDeductionReport_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error GoTo Error_Handler
        Initialise()
        Exit Sub

Error_Handler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = mstr_MODULE_NAME & ".Form_Load"
            End If
            modGeneric.DisplayErrorMessage(Err)
        End With

    End Sub

    ''' <summary>
    ''' The order matters: Populated must be False before the lists are filled, because both fill
    ''' routines check every item they add. The lists stay disabled afterwards, to match a checked
    ''' Select All.
    ''' </summary>
    Private Function Initialise() As Boolean
        On Error GoTo Error_Handler
        modMain.DisplayFormIcon(Me)
        Me.Populated = False
        PopulateAddDedListBox()
        PopulateLUAEOListBox()
        lstAdditionDeduction.Enabled = False
        lstLUAEO.Enabled = False
        Me.Populated = True
        Exit Function
Error_Handler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = mstr_MODULE_NAME & ".Initialise"
            End If
            ' Re-raised so the Load handler shows the message. The Source is renamed only while it
            ' still reads "NORSAVEL", so the innermost routine name is kept.
            .Raise(.Number, .Source, .Description)
        End With

    End Function

    Private Function PopulateLUAEOListBox() As Boolean
        On Error GoTo Error_Handler
        ' The LUAEO collection is indexed from 1, but list positions start at 0, so the item just
        ' added is checked at lngCounter - 1.
        Dim objLUAEOs As New VELRERIX.clsLUAEOs
        Dim lngCounter As Integer
        ' If the selection call returns False, the list is neither cleared nor filled.
        If modDeclarations.gobjVELRERIX.TorteTecSelectEntities("LUAEO", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.qgdFieldsKeyAndValues, objLUAEOs, Nothing, Nothing) Then
            With lstLUAEO
                .Items.Clear()
                For lngCounter = 1 To objLUAEOs.Count
                    .Items.Add(New DataItem(CStr(objLUAEOs.Item(lngCounter).PKLUAEO), Trim(objLUAEOs.Item(lngCounter).Description)))
                    .SetItemChecked(lngCounter - 1, True)
                Next lngCounter
                If .Items.Count > 0 Then
                    .SelectedIndex = 0
                End If
            End With
        End If
        Exit Function
Error_Handler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = mstr_MODULE_NAME & ".PopulateLUAEOListBox"
            End If
            .Raise(.Number, .Source, .Description)
        End With
    End Function

    Private Function PopulateAddDedListBox() As Boolean
        On Error GoTo Error_Handler
        Dim objAdditions As VELRERIX.clsAdditionDeductions
        Dim objDeductions As VELRERIX.clsAdditionDeductions
        Dim blnOK As Boolean
        Dim lngCounter As Integer
        Dim intCompanyCode As Integer

        ' Both additions and deductions are fetched for the company held in the global
        ' current-company data.
        intCompanyCode = CInt(gobjGlobalData.CurrentCompany.PKCompany)
        objAdditions = New VELRERIX.clsAdditionDeductions
        blnOK = gobjVELRERIX.TorteTecSelectAdditionsForCompany(intCompanyCode, objAdditions)
        objDeductions = New VELRERIX.clsAdditionDeductions
        blnOK = gobjVELRERIX.TorteTecSelectDeductionsForCompany(intCompanyCode, objDeductions)

        ' The list order is all additions, then all deductions, then the six statutory names. Only
        ' the first two groups are DataItem entries with an ID.
        With lstAdditionDeduction
            .Items.Clear()
            For lngCounter = 1 To objAdditions.Count
                .Items.Add(New DataItem(CStr(objAdditions.Item(lngCounter).PKAdditionDeduction), mstr_ADDITION & Trim(objAdditions.Item(lngCounter).Description)))
            Next lngCounter

            For lngCounter = 1 To objDeductions.Count
                .Items.Add(New DataItem(CStr(objDeductions.Item(lngCounter).PKAdditionDeduction), mstr_DEDUCTION & Trim(objDeductions.Item(lngCounter).Description)))
            Next lngCounter

            .Items.Add(mstr_SSP)
            .Items.Add(mstr_SAP)
            .Items.Add(mstr_SMP)
            .Items.Add(mstr_SPP)
            .Items.Add(mstr_STUDENT_LOAN)
            .Items.Add(mstr_SHPP)

            With lstAdditionDeduction
                ' Every entry is checked, including the statutory names. This runs while Populated
                ' is False when reached from Initialise.
                For lngCounter = 0 To .Items.Count - 1
                    .SetItemChecked(lngCounter, True)
                Next lngCounter
                If .Items.Count > 0 Then
                    ' Select the first item
                    .SelectedIndex = 0
                End If
            End With

            .SelectedIndex = 0
        End With
        Exit Function

Error_Handler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = mstr_MODULE_NAME & ".PopulateAddDedListBox"
            End If
            .Raise(.Number, .Source, .Description)
        End With

    End Function

    ''' <summary>
    ''' With Select All checked, the lists are not read at all. Otherwise each checked entry sets a
    ''' statutory flag or adds its ID to a comma-separated string, and the flags and strings are
    ''' passed to modReports.SaveAdditionDeductionValues.
    ''' </summary>
    Private Function ModificationSave() As Boolean
        Dim strAdditions As String
        Dim strLUAEOs As String
        Dim blnAllItems As Boolean
        Dim blnBasicPay As Boolean
        Dim blnSSP As Boolean
        Dim blnSMP As Boolean
        Dim blnSAP As Boolean
        Dim blnSPP As Boolean
        Dim blnStudentLoan As Boolean
        Dim blnSHPP As Boolean
        Dim booShowPayPeriodDetails As Boolean
        Dim lngCounter As Integer
        Dim udtDataItem As DataItem
        Dim strItemText As String

        strAdditions = ""
        strLUAEOs = ""
        ' The pay-period and totals-only options are written to the shared report values in both
        ' branches below.
        If chkPayPeriodDetails.CheckState = CheckState.Checked Then
            modReports.gObjReportValues.PayPeriodDetails = True
        Else
            modReports.gObjReportValues.PayPeriodDetails = False
        End If
        If chkTotalsOnly.CheckState = CheckState.Checked Then
            modReports.gObjReportValues.TotalsOnly = True
        Else
            modReports.gObjReportValues.TotalsOnly = False
        End If

        If chkSelectAll.CheckState = CheckState.Checked Then
            ' Every item flag is passed as True and both ID strings as empty.
            modReports.SaveAdditionDeductionValues(True, True, True, True, True, True, True, True, "", "", True)
            ModificationSave = True
        Else
            With lstAdditionDeduction
                For lngCounter = 0 To .Items.Count - 1
                    ' Example: suppose "Addition -Overtime" (ID 12), "SSP" and "Deduction
                    ' -Pension" (ID 30) are checked. Then strAdditions becomes ",12,30" and blnSSP
                    ' becomes True. After the leading comma is removed, "12,30" is saved.
                    If .GetItemChecked(lngCounter) Then
                        strItemText = modGeneric.GetItemStringNET(lstAdditionDeduction, lngCounter)
                        ' A Basic Pay entry sets its own flag and also contributes its ID to
                        ' strAdditions, unlike the statutory names, which only set flags.
                        If strItemText = "Deduction -Basic Pay" Or strItemText = "Addition -Basic Pay" Then
                            blnBasicPay = True
                            udtDataItem = CType(lstAdditionDeduction.Items(lngCounter), DataItem)
                            strAdditions = strAdditions & "," & CStr(udtDataItem.ID)
                        ElseIf strItemText = mstr_SSP Then
                            blnSSP = True
                        ElseIf strItemText = mstr_SMP Then
                            blnSMP = True
                        ElseIf strItemText = mstr_SAP Then
                            blnSAP = True
                        ElseIf strItemText = mstr_SPP Then
                            blnSPP = True
                        ElseIf strItemText = mstr_STUDENT_LOAN Then
                            blnStudentLoan = True
                        ElseIf strItemText = mstr_SHPP Then
                            blnSHPP = True
                        Else
                            ' Any text not matched above is taken to be a DataItem. The cast holds
                            ' because only the six statutory names were added as plain strings.
                            udtDataItem = CType(lstAdditionDeduction.Items(lngCounter), DataItem)
                            strAdditions = strAdditions & "," & CStr(udtDataItem.ID)
                        End If
                    End If
                Next lngCounter
            End With
            With lstLUAEO
                For lngCounter = 0 To .Items.Count - 1
                    If .GetItemChecked(lngCounter) Then
                        ' Every LUAEO entry was added as a DataItem, so each checked one
                        ' contributes its ID.
                        udtDataItem = CType(lstLUAEO.Items(lngCounter), DataItem)
                        strLUAEOs = strLUAEOs & "," & CStr(udtDataItem.ID)
                    End If
                Next lngCounter
            End With

            ' Each ID was appended with a comma in front of it, so only the first character needs
            ' removing. If nothing was checked, the string stays empty and is left alone.
            If modGeneric.LeftString(strLUAEOs, 1) = "," Then
                strLUAEOs = modGeneric.RightString(strLUAEOs, Len(strLUAEOs) - 1)
            End If


            If modGeneric.LeftString(strAdditions, 1) = "," Then
                strAdditions = modGeneric.RightString(strAdditions, Len(strAdditions) - 1)
            End If

            ' The arguments follow the same order as the Select All call above, with the two ID
            ' strings passed after the eight flags and the SHPP flag last.
            modReports.SaveAdditionDeductionValues(blnAllItems, blnBasicPay, blnSSP, blnSMP, blnSAP, blnSPP, blnStudentLoan, booShowPayPeriodDetails, strAdditions, strLUAEOs, blnSHPP)
            ModificationSave = True
        End If
    End Function

    Private Function UpdateEmployeeObject(ByVal vlngTaxWM As Integer) As Boolean
        On Error GoTo Error_Handler

        Exit Function

Error_Handler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = mstr_MODULE_NAME & ".UpdateEmployeeObject"
            End If
            .Raise(.Number, .Source, .Description)
        End With

    End Function


    ''' <summary>
    ''' ItemCheck is raised before the check state changes, so CheckedIndices does not yet include
    ''' the item being checked. Example: with 3 checked here and 2 in the LUAEO list, the total is
    ''' 5, which meets the limit, so the new check is reverted and a message is shown. Unchecking is
    ''' never blocked.
    ''' </summary>
    Private Sub lstAdditionDeduction_ItemCheck(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ItemCheckEventArgs) Handles lstAdditionDeduction.ItemCheck
        On Error GoTo Error_Handler
        Dim msg As String
        If Populated Then
            With lstAdditionDeduction
                If eventArgs.NewValue = CheckState.Checked And .CheckedIndices.Count + lstLUAEO.CheckedIndices.Count >= 5 Then
                    eventArgs.NewValue = CheckState.Unchecked
                    msg = "You can only select 5 items"
                    modGeneric.DisplayValidationMessage(msg)
                End If
            End With
        End If
        Exit Sub

Error_Handler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = mstr_MODULE_NAME & ".lstAdditionDeduction_ItemCheck"
            End If
            .Raise(.Number, .Source, .Description)
        End With
    End Sub

    ''' <summary>
    ''' Both lists are scanned in full; finding one checked item does not stop the loop. A False
    ''' result tells cmdOK_Click not to save or close.
    ''' </summary>
    Function CheckforSelectedItems() As Boolean
        On Error GoTo Error_Handler
        Dim lngCounter As Integer
        Dim msg As String
        Dim boolSelected As Boolean
        boolSelected = False
        With lstAdditionDeduction
            For lngCounter = 0 To .Items.Count() - 1
                If .GetItemChecked(lngCounter) Then
                    boolSelected = True
                End If
            Next lngCounter
        End With
        With lstLUAEO
            For lngCounter = 0 To .Items.Count() - 1
                If .GetItemChecked(lngCounter) Then
                    boolSelected = True
                End If
            Next lngCounter
        End With
        If Not boolSelected Then
            msg = "You must select at least one item"
            modGeneric.DisplayValidationMessage(msg)
            CheckforSelectedItems = boolSelected
            Exit Function
        End If
        CheckforSelectedItems = boolSelected
        Exit Function

Error_Handler:
        With Err
            ' Unlike the other handlers, this one decides whether to rename the Source by
            ' comparing it with the assembly name from My.Application.
            If .Source = My.Application.Info.AssemblyName Then
                .Source = mstr_MODULE_NAME & ".CheckforSelectedItems"
            End If
            .Raise(.Number, .Source, .Description)
        End With
    End Function

    ''' <summary>
    ''' This mirrors the handler for the additions list, adding that list's count, so the limit of
    ''' five applies to both lists together.
    ''' </summary>
    Private Sub lstLUAEO_ItemCheck(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ItemCheckEventArgs) Handles lstLUAEO.ItemCheck
        On Error GoTo Error_Handler
        Dim msg As String
        If Populated Then
            With lstLUAEO
                If eventArgs.NewValue = CheckState.Checked And .CheckedIndices.Count + lstAdditionDeduction.CheckedIndices.Count >= 5 Then
                    eventArgs.NewValue = CheckState.Unchecked
                    msg = "You can only select 5 items"
                    modGeneric.DisplayValidationMessage(msg)
                End If
            End With
        End If
        Exit Sub

Error_Handler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = mstr_MODULE_NAME & ".lstLUAEO_ItemCheck"
            End If
            .Raise(.Number, .Source, .Description)
        End With

    End Sub
End Class
