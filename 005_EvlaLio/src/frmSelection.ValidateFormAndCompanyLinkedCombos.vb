' Drives the report selection form's pay and organisation controls and checks its inputs before a
' report runs. SetPayFrequency ticks one pay-frequency option button from a looked-up record, and
' PopulatePayWmCombosByPayFreq fills the start and end period combos for that frequency.
' ValidateForm applies checks that depend on gObjReportValues.ReportId, then sets the global
' submission target. For the P11 checklist, EnableDivDeptLocControls follows the chosen grouping,
' and PopulateCompanyLinkedCombos fills a division, department or location combo for one company.
' Every routine that has an error handler tags errors raised in this assembly with its own name
' before re-raising them.
Option Strict Off
Option Explicit On

Imports ADODB
Imports VELRERIX
Imports System.IO


Partial Friend Class frmSelection
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Looks up the pay-frequency record by key and reads the PayFrequency text of the first item.
    ''' That text ticks option 1 for weekly, 2 for 2-weekly, 3 for 4-weekly, or 4 for monthly,
    ''' quarterly, half-yearly and annual. Unmatched text, or a failed lookup, leaves the options
    ''' untouched, and the function still returns True.
    ''' </summary>
    Public Function SetPayFrequency(ByVal vlngFKLUPayFrequency As Integer) As Boolean
        On Error GoTo ErrLabel
        Dim lobjPayFrequency As VELRERIX.clsLUPayFrequencys
        Dim lstrPayFreq As String

        lobjPayFrequency = New VELRERIX.clsLUPayFrequencys

        If gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", vlngFKLUPayFrequency, lobjPayFrequency) Then
            lstrPayFreq = lobjPayFrequency.Item(1).PayFrequency
            Select Case lstrPayFreq
                Case "Weekly"
                    optPayFrequency(1).Checked = True
                Case "2-weekly"
                    optPayFrequency(2).Checked = True
                Case "4-weekly"
                    optPayFrequency(3).Checked = True
                Case "Monthly", "Quarterly", "Half-Yearly", "Annual"
                    optPayFrequency(4).Checked = True
            End Select
        End If
        Return True

