' Copies the choices made on the selection form into the shared gObjReportValues object, choosing
' which controls to read by the report parameter code passed to PopRptValByCode. Most branches map
' one control or group of controls onto matching properties. Some codes leave the object
' untouched. Code "09" also saves the chosen grouping levels through gobjVELRERIX, updating an
' existing ReportDeptDivLoc row for the current company and report or inserting a new one. Any
' runtime error in a branch is raised again to the caller, with its Source set to this routine
' when the error came from this assembly.
Option Strict Off
Option Explicit On

Imports VELRERIX
Imports VB = Microsoft.VisualBasic
Imports System.IO
Partial Friend Class frmSelection
	Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' vstrCode is compared as an exact string, so "3" would not match "03". A code with no branch
    ''' falls to Case Else and changes nothing. Exiting inside a branch has the same effect as
    ''' falling through to the Exit Function after End Select.
    ''' </summary>
    Private Function PopRptValByCode(ByVal vstrCode As String) As Boolean
        ' Passed to GetPayFreqPK, and copied to PayFrequency only when that call returns True.
        Dim strPayFreq As String = ""
        Dim blnSuccess As Boolean
        ' Reused as the loop index over option-button arrays. The pay-frequency loop runs from 1
        ' to Count, while the status loops run from 0 to Count - 1.
        Dim lintChoice As Integer

        ' Any runtime error below goes to errHandler, such as CInt on non-numeric combo text or an
        ' out-of-range list index.
        On Error GoTo errHandler
        Select Case vstrCode
            Case "01" 'BACS File
                Exit Function
            Case "02" 'None
                Exit Function
            Case "03", "36", "109"
                ' PayFrequency is set only when the "all pay frequencies" box at ControlIndex is
                ' cleared. When it is ticked, whatever value the property already held is kept.
                If chkAllPayFreq(ControlIndex).Checked = False Then
                    With optPayFrequency
                        ' Each checked option overwrites PayFrequency, so if more than one were
                        ' checked, the highest index would win.
                        For lintChoice = 1 To .Count()
                            If .Item(lintChoice).Checked Then
                                '************* Hard coded *****************
                                If GetPayFreqPK(lintChoice, strPayFreq) Then
                                    gObjReportValues.PayFrequency = strPayFreq
                                End If
                            End If
                        Next
                    End With
                End If
            Case "04", "59", "137" 'Tax Period
                ' Empty text leaves the earlier TaxPeriodStart unchanged. Text that is not a whole
                ' number makes CInt raise an error, which goes to the handler.
                If Not cboStart.Text = "" Then
                    gObjReportValues.TaxPeriodStart = CInt(cboStart.Text)
                End If

                If Not cboEnd.Text = "" Then
                    gObjReportValues.TaxPeriodEnd = CInt(cboEnd.Text)
                End If
            Case "05"
                'RI Checklist
                Exit Function
            Case "06"
                ' The checkbox state is copied directly, so IncLeavers is always set on this path.
                If chkIncLeavers(ControlIndex).Checked Then
                    gObjReportValues.IncLeavers = True
                Else
                    gObjReportValues.IncLeavers = False
                End If
            Case "07"
                'Master File List
                Exit Function
            Case "08" 'Seminar Listing
                Exit Function
            Case "09" 'Department List
                ' The raw combo texts are stored first. They remain set even if the report lookup
                ' below finds nothing and nothing is saved.
                gObjReportValues.GroupByLvl1 = cboGroupbylvl1.Text
                gObjReportValues.GroupByLvl2 = cboGroupbylvl2.Text
                gObjReportValues.GroupByLvl3 = cboGroupbylvl3.Text

                Dim ObjReport As New clsReports

                ' Looks up the Report entity whose ReportNumber equals ReportId. The grouping
                ' levels are saved only when that lookup returns True. ObjReport(1) is then
                ' treated as the matching report.
                If gobjVELRERIX.TorteTecSelectEntityBylng("Report", "ReportNumber", gObjReportValues.ReportId, ObjReport) Then

                    Dim oResult As New clsReportDeptDivLocs 'store matched record
                    ' Searches for an existing row for this company and report. If one exists, it
                    ' is updated. Otherwise a new row is inserted, so this path reuses the first
                    ' matching row rather than adding a second.
                    If gobjVELRERIX.TorteTecSelectReportDeptDivLocByReportCompany(gobjGlobalData.CurrentCompany.PKCompany, ObjReport(1).PKReport, oResult) Then
                        With oResult(1)
                            ' ReturnLevelCboValue converts each grouping text into the value
                            ' stored on the row. The same three conversions are repeated for the
                            ' insert branch.
                            .LevelCbo1 = ReturnLevelCboValue(gObjReportValues.GroupByLvl1)
                            .LevelCbo2 = ReturnLevelCboValue(gObjReportValues.GroupByLvl2)
                            .LevelCbo3 = ReturnLevelCboValue(gObjReportValues.GroupByLvl3)
                            .FKCompany = gobjGlobalData.CurrentCompany.PKCompany
                            .FKReport = ObjReport(1).PKReport
                        End With
                        blnSuccess = gobjVELRERIX.TorteTecUpdateEntity("ReportDeptDivLoc", oResult(1))
                    Else
                        Dim oRptDeptDivBL As New clsReportDeptDivLoc
                        With oRptDeptDivBL
                            .FKReport = ObjReport(1).PKReport
                            .FKCompany = gobjGlobalData.CurrentCompany.PKCompany
                            .LevelCbo1 = ReturnLevelCboValue(gObjReportValues.GroupByLvl1)
                            .LevelCbo2 = ReturnLevelCboValue(gObjReportValues.GroupByLvl2)
                            .LevelCbo3 = ReturnLevelCboValue(gObjReportValues.GroupByLvl3)
                        End With
                        blnSuccess = gobjVELRERIX.TorteTecInsertEntity("ReportDeptDivLoc", oRptDeptDivBL)
                    End If

                End If
                Exit Function
            Case "10" 'Pay Slip
                gObjReportValues.PayslipMessage = txtPayslipMsg.Text
                ' When printing straight from a calculation, the employee's NINO is written to the
                ' database before the report values are completed.
                If gObjReportValues.PrintFromCalculation = True Then
                    '* update NINO in DB imm
                    UpdateEmployeeNINO()
                End If
                gObjReportValues.CompanyName = txtCoName.Text
                ' Joins the staff number and name with one space, so "1001" and "Smith" give "1001
                ' Smith".
                gObjReportValues.EmployeeName = txtStaffNumber.Text & " " & txtEmpName.Text
                Exit Function
            Case "14" 'Multi Pay
                ' EmployeeName is set only when printing from a calculation. Otherwise it keeps
                ' its earlier value, while CompanyName is always set.
                If gObjReportValues.PrintFromCalculation = True Then
                    '* update NINO in DB imm
                    UpdateEmployeeNINO()
                    gObjReportValues.EmployeeName = txtStaffNumber.Text & " " & txtEmpName.Text
                Else
                End If
                gObjReportValues.CompanyName = txtCoName.Text
                Exit Function
            Case "22"
                Exit Function
            Case "15" 'Variable Input
                ' No empty-text check here. An empty or non-numeric font size makes CInt raise an
                ' error.
                gObjReportValues.FontSize = CInt(cboFontSize.Text)
            Case "31" 'P48
                ' "(None)" means no bound was chosen. That From or To property is then left as it
                ' was rather than cleared.
                If cboDeptFrom.Text <> "(None)" Then
                    gObjReportValues.DepartmentFrom = cboDeptFrom.Text
                End If
                If cboDeptTo.Text <> "(None)" Then
                    gObjReportValues.DepartmentTo = cboDeptTo.Text
                End If

                If cboDivFrom.Text <> "(None)" Then
                    gObjReportValues.DivisionFrom = cboDivFrom.Text
                End If
                If cboDivTo.Text <> "(None)" Then
                    gObjReportValues.DivisionTo = cboDivTo.Text
                End If

                If cboLocFrom.Text <> "(None)" Then
                    gObjReportValues.LocationFrom = cboLocFrom.Text
                End If
                If cboLocTo.Text <> "(None)" Then
                    gObjReportValues.LocationTo = cboLocTo.Text
                End If
            Case "39"
                If chkSuperceded(ControlIndex).Checked Then
                    gObjReportValues.SuppressSuperceded = True
                Else
                    gObjReportValues.SuppressSuperceded = False
                End If
            Case "48" '** Union Form
                If Not cboStart.Text = "" Then
                    gObjReportValues.TaxPeriodStart = CInt(cboStart.Text)
                End If

                If Not cboEnd.Text = "" Then
                    gObjReportValues.TaxPeriodEnd = CInt(cboEnd.Text)
                End If
            Case "49" '** Superannuation Fund Members
                If chkSuppressEmp(ControlIndex).Checked Then
                    gObjReportValues.SuppressEmployees = True
                Else
                    gObjReportValues.SuppressEmployees = False
                End If

            Case "50" '** ConPhase validation
                ' Joins the IDs of all selected companies into one comma-separated string.
                Dim objListItem As DataItem
                'Pass multiple company values for single report
                For lintChoice = 0 To lstCompany.SelectedItems.Count - 1 Step 1
                    ' The length test keeps a leading comma off the first ID. For example,
                    ' selected IDs 3 and 7 give "3" and then "3,7". If the property already held
                    ' text on entry, new IDs are appended to it.
                    If Len(gObjReportValues.MultipleCompanies) = 0 Then
                        objListItem = lstCompany.SelectedItems.Item(lintChoice)
                        gObjReportValues.MultipleCompanies = objListItem.ID
                    Else
                        objListItem = lstCompany.SelectedItems.Item(lintChoice)
                        gObjReportValues.MultipleCompanies = gObjReportValues.MultipleCompanies & "," & objListItem.ID
                    End If
                Next lintChoice
            Case "51", "55", "56"
                If chkIncAlreadyPrinted.Checked Then
                    gObjReportValues.IncAlreadyPrinted = True
                Else
                    gObjReportValues.IncAlreadyPrinted = False
                End If
            Case "57" '** Absence report
                If Not cboStart.Text = "" Then
                    gObjReportValues.TaxPeriodStart = CInt(cboStart.Text)
                End If

                If Not cboEnd.Text = "" Then
                    gObjReportValues.TaxPeriodEnd = CInt(cboEnd.Text)
                End If

                If chkSummary.Checked Then
                    gObjReportValues.Summary = True
                Else
                    gObjReportValues.Summary = False
                End If
            Case "60" 'Company Address
                Exit Function
            Case "67"
                ' IsDate guards each masked date, so blank or invalid input leaves the earlier
                ' date value in place.
                If IsDate(mecSelectionDate.Text) Then
                    gObjReportValues.SelectionDate = mecSelectionDate.Text
                End If
            Case "68"
                If IsDate(mecJoinFrom.Text) Then
                    gObjReportValues.JoinDateFrom = mecJoinFrom.Text
                End If
                If IsDate(MecJoinTo.Text) Then
                    gObjReportValues.JoinDateTo = MecJoinTo.Text
                End If

            Case "70"
                ' When nothing is selected, SelectedIndex is -1. The item lookup then raises an
                ' error, which the handler passes on.
                Dim objListItem As DataItem = cboSection.Items.Item(cboSection.SelectedIndex)
                gObjReportValues.FKSection = objListItem.ID
            Case "72" 'SSP Absence Days Listing.
                Exit Function
            Case "129"
                Exit Function
            Case "82" 'P45/46 Sent
                ' Status becomes the zero-based index of the checked status option. If none is
                ' checked, Status keeps its earlier value.
                For lintChoice = 0 To optStatus.Count() - 1
                    If optStatus(lintChoice).Checked Then
                        gObjReportValues.Status = lintChoice
                    End If
                Next

                ' DateFrom is taken only for the All and Not Sent statuses. It is copied without
                ' an IsDate check, unlike the join-date codes.
                If gObjReportValues.Status = qgP45P46Status.qgStatusAll Or
                   gObjReportValues.Status = qgP45P46Status.qgStatusNotSent Then
                    gObjReportValues.DateFrom = mecJoinFrom.Text
                End If

            Case "83" 'P45/46 Requested
                ' Same status-and-date rule as code "82", repeated for this report.
                For lintChoice = 0 To optStatus.Count() - 1
                    If optStatus(lintChoice).Checked Then
                        gObjReportValues.Status = lintChoice
                    End If
                Next

                If gObjReportValues.Status = qgP45P46Status.qgStatusAll Or
                   gObjReportValues.Status = qgP45P46Status.qgStatusNotSent Then
                    gObjReportValues.DateFrom = mecJoinFrom.Text
                End If
            Case "84" 'P45/46 Received
                ' Same status-and-date rule as code "82", repeated for this report.
                For lintChoice = 0 To optStatus.Count() - 1
                    If optStatus(lintChoice).Checked Then
                        gObjReportValues.Status = lintChoice
                    End If
                Next

                If gObjReportValues.Status = qgP45P46Status.qgStatusAll Or
                   gObjReportValues.Status = qgP45P46Status.qgStatusNotSent Then
                    gObjReportValues.DateFrom = mecJoinFrom.Text
                End If
            Case "131" 'P45 Not Sent report
                ' Same status-and-date rule as code "82", repeated for this report.
                For lintChoice = 0 To optStatus.Count() - 1
                    If optStatus(lintChoice).Checked Then
                        gObjReportValues.Status = lintChoice
                    End If
                Next

                If gObjReportValues.Status = qgP45P46Status.qgStatusAll Or
                   gObjReportValues.Status = qgP45P46Status.qgStatusNotSent Then
                    gObjReportValues.DateFrom = mecJoinFrom.Text
                End If

            Case "135"
                ' Same status-and-date rule as code "82", repeated for this report.
                For lintChoice = 0 To optStatus.Count() - 1
                    If optStatus(lintChoice).Checked Then
                        gObjReportValues.Status = lintChoice
                    End If
                Next

                If gObjReportValues.Status = qgP45P46Status.qgStatusAll Or
                       gObjReportValues.Status = qgP45P46Status.qgStatusNotSent Then
                    gObjReportValues.DateFrom = mecJoinFrom.Text
                End If
            Case "85"

                ' Only the status index is taken here. No date is read for this code.
                For lintChoice = 0 To optStatus.Count() - 1
                    If optStatus(lintChoice).Checked Then
                        gObjReportValues.Status = lintChoice
                    End If
                Next

            Case "87" 'P46
                If chkShowAddresses.Checked Then
                    gObjReportValues.ShowAddresses = True
                Else
                    gObjReportValues.ShowAddresses = False
                End If
            Case "88" '**P46
                'to define criteria P46
                If optCTCode(0).Checked = True Then
                    gObjReportValues.TaxCodeSelection = 0
                ElseIf optCTCode(2).Checked = True Then
                    gObjReportValues.TaxCodeSelection = 2
                ElseIf optCTCode(1).Checked = True Then
                    gObjReportValues.TaxCodeSelection = 1
                End If

            Case "103"
                ' A blank cheque number leaves FirstChequeNumber unchanged. Any non-blank text is
                ' copied as typed.
                If Len(txtChequeNumber.Text) > 0 Then
                    gObjReportValues.FirstChequeNumber = txtChequeNumber.Text
                End If
            Case "110" 'Manual cheque
                If Len(txtPayAmount.Text) > 0 Then
                    gObjReportValues.PayAmount = txtPayAmount.Text
                End If
            Case "106"  '*** Calculation Option
                ' Option 0 selects gross-to-net. Any other state, including none checked, selects
                ' net-to-gross.
                If optCalcType(0).Checked Then
                    gObjReportValues.NetToGross = qgCalculationTypeEnum.qgCalculationTypeGrossToNet
                Else
                    gObjReportValues.NetToGross = qgCalculationTypeEnum.qgCalculationTypeNetToGross
                End If
            Case "107"  '*** NI LETTER PAYSLIP
                gObjReportValues.NICodeLetter = cboNiCodeLetter.Text
            Case "108"  '*** Pay exception
                ' Codes "108" and "110" both write PayAmount, each from its own text box.
                If Len(txtPayExceptionAmount.Text) > 0 Then
                    gObjReportValues.PayAmount = txtPayExceptionAmount.Text
                End If
            Case "112"
                ' Reuses the join-date masked fields, but writes them to the leaving-date range.
                If IsDate(mecJoinFrom.Text) Then
                    gObjReportValues.LeftDateFrom = mecJoinFrom.Text
                End If
                If IsDate(MecJoinTo.Text) Then
                    gObjReportValues.LeftDateTo = MecJoinTo.Text
                End If
            Case "123", "124"
                ' Codes "123" and "124" also read the join-date fields, storing them as the
                ' received-date range.
                If IsDate(mecJoinFrom.Text) Then
                    gObjReportValues.ReceivedDateFrom = mecJoinFrom.Text
                End If
                If IsDate(MecJoinTo.Text) Then
                    gObjReportValues.ReceivedDateTo = MecJoinTo.Text
                End If

            Case "132"
                For lintChoice = 0 To optStatus.Count() - 1
                    If optStatus(lintChoice).Checked Then
                        gObjReportValues.Status = lintChoice
                    End If
                Next

                ' Unlike codes "82" to "84", "131" and "135", DateFrom is copied here for every
                ' status.
                gObjReportValues.DateFrom = mecJoinFrom.Text

            Case "136" '**
                ' GlobalReport decides which set of page-count options is read. In both sets, 0, 1
                ' and 2 stand for the 1-page, 3-page and 4-page choices. With none checked, the
                ' type is left unchanged.
                If gObjReportValues.GlobalReport Then
                    If opt1PageGlobal.Checked Then
                        gObjReportValues.P45Part1Type = 0

                    ElseIf opt3PageGlobal.Checked Then
                        gObjReportValues.P45Part1Type = 1
                    ElseIf opt4PageGlobal.Checked Then
                        gObjReportValues.P45Part1Type = 2
                    End If
                Else
                    If opt1Page.Checked Then
                        gObjReportValues.P45Part1Type = 0
                    ElseIf opt3Page.Checked Then
                        gObjReportValues.P45Part1Type = 1
                    ElseIf opt4Page.Checked Then
                        gObjReportValues.P45Part1Type = 2
                    End If
                End If

            Case "149" '* Payslip New page for company
                If chkSeparatePagePerCompany.Checked Then
                    gObjReportValues.NewPagePerCompany = True
                Else
                    gObjReportValues.NewPagePerCompany = False
                End If
            Case "150" '* RTI Action After P32 Report
                ' Select Case True runs the first option whose Checked is True. ReportId 82 sends
                ' the value to RTIActionAfterP32Report, and any other report sends it to
                ' RTIActionAfterPayslip. For example, report 82 with Create XML checked sets
                ' RTIActionAfterP32Report to 1.
                Select Case True
                    Case optRTINoAction.Checked
                        If gObjReportValues.ReportId = 82 Then
                            gObjReportValues.RTIActionAfterP32Report = 0
                        Else
                            gObjReportValues.RTIActionAfterPayslip = 0
                        End If
                    Case optRTICreateXML.Checked
                        If gObjReportValues.ReportId = 82 Then
                            gObjReportValues.RTIActionAfterP32Report = 1
                        Else
                            gObjReportValues.RTIActionAfterPayslip = 1
                        End If
                    Case optRTISubmitXML.Checked
                        If gObjReportValues.ReportId = 82 Then
                            gObjReportValues.RTIActionAfterP32Report = 2
                        Else
                            gObjReportValues.RTIActionAfterPayslip = 2
                        End If
                End Select
            Case "153" '* RTI Action Create XML FPS After Global Payslip Report
                ' Sets only 1 or 0, never the submit value 2 that code "150" can set.
                If chkCreateRTIFPSGlobalPayslip.Checked Then
                    gObjReportValues.RTIActionAfterPayslip = 1
                Else
                    gObjReportValues.RTIActionAfterPayslip = 0
                End If
            Case "155" '* RTI Action Create XML EPS After P32
                ' Sets only 1 or 0 for the P32 action, whatever the ReportId.
                If chkCreateRTIEPSAfterP32Report.Checked Then
                    gObjReportValues.RTIActionAfterP32Report = 1
                Else
                    gObjReportValues.RTIActionAfterP32Report = 0
                End If
            Case "151" '* RTI due date
                ' An invalid due date is ignored. The override flag is still set from its checkbox
                ' on every call.
                If IsDate(mecDueDate.Text) Then
                    gObjReportValues.DueDate = mecDueDate.Text
                End If

                If chkOverrideDate.Checked Then
                    gObjReportValues.OverrideDate = True
                Else
                    gObjReportValues.OverrideDate = False
                End If

            Case "156" '* Bas and Case
                If chkActive.Checked Then
                    gObjReportValues.ShowActiveEmployees = True
                Else
                    gObjReportValues.ShowActiveEmployees = False
                End If

            ' Codes without a branch leave gObjReportValues exactly as it was.
            Case Else
        End Select

        Exit Function
errHandler:
        With Err
            ' Only errors raised inside this assembly get their Source replaced with this
            ' routine's name. Errors from other components keep their own Source.
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "frmSelection.PopRptValByCode"
            End If
            ' Raises the error again with the same number and description, so the caller's own
            ' handler receives it.
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
End Class