ErrLabel:
        ' Errors raised inside this assembly get the method name as their source, which tells
        ' callers where they began. Errors from other components keep their own source, and every
        ' error is raised again.
        If Err.Source = My.Application.Info.AssemblyName Then
            Err.Source = "frmSelection.SetPayFrequency"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function

    ''' <summary>
    ''' Starts from True, and each report-specific check that fails shows a message and clears the
    ''' result. Reports 175 and 176 instead take the result straight from the printer-setup lookup.
    ''' The submission settings at the end are applied whether or not validation passed.
    ''' </summary>
    Private Function ValidateForm() As Boolean
        Dim lintCnt As Integer
        Dim lstrSource As String
        Dim lobjUserReportPrinters As clsUserReportPrinters
        Dim lobjReports As clsReports

        lobjUserReportPrinters = New clsUserReportPrinters
        lobjReports = New clsReports
        On Error GoTo ErrLabel

        ValidateForm = True

        ' Grouping the P11 checklist by Company is rejected. Index 1 of the grouping combo is
        ' selected and the combo gets focus, so the user lands on a valid choice.
        If gObjReportValues.ReportId = 65 Then 'P11Checklist
            'Make sure report is not grouped by Company as this makes the report too wide to print on A4 paper
            If cboGroupbylvl1.Text = "Company" Then
                DisplayValidationMessage("You must select either Department, Division or Location")
                cboGroupbylvl1.SelectedIndex = 1
                cboGroupbylvl1.Focus()
                ValidateForm = False
            End If
        ElseIf gObjReportValues.ReportId = 179 Or gObjReportValues.ReportId = 187 Then
            ' For these reports, an empty start or end date (compared with DateEmpty()) fails the
            ' check.
            If mecJoinFrom.Text = DateEmpty() Or MecJoinTo.Text = DateEmpty() Then
                DisplayValidationMessage("A date range is required.")
                ValidateForm = False
            End If
        ElseIf gObjReportValues.ReportId = 115 Then
            ' A leave date is only demanded when the status filter is All or Not Sent. Other
            ' statuses pass with an empty date.
            If mecJoinFrom.Text = DateEmpty() And (gObjReportValues.Status = qgP45P46Status.qgStatusAll Or gObjReportValues.Status = qgP45P46Status.qgStatusNotSent) Then
                DisplayValidationMessage("You must enter a leave date.")
                ValidateForm = False
            End If
        ElseIf gObjReportValues.ReportId = 116 Then
            ' The join-date check applies only to multi-company runs. Single-company runs of this
            ' report skip it.
            If gObjReportValues.MultiCompany Then
                If mecJoinFrom.Text = DateEmpty() And (gObjReportValues.Status = qgP45P46Status.qgStatusAll Or gObjReportValues.Status = qgP45P46Status.qgStatusNotSent) Then
                    DisplayValidationMessage("You must enter a join date.")
                    ValidateForm = False
                End If
            End If
        ElseIf gObjReportValues.ReportId = 117 Then
            If gObjReportValues.MultiCompany Then
                If mecJoinFrom.Text = DateEmpty() And (gObjReportValues.Status = qgP45P46Status.qgStatusAll Or gObjReportValues.Status = qgP45P46Status.qgStatusNotSent) Then
                    DisplayValidationMessage("You must enter a join date.")
                    ValidateForm = False
                End If
            End If

            'Chcek to see if paper size hase been selected for 04 P9s and 59 P9Ds
        ElseIf gObjReportValues.ReportId = 175 Or gObjReportValues.ReportId = 176 Then
            ' Finds the Report record whose ReportNumber equals the report id, then fetches the
            ' current user's UserReportPrinter key for that report. The form is valid only if that
            ' UserReportPrinter record can be selected, meaning the user has saved a page setup.
            If gobjVELRERIX.TorteTecSelectEntityBylng("Report", "ReportNumber", gObjReportValues.ReportId, lobjReports) Then
            End If
            lintCnt = gobjVELRERIX.TorteTecReturnUserReportPrinterPK(gobjGlobalData.CurrentUser.PKUser, lobjReports.Item(1).PKReport)
            ValidateForm = gobjVELRERIX.TorteTecSelectEntity("UserReportPrinter", lintCnt, lobjUserReportPrinters)
            If Not ValidateForm Then
                DisplayValidationMessage("You must select paper size from page setup.")
            End If
        End If

        'Single report shows test checkbox which global testwebsite is set to
        If chkVSIPS.Visible Then
            If chkVSIPS.Checked Then
                gobjGlobalData.TestWebsite = "https://secure.dev.gateway.gov.uk/submission"
                gobjGlobalData.FBITest = True
            Else
                gobjGlobalData.TestWebsite = "https://secure.gateway.gov.uk/submission"
                gobjGlobalData.FBITest = False
            End If
        Else
            '15/01/2011 Select Veriables to be sent dependent on folder
            If Directory.Exists("C:\QTAC Developer") Then
                gobjGlobalData.TestWebsite = "https://secure.dev.gateway.gov.uk/submission"
                gobjGlobalData.FBITest = True
            Else
                gobjGlobalData.TestWebsite = "https://secure.gateway.gov.uk/submission"
                gobjGlobalData.FBITest = False
            End If
        End If

        Exit Function
ErrLabel:
        lstrSource = UCase(Err.Source)
        If lstrSource = My.Application.Info.AssemblyName.ToUpper Then
            Err.Source = "frmSelection.ValidateForm"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function

    ''' <summary>
    ''' Only warns and never blocks, since the result is set to True and nothing clears it. The
    ''' printer driver name is read for the Crystal printer into lstrPrinter, which starts empty.
    ''' </summary>
    Private Function PDFProWarning() As Boolean
        Dim lstrPrinter As String
        lstrPrinter = ""

        On Error GoTo ErrLabel
        PDFProWarning = True

        ReturnPrinterDriverName(lstrPrinter, gobjGlobalData.CrystalPrinter)

        ' The hint appears only for the listed payslip-type reports, and only when the Crystal
        ' printer's driver is the named PDF driver.
        If (gObjReportValues.ReportId = 35 Or gObjReportValues.ReportId = 38 Or gObjReportValues.ReportId = 39 Or gObjReportValues.ReportId = 83 Or gObjReportValues.ReportId = 92 Or gObjReportValues.ReportId = 93 Or gObjReportValues.ReportId = 107 Or gObjReportValues.ReportId = 123 Or gObjReportValues.ReportId = 114 Or gObjReportValues.ReportId = 120 Or gObjReportValues.ReportId = 134 Or gObjReportValues.ReportId = 135 Or gObjReportValues.ReportId = 139 Or gObjReportValues.ReportId = 149 Or gObjReportValues.ReportId = 159 Or gObjReportValues.ReportId = 167) And lstrPrinter = "eDocPrinter PDF Pro" Then
            DisplayInformationMessage("If you wish to email payslips make sure you have selected QC01")
        End If

        Exit Function

ErrLabel:
        Dim lstrSource As String
        lstrSource = UCase(Err.Source)
        If lstrSource = My.Application.Info.AssemblyName.ToUpper Then
            Err.Source = "frmSelection.PDFProWarning"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function

    ''' <summary>
    ''' Acts only for report 65. The grouping level chosen in cboGroupbylvl1 makes its own from/to
    ''' combos editable and the other two pairs display-only. The display-only pairs are reset to
    ''' index 0 so they stop narrowing the selection. Company grouping changes nothing here, and
    ''' ValidateForm rejects it.
    ''' </summary>
    Private Function EnableDivDeptLocControls() As Boolean
        On Error GoTo ErrLabel

        Select Case gObjReportValues.ReportId
            Case 65 'P11 Checklist can only produce one company
                Select Case cboGroupbylvl1.Text
                    Case "Company"
                    Case "Department"
                        ShowControlColourcbo(cboDivFrom, qgControlTypeEnum.qgControlTypedisplay)
                        ShowControlColourcbo(cboDivTo, qgControlTypeEnum.qgControlTypedisplay)
                        ShowControlColourcbo(cboDeptFrom, qgControlTypeEnum.qgControlTypeEdit)
                        ShowControlColourcbo(cboDeptTo, qgControlTypeEnum.qgControlTypeEdit)
                        ShowControlColourcbo(cboLocFrom, qgControlTypeEnum.qgControlTypedisplay)
                        ShowControlColourcbo(cboLocTo, qgControlTypeEnum.qgControlTypedisplay)
                        cboDivFrom.SelectedIndex = 0
                        cboDivTo.SelectedIndex = 0
                        cboLocFrom.SelectedIndex = 0
                        cboLocTo.SelectedIndex = 0

                    Case "Division"
                        ShowControlColourcbo(cboDivFrom, qgControlTypeEnum.qgControlTypeEdit)
                        ShowControlColourcbo(cboDivTo, qgControlTypeEnum.qgControlTypeEdit)
                        ShowControlColourcbo(cboDeptFrom, qgControlTypeEnum.qgControlTypedisplay)
                        ShowControlColourcbo(cboDeptTo, qgControlTypeEnum.qgControlTypedisplay)
                        ShowControlColourcbo(cboLocFrom, qgControlTypeEnum.qgControlTypedisplay)
                        ShowControlColourcbo(cboLocTo, qgControlTypeEnum.qgControlTypedisplay)
                        cboDeptFrom.SelectedIndex = 0
                        cboDeptTo.SelectedIndex = 0
                        cboLocFrom.SelectedIndex = 0
                        cboLocTo.SelectedIndex = 0

                    Case "Location"
                        ShowControlColourcbo(cboDivFrom, qgControlTypeEnum.qgControlTypedisplay)
                        ShowControlColourcbo(cboDivTo, qgControlTypeEnum.qgControlTypedisplay)
                        ShowControlColourcbo(cboDeptFrom, qgControlTypeEnum.qgControlTypedisplay)
                        ShowControlColourcbo(cboDeptTo, qgControlTypeEnum.qgControlTypedisplay)
                        ShowControlColourcbo(cboLocFrom, qgControlTypeEnum.qgControlTypeEdit)
                        ShowControlColourcbo(cboLocTo, qgControlTypeEnum.qgControlTypeEdit)
                        cboDivFrom.SelectedIndex = 0
                        cboDivTo.SelectedIndex = 0
                        cboDeptFrom.SelectedIndex = 0
                        cboDeptTo.SelectedIndex = 0
                End Select

        End Select

        Exit Function
ErrLabel:
        Dim lstrSource As String
        lstrSource = UCase(Err.Source)
        If lstrSource = My.Application.Info.AssemblyName.ToUpper Then
            Err.Source = "frmSelection.EnableDivDeptLocControls"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function

    ''' <summary>
    ''' Fetches the divisions, departments or locations of one company and reloads the given combo
    ''' with DataItem entries pairing each primary key with its name. Blank names are shown as
    ''' "(None)". An entity value outside the three cases leaves lblnOK False. A failed fetch leaves
    ''' the combo as it was, and the result is False.
    ''' </summary>
    Private Function PopulateCompanyLinkedCombos(ByVal vlngEntity As qgCompanyLinkedEntityEnum, ByVal vlngPKCompany As Integer, ByRef rctlCombo As System.Windows.Forms.ComboBox)
        Dim lblnOK As Boolean
        Dim lobjDivisions As New VELRERIX.clsDivisions
        Dim lobjDepartments As New VELRERIX.clsDepartments
        Dim lobjLocations As New VELRERIX.clsLocations
        On Error GoTo ErrLabel

        Dim llngCurrentCursor As System.Windows.Forms.Cursor
        ' Saves the current cursor so it can be put back once the fetch and fill finish.
        llngCurrentCursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        Select Case vlngEntity
            Case qgCompanyLinkedEntityEnum.qgcleDivisions
                lobjDivisions = New VELRERIX.clsDivisions
                lblnOK = gobjVELRERIX.TorteTecSelectDivisionsForCompany(vlngPKCompany, lobjDivisions)
            Case qgCompanyLinkedEntityEnum.qgcleDepartments
                lobjDepartments = New VELRERIX.clsDepartments
                lblnOK = gobjVELRERIX.TorteTecSelectDepartmentsForCompany(vlngPKCompany, lobjDepartments)
            Case qgCompanyLinkedEntityEnum.qgcleLocations
                lobjLocations = New VELRERIX.clsLocations
                lblnOK = gobjVELRERIX.TorteTecSelectLocationsForCompany(vlngPKCompany, lobjLocations)
        End Select

        If lblnOK Then
            With rctlCombo
                Dim lobjDivision As VELRERIX.clsDivision
                Dim lobjDepartment As VELRERIX.clsDepartment
                Dim lobjLocation As VELRERIX.clsLocation

                ' Items are cleared only after a successful fetch, so the combo is never emptied
                ' by a failed lookup.
                .Items.Clear()

                Select Case vlngEntity
                    Case qgCompanyLinkedEntityEnum.qgcleDivisions
                        'Displaying all divisions
                        For Each lobjDivision In lobjDivisions.CollectionObj
                            If lobjDivision.DivisionName = "" Then
                                .Items.Add(New DataItem(lobjDivision.PKDivision, "(None)"))
                            Else
                                .Items.Add(New DataItem(lobjDivision.PKDivision, lobjDivision.DivisionName))
                            End If
                        Next lobjDivision

                        lobjDivisions = Nothing
                        lobjDivision = Nothing
                    Case qgCompanyLinkedEntityEnum.qgcleDepartments
                        'Displaying all Departments
                        For Each lobjDepartment In lobjDepartments.CollectionObj
                            If lobjDepartment.DepartmentName = "" Then
                                .Items.Add(New DataItem(lobjDepartment.PKDepartment, "(None)"))
                            Else
                                .Items.Add(New DataItem(lobjDepartment.PKDepartment, lobjDepartment.DepartmentName))
                            End If
                        Next lobjDepartment

                        lobjDepartments = Nothing
                        lobjDepartment = Nothing

                    Case qgCompanyLinkedEntityEnum.qgcleLocations
                        For Each lobjLocation In lobjLocations.CollectionObj
                            If lobjLocation.LocationName = "" Then
                                .Items.Add(New DataItem(lobjLocation.PKLocation, "(None)"))
                            Else
                                .Items.Add(New DataItem(lobjLocation.PKLocation, lobjLocation.LocationName))
                            End If
                        Next lobjLocation

                        lobjLocations = Nothing
                        lobjLocation = Nothing
                End Select

            End With
        End If

        System.Windows.Forms.Cursor.Current = llngCurrentCursor

        Return lblnOK
ErrLabel:
        Dim lstrSource As String
        lstrSource = UCase(Err.Source)
        If lstrSource = My.Application.Info.AssemblyName.ToUpper Then
            Err.Source = "frmSelection.PopulateCompanyLinkedCombos"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function

    Private Sub txtCoName_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        SelectText(txtCoName, 0)
    End Sub

    Private Sub txtEmpName_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        SelectText(txtEmpName, 0)
    End Sub

    Private Sub txtEmpName_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs)
        ' Passes Cancel back unchanged, so leaving this box never blocks focus.
        Dim Cancel As Boolean = eventArgs.Cancel
        'If not in paymode then we are searching for a name
        If Not gobjGlobalData.CurrentUser.QPayMode Then
            gobjGlobalData.CurrentEmployee.Surname = txtEmpName.Text
        End If
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub txtNINo_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNINo.Enter
        ' txtNINo is a control array, so the sender is mapped to its index to select the right
        ' box.
        Dim Index As Short = txtNINo.GetIndex(eventSender)
        SelectText(txtNINo(Index), 0)
    End Sub

    Private Sub txtNINo_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtNINo.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        ' Shift is computed from the modifier bits of KeyData and is not used below.
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Dim Index As Short = txtNINo.GetIndex(eventSender)

        'If Shift key pressed
        If KeyCode = 16 Then Exit Sub
        ' Boxes 0 to 3 hold two characters each and move focus on when full. For example, the
        ' second character typed in box 2 sends focus to box 3. Box 4 takes the final single
        ' character, and there is no box after it.
        If Index >= 4 Then Exit Sub 'Parameter NINUmbers end with a single digit
        If Len(txtNINo(Index).Text) = 2 Then
            'Gone on to next field
            txtNINo(Index + 1).Focus()
        End If
    End Sub

    ''' <summary>
    ''' Acts only in pay mode. SetPayPeriod is called for the current frequency with llngEndPayWeek,
    ''' which otherwise stays 0. The start and end combos then get a range ending at that period.
    ''' </summary>
    Public Function PopulatePayWmCombosByPayFreq(ByVal vstrPayFrequency As String) As Boolean
        On Error GoTo ErrLabel
        Dim llngEndPayWeek As Integer                   'The current pay week
        Dim lblnOK As Boolean = False
        PopulatePayWmCombosByPayFreq = False

        If gobjGlobalData.CurrentUser.QPayMode = True Then
            If cboStart.Enabled Then
                ' InStr matches codes anywhere in SelectionCode, so "04" also matches any code
                ' containing those two digits.
                If InStr(gObjReportValues.SelectionCode, "04") > 0 Or InStr(gObjReportValues.SelectionCode, "59") > 0 Or InStr(gObjReportValues.SelectionCode, "137") > 0 Or InStr(gObjReportValues.SelectionCode, "148") > 0 Or InStr(gObjReportValues.SelectionCode, "164") > 0 Or InStr(gObjReportValues.SelectionCode, "165") > 0 Then
                    SetPayPeriod(vstrPayFrequency, llngEndPayWeek)
                End If
            End If
            ' For report 186, when the company pays HMRC quarterly, the range covers three periods
            ' ending at the current one. End 7 gives start 5 and end 7. End 2 gives start 1 and
            ' end 2, since the start cannot go below period 1.
            If gObjReportValues.ReportId = 186 And gobjGlobalData.CurrentCompany.HMRCPaymentQuarterly Then
                cboStart.Text = llngEndPayWeek
                If llngEndPayWeek < 4 Then
                    cboEnd.Text = llngEndPayWeek
                    cboStart.Text = 1
                Else
                    cboEnd.Text = llngEndPayWeek
                    cboStart.Text = llngEndPayWeek - CInt(2)
                End If
            Else
                If cboEnd.Enabled Then
                    If InStr(gObjReportValues.SelectionCode, "04") > 0 Or InStr(gObjReportValues.SelectionCode, "59") > 0 Or InStr(gObjReportValues.SelectionCode, "137") > 0 Or InStr(gObjReportValues.SelectionCode, "148") > 0 Or InStr(gObjReportValues.SelectionCode, "164") > 0 Or InStr(gObjReportValues.SelectionCode, "165") > 0 Then
                        ' The start moves back to cover one whole pay period. A 2-weekly end of 10
                        ' gives start 9, and a 4-weekly end of 12 gives start 9. Values too small
                        ' to step back leave the start as it was.
                        Select Case vstrPayFrequency
                            Case "2-weekly"
                                If llngEndPayWeek > 1 Then
                                    cboStart.Text = llngEndPayWeek - CInt(1)
                                End If
                            Case "4-weekly"
                                If llngEndPayWeek > 3 Then
                                    cboStart.Text = llngEndPayWeek - CInt(3)
                                End If
                        End Select
                    End If
                End If
                ' These reports only need the end period set to the current one, so SetPayPeriod
                ' is called again here for them.
                If gObjReportValues.ReportId = 72 Or gObjReportValues.ReportId = 33 Or gObjReportValues.ReportId = 163 Then
                    SetPayPeriod(vstrPayFrequency, llngEndPayWeek)
                    cboEnd.Text = llngEndPayWeek
                End If

            End If
        End If

        Return lblnOK
ErrLabel:
        If Err.Source = My.Application.Info.AssemblyName Then
            Err.Source = "frmSelection.PopulatePayWmCombosByPayFreq"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function

End Class
