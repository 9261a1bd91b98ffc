' Runs a batch of payroll reports, chosen by checkboxes, for the current company and the selected
' pay period, and saves or restores the form's settings from the company's extension record.
' PrintReports walks the checkboxes in a fixed order and calls PrintReport once for each ticked
' box, passing a report id and a year-to-date flag. It then gathers the names of reports that
' produced no data into one warning. PrintReport builds a fresh global gObjReportValues for each
' run and hands it to InitReport, with the shared flags gobjGlobalData.AutomatedReports and
' NoDataForReport carrying state between them. Save and Undo go through ModificationActions, which
' clears Dirty after a successful save or any undo.
Partial Friend Class frmAutomatedReports
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each checkbox gates one PrintReport call in PrintReports, and its state when printing starts
    ''' decides whether that report runs.
    ''' </summary>
    Friend WithEvents chkEmployeeDetailList As System.Windows.Forms.CheckBox
    Friend WithEvents chkEmployeeAddressList As System.Windows.Forms.CheckBox
    Friend WithEvents chkPayslipsSummary As System.Windows.Forms.CheckBox
    Friend WithEvents chkReconciliationReport As System.Windows.Forms.CheckBox
    Friend WithEvents chkPensionYTDSummary As System.Windows.Forms.CheckBox
    Friend WithEvents chkEmployeeCostReport As System.Windows.Forms.CheckBox
    Friend WithEvents chkDepartmentalCostingTotals As System.Windows.Forms.CheckBox
    Friend WithEvents chkDepartmentalCosting As System.Windows.Forms.CheckBox
    Friend WithEvents chkBACSAuthorisation As System.Windows.Forms.CheckBox
    Friend WithEvents chkDetailedHolidayCredits As System.Windows.Forms.CheckBox
    Friend WithEvents chkHolidayCredits As System.Windows.Forms.CheckBox
    Friend WithEvents chkAverageHours As System.Windows.Forms.CheckBox
    Friend WithEvents chkAEOSummary As System.Windows.Forms.CheckBox
    Friend WithEvents chkAutopayList As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Runs every ticked report in the fixed order below, then names in one warning those that
    ''' found no records. vblnExport is passed unchanged to each PrintReport call. PrintReport
    ''' re-raises its errors, so a failure in one report jumps to PrintReports_Error. The reports
    ''' after it are then skipped and the no-data warning is not shown.
    ''' </summary>
    Private Sub PrintReports(ByVal vblnExport As Boolean)
        'Print the reports as specified..
        On Error GoTo PrintReports_Error

        Dim vlngReportId As Integer
        Dim ReturnValue As Boolean
        ' Collects the names of reports that produced no records. Each name is prefixed with ", "
        ' so the leading separator can be cut off in one step at the end.
        Dim vstrNotOutput As String = ""
        Dim vstrMessage As String

        ' Raised for the whole batch and lowered on both the normal and the error exit, so it
        ' reads True only while a batch is running.
        gobjGlobalData.AutomatedReports = True

        If chkPayslip.CheckState = CheckState.Checked Then
            ' Maps the company's payslip setting to a report id. Indexes 0, 7 and any unlisted
            ' value, for example 6 or 18, all use report 15 and differ only in EmployeePayAdvice.
            ' That value is set on the current company and persisted through TorteTecUpdateEntity
            ' before PrintReport runs, and the update's result is kept in ReturnValue without
            ' being tested.
            Select Case ReturnPayslipIndex(gobjGlobalData.CurrentCompany.FKPayslipReport)
                Case 0
                    gobjGlobalData.CurrentCompany.EmployeePayAdvice = False
                    vlngReportId = 15
                    ReturnValue = gobjVELRERIX.TorteTecUpdateEntity("Company", gobjGlobalData.CurrentCompany)
                Case 1
                    vlngReportId = 38
                Case 3
                    vlngReportId = 39
                Case 4
                    vlngReportId = 83
                Case 5
                    vlngReportId = 92
                Case 2
                    vlngReportId = 35
                Case 7
                    gobjGlobalData.CurrentCompany.EmployeePayAdvice = True
                    vlngReportId = 15
                    ReturnValue = gobjVELRERIX.TorteTecUpdateEntity("Company", gobjGlobalData.CurrentCompany)
                Case 8
                    vlngReportId = 107
                Case 12
                    vlngReportId = 114
                Case 13
                    vlngReportId = 120
                Case 9
                    vlngReportId = 123
                Case 10
                    vlngReportId = 134
                Case 11
                    vlngReportId = 135
                Case 14
                    vlngReportId = 139
                Case 15
                    vlngReportId = 149
                Case 16
                    vlngReportId = 159
                Case 17
                    vlngReportId = 167
                Case 19
                    vlngReportId = 171
                Case Else
                    gobjGlobalData.CurrentCompany.EmployeePayAdvice = False
                    vlngReportId = 15
                    ReturnValue = gobjVELRERIX.TorteTecUpdateEntity("Company", gobjGlobalData.CurrentCompany)
            End Select

            ' The payslip is always printed with vblnYTD False. Every report below follows the
            ' same pattern: print, then read NoDataForReport. PrintReport clears that flag before
            ' each run, so a True value belongs only to the report just attempted.
            Call PrintReport(vlngReportId, False, vblnExport)
            If gobjGlobalData.NoDataForReport Then vstrNotOutput = vstrNotOutput & ", Payslip"
        End If

        If chkCalculationAudit.CheckState = CheckState.Checked Then
            Call PrintReport(13, False, vblnExport)
            If gobjGlobalData.NoDataForReport Then vstrNotOutput = vstrNotOutput & ", Calculation Audit"
        End If

        If chkDetailedAEOs.CheckState = CheckState.Checked Then
            Call PrintReport(57, False, vblnExport)
            If gobjGlobalData.NoDataForReport Then vstrNotOutput = vstrNotOutput & ", Employee Detailed AEO's"
        End If

        If chkEmployeeDecrementingBalances.CheckState = CheckState.Checked Then
            Call PrintReport(47, False, vblnExport)
            If gobjGlobalData.NoDataForReport Then vstrNotOutput = vstrNotOutput & ", Employee Decrementing Balances"
        End If

        If chkEmployeeP11sNIC.CheckState = CheckState.Checked Then
            Call PrintReport(10, False, vblnExport)
            If gobjGlobalData.NoDataForReport Then vstrNotOutput = vstrNotOutput & ", Employee P11's (NIC)"
        End If

        If chkEmployeeP11sTax.CheckState = CheckState.Checked Then
            Call PrintReport(11, False, vblnExport)
            If gobjGlobalData.NoDataForReport Then vstrNotOutput = vstrNotOutput & ", Employee P11's (Tax)"
        End If

        If chkEmployeeP11sCombo.CheckState = CheckState.Checked Then
            Call PrintReport(12, False, vblnExport)
            If gobjGlobalData.NoDataForReport Then vstrNotOutput = vstrNotOutput & ", Employee P11's (Combo)"
        End If

        If ChkEmployeeAbsenceByDate.CheckState = CheckState.Checked Then
            Call PrintReport(79, False, vblnExport)
            If gobjGlobalData.NoDataForReport Then vstrNotOutput = vstrNotOutput & ", Employee Absence By Date"
        End If

        If chkEmployeeAbsenceByType.CheckState = CheckState.Checked Then
            Call PrintReport(84, False, vblnExport)
            If gobjGlobalData.NoDataForReport Then vstrNotOutput = vstrNotOutput & ", Employee Absence By Type"
        End If

        If chkStatutoryYearToDate.CheckState = CheckState.Checked Then
            Call PrintReport(81, False, vblnExport)
            If gobjGlobalData.NoDataForReport Then vstrNotOutput = vstrNotOutput & ", Statutory Year to Date"
        End If

        If chkTaxYearToDate.CheckState = CheckState.Checked Then
            Call PrintReport(101, False, vblnExport)
            If gobjGlobalData.NoDataForReport Then vstrNotOutput = vstrNotOutput & ", Tax Year to Date"
        End If

        If chkNIYeartoDate.CheckState = CheckState.Checked Then
            Call PrintReport(102, False, vblnExport)
            If gobjGlobalData.NoDataForReport Then vstrNotOutput = vstrNotOutput & ", NI Year to Date"
        End If

        If chkStudentLoanYeartoDate.CheckState = CheckState.Checked Then
            Call PrintReport(104, False, vblnExport)
            If gobjGlobalData.NoDataForReport Then vstrNotOutput = vstrNotOutput & ", Student Loan Year to Date"
        End If

        If chkAutopayList.CheckState = CheckState.Checked Then
            Call PrintReport(68, False, vblnExport)
            If gobjGlobalData.NoDataForReport Then vstrNotOutput = vstrNotOutput & ", Autopay List"
        End If

        If chkIRRemittance.CheckState = CheckState.Checked Then
            Call PrintReport(82, False, vblnExport)
            If gobjGlobalData.NoDataForReport Then vstrNotOutput = vstrNotOutput & ", IR Remittance"
        End If

        If chkAddDedAnalysis.CheckState = CheckState.Checked Then
            Call PrintReport(28, False, vblnExport)
            If gobjGlobalData.NoDataForReport Then vstrNotOutput = vstrNotOutput & ", Additions/Deductions Analysis"
        End If

        ' Same report id as the block above but with vblnYTD True, so PrintReport starts the
        ' period range at 1 instead of at the selected period. The Payroll Summary, Div/Dep/Loc
        ' Totals, Pension Details and Absence By Pay Period YTD boxes use the same pairing.
        If chkAddDedAnalysisYTD.CheckState = CheckState.Checked Then
            Call PrintReport(28, True, vblnExport)
            If gobjGlobalData.NoDataForReport Then vstrNotOutput = vstrNotOutput & ", Additions/Deductions Analysis YTD"
        End If

        If chkPayrollSummary.CheckState = CheckState.Checked Then
            Call PrintReport(27, False, vblnExport)
            If gobjGlobalData.NoDataForReport Then vstrNotOutput = vstrNotOutput & ", Payroll Summary"
        End If

        If chkPayrollSummaryYTD.CheckState = CheckState.Checked Then
            Call PrintReport(27, True, vblnExport)
            If gobjGlobalData.NoDataForReport Then vstrNotOutput = vstrNotOutput & ", Payroll Summary YTD"
        End If

        If chkCompanyDivDepLocTotals.CheckState = CheckState.Checked Then
            Call PrintReport(87, False, vblnExport)
            If gobjGlobalData.NoDataForReport Then vstrNotOutput = vstrNotOutput & ", Company Div/Dep/Loc Totals"
        End If

        If chkCompanyDivDepLocTotalsYTD.CheckState = CheckState.Checked Then
            Call PrintReport(87, True, vblnExport)
            If gobjGlobalData.NoDataForReport Then vstrNotOutput = vstrNotOutput & ", Company Div/Dep/Loc Totals YTD"
        End If

        If chkPensionSummary.CheckState = CheckState.Checked Then
            Call PrintReport(86, False, vblnExport)
            If gobjGlobalData.NoDataForReport Then vstrNotOutput = vstrNotOutput & ", Pension Summary"
        End If

        ' Unlike the other YTD boxes, this one prints its own report id, 61, with vblnYTD False,
        ' so it gets a range whose start and end are both the selected period.
        If chkPensionSummaryYTD.CheckState = CheckState.Checked Then
            Call PrintReport(61, False, vblnExport)
            If gobjGlobalData.NoDataForReport Then vstrNotOutput = vstrNotOutput & ", Pension Summary YTD"
        End If

        If chkPensionDetails.CheckState = CheckState.Checked Then
            Call PrintReport(60, False, vblnExport)
            If gobjGlobalData.NoDataForReport Then vstrNotOutput = vstrNotOutput & ", Pension Details"
        End If

        If chkPensionDetailsYTD.CheckState = CheckState.Checked Then
            Call PrintReport(60, True, vblnExport)
            If gobjGlobalData.NoDataForReport Then vstrNotOutput = vstrNotOutput & ", Pension Details YTD"
        End If

        If chkPaymentSummary.CheckState = CheckState.Checked Then
            Call PrintReport(49, False, vblnExport)
            If gobjGlobalData.NoDataForReport Then vstrNotOutput = vstrNotOutput & ", Payment Summary"
        End If

        If chkAbsenceByPayPeriod.CheckState = CheckState.Checked Then
            Call PrintReport(85, False, vblnExport)
            If gobjGlobalData.NoDataForReport Then vstrNotOutput = vstrNotOutput & ", Absence By Pay Period"
        End If

        If chkAbsenceByPayPeriodYTD.CheckState = CheckState.Checked Then
            Call PrintReport(85, True, vblnExport)
            If gobjGlobalData.NoDataForReport Then vstrNotOutput = vstrNotOutput & ", Absence By Pay Period YTD"
        End If

        If chkCoinAnalysis.CheckState = CheckState.Checked Then
            Call PrintReport(26, False, vblnExport)
            If gobjGlobalData.NoDataForReport Then vstrNotOutput = vstrNotOutput & ", Coin Analysis"
        End If

        If chkCashReceiptList.CheckState = CheckState.Checked Then
            Call PrintReport(17, False, vblnExport)
            If gobjGlobalData.NoDataForReport Then vstrNotOutput = vstrNotOutput & ", Cash Receipt List"
        End If

        If chkEmployeeList.CheckState = CheckState.Checked Then
            Call PrintReport(69, False, vblnExport)
            If gobjGlobalData.NoDataForReport Then vstrNotOutput = vstrNotOutput & ", Employee List"
        End If

        If chkChequeList.CheckState = CheckState.Checked Then
            Call PrintReport(20, False, vblnExport)
            If gobjGlobalData.NoDataForReport Then vstrNotOutput = vstrNotOutput & ", Cheque List"
        End If

        If chkBACSList.CheckState = CheckState.Checked Then
            Call PrintReport(24, False, vblnExport)
            If gobjGlobalData.NoDataForReport Then vstrNotOutput = vstrNotOutput & ", BACS List"
        End If

        If chkAEOSummary.CheckState = CheckState.Checked Then
            Call PrintReport(58, False, vblnExport)
            If gobjGlobalData.NoDataForReport Then vstrNotOutput = vstrNotOutput & ", AEO Summary"
        End If

        If chkAverageHours.CheckState = CheckState.Checked Then
            Call PrintReport(72, False, vblnExport)
            If gobjGlobalData.NoDataForReport Then vstrNotOutput = vstrNotOutput & ", Average Hours"
        End If

        If chkHolidayCredits.CheckState = CheckState.Checked Then
            Call PrintReport(71, False, vblnExport)
            If gobjGlobalData.NoDataForReport Then vstrNotOutput = vstrNotOutput & ", Holiday Credits"
        End If

        If chkDetailedHolidayCredits.CheckState = CheckState.Checked Then
            Call PrintReport(88, False, vblnExport)
            If gobjGlobalData.NoDataForReport Then vstrNotOutput = vstrNotOutput & ", Detailed Holiday credits"
        End If

        If chkBACSAuthorisation.CheckState = CheckState.Checked Then
            Call PrintReport(70, False, vblnExport)
            If gobjGlobalData.NoDataForReport Then vstrNotOutput = vstrNotOutput & ", BACS Authorisation"
        End If

        If chkDepartmentalCosting.CheckState = CheckState.Checked Then
            Call PrintReport(73, False, vblnExport)
            If gobjGlobalData.NoDataForReport Then vstrNotOutput = vstrNotOutput & ", Departmental Costing"
        End If

        If chkDepartmentalCostingTotals.CheckState = CheckState.Checked Then
            Call PrintReport(74, False, vblnExport)
            If gobjGlobalData.NoDataForReport Then vstrNotOutput = vstrNotOutput & ", Departmental Costing Totals"
        End If

        If chkEmployeeCostReport.CheckState = CheckState.Checked Then
            Call PrintReport(75, False, vblnExport)
            If gobjGlobalData.NoDataForReport Then vstrNotOutput = vstrNotOutput & ", Employee Cost Report"
        End If

        ' Also sent with vblnYTD False, so it receives the same single-period range as the non-YTD
        ' reports.
        If chkPensionYTDSummary.CheckState = CheckState.Checked Then
            Call PrintReport(103, False, vblnExport)
            If gobjGlobalData.NoDataForReport Then vstrNotOutput = vstrNotOutput & ", Pension YTD Summary"
        End If

        If chkReconciliationReport.CheckState = CheckState.Checked Then
            Call PrintReport(65, False, vblnExport)
            If gobjGlobalData.NoDataForReport Then vstrNotOutput = vstrNotOutput & ", Reconcilliation report"
        End If

        If chkPayslipsSummary.CheckState = CheckState.Checked Then
            Call PrintReport(64, False, vblnExport)
            If gobjGlobalData.NoDataForReport Then vstrNotOutput = vstrNotOutput & ", Payslip Summary"
        End If

        If chkEmployeeAddressList.CheckState = CheckState.Checked Then
            Call PrintReport(90, False, vblnExport)
            If gobjGlobalData.NoDataForReport Then vstrNotOutput = vstrNotOutput & ", Employee Address List"
        End If

        If chkEmployeeDetailList.CheckState = CheckState.Checked Then
            Call PrintReport(96, False, vblnExport)
            If gobjGlobalData.NoDataForReport Then vstrNotOutput = vstrNotOutput & ", Employee Detail List"
        End If

        ' Example: if Payslip and Coin Analysis are ticked and neither finds data, the string is
        ' ", Payslip, Coin Analysis". Taking Mid from position 3 drops the first comma and space,
        ' giving "Payslip, Coin Analysis".
        If Len(vstrNotOutput) > 0 Then
            'Remove leading comma
            vstrNotOutput = Mid(vstrNotOutput, 3)

            vstrMessage = "The following reports were not output because no records were found :- " & vbNewLine & vbNewLine & vstrNotOutput
            DisplayWarningMessage(vstrMessage)
        End If

        ' Reached only when every ticked report ran without raising an error; the error path
        ' lowers the flag separately.
        gobjGlobalData.AutomatedReports = False


PrintReports_CloseAndExit:

        Exit Sub

PrintReports_Error:

        ' Only errors whose source is "NORSAVEL", in any case, are relabelled with this method's
        ' name so the message shows where they arose. Other sources are shown unchanged.
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmAutomatedReports.PrintReports"
        End If

        ' Shows the error once for the whole batch. Reports already printed stay printed, and
        ' those after the failing one are not attempted.
        DisplayErrorMessage(Err)

        ' Lowered here as well, so the flag does not stay True after a failed batch.
        gobjGlobalData.AutomatedReports = False

        GoTo PrintReports_CloseAndExit


    End Sub

    ''' <summary>
    ''' Runs one report. It builds a fresh gObjReportValues holding company, period range, grouping
    ''' and selection code, lets stored per-report settings override the grouping, and passes the
    ''' object to InitReport. vblnYTD changes only the start period. Errors are re-raised,
    ''' NORSAVEL-sourced ones relabelled first, so PrintReports can stop the batch and show them.
    ''' </summary>
    Private Sub PrintReport(ByVal vlngReportId As Integer, ByVal vblnYTD As Boolean, ByVal vblnExport As Boolean)

        ' Fill the gObjReportValues object with records.

        On Error GoTo PrintReport_Error

        Dim vblnPrintPreview As Boolean
        Dim objReportDeptDivLocs As VELRERIX.clsReportDeptDivLocs
        Dim objReports As VELRERIX.clsReports
        Dim vlngBacsId As Integer
        Dim vstrBacs As String
        Dim objReportDeptDivLoc As VELRERIX.clsReportDeptDivLoc

        ' Read afresh from the form for each report.
        vblnPrintPreview = chkPrintPreview.CheckState = CheckState.Checked

        ' Cleared before each report so that the value PrintReports reads afterwards belongs to
        ' this report alone.
        gobjGlobalData.NoDataForReport = False

        ' A new object for each report, so nothing set for an earlier report, such as a YTD start
        ' period or a grouping override, carries into this one.
        gObjReportValues = New clsReportValues
        With gObjReportValues
            .Export = vblnExport
            .AutomatedReports = True
            .ReportId = vlngReportId
            .CompanyId = gobjGlobalData.CurrentCompany.PKCompany
            .CompanyName = gobjGlobalData.CurrentCompany.CompanyName
            .PrintPreview = vblnPrintPreview
            .SelectionCode = BuildReportSelectionCode()

            ' Grouping defaults to Company at all three levels, and the stored ReportDeptDivLoc
            ' rows for this report then replace it. Rows are matched on the current company inside
            ' the loop, and if several rows match, the last one in the collection wins. If the
            ' lookup returns False, the defaults stay.
            objReportDeptDivLocs = New VELRERIX.clsReportDeptDivLocs
            .GroupByLvl1 = "Company"
            .GroupByLvl2 = "Company"
            .GroupByLvl3 = "Company"
            If gobjVELRERIX.TorteTecSelectEntityByFK("ReportDeptDivLoc", "Report", vlngReportId, objReportDeptDivLocs) Then
                For Each objReportDeptDivLoc In objReportDeptDivLocs.CollectionObj
                    If objReportDeptDivLoc.FKCompany = gobjGlobalData.CurrentCompany.PKCompany Then
                        .GroupByLvl1 = objReportDeptDivLoc.LevelCbo1
                        .GroupByLvl2 = objReportDeptDivLoc.LevelCbo2
                        .GroupByLvl3 = objReportDeptDivLoc.LevelCbo3
                    End If
                Next
            End If
            ' The pay frequency is passed as the combo's display text, not its index.
            .PayFrequency = cboPayFrequency.Text
            ' Year-to-date runs start at period 1 and other runs start at the selected period.
            ' Example: with period 6 selected, a YTD report covers 1 to 6 and a normal one covers
            ' 6 to 6. CInt raises an error if the period text is empty or not numeric, and that
            ' error is re-raised to PrintReports.
            If vblnYTD Then
                .TaxPeriodStart = 1
            Else
                .TaxPeriodStart = CInt(cboPayPeriod.Text)
            End If

            .TaxPeriodEnd = CInt(cboPayPeriod.Text)
            ' Leavers are always included in reports built here.
            .IncLeavers = True
            .RTIActionAfterPayslip = gobjGlobalData.CurrentUserCompany.RTIActionAfterPayslip

        End With

        ' Called after the defaults and stored grouping are in place, so it receives the populated
        ' object.
        Call PopDeptDivLocForRptVal(gObjReportValues)

        ' When the selection code contains "09", the grouping is loaded a second time, by report
        ' number and company. The numeric level codes 0 to 3 are turned into Company, Department,
        ' Division and Location. Only the first row of each collection is used, and a code outside
        ' 0 to 3 leaves that level as set above.
        If InStr(gObjReportValues.SelectionCode, "09") > 0 Then
            objReports = New VELRERIX.clsReports
            If gobjVELRERIX.TorteTecSelectEntityBylng("Report", "ReportNumber", gObjReportValues.ReportId, objReports) Then
                objReportDeptDivLocs = New VELRERIX.clsReportDeptDivLocs
                If gobjVELRERIX.TorteTecSelectReportDeptDivLocByReportCompany(gobjGlobalData.CurrentCompany.PKCompany, objReports(1).PKReport, objReportDeptDivLocs) Then
                    Select Case objReportDeptDivLocs(1).LevelCbo1
                        Case 0 'Company
                            gObjReportValues.GroupByLvl1 = "Company"
                        Case 1 'Department
                            gObjReportValues.GroupByLvl1 = "Department"
                        Case 2 'Division
                            gObjReportValues.GroupByLvl1 = "Division"
                        Case 3 'Location
                            gObjReportValues.GroupByLvl1 = "Location"
                    End Select
                    Select Case objReportDeptDivLocs(1).LevelCbo2
                        Case 0 'Company
                            gObjReportValues.GroupByLvl2 = "Company"
                        Case 1 'Department
                            gObjReportValues.GroupByLvl2 = "Department"
                        Case 2 'Division
                            gObjReportValues.GroupByLvl2 = "Division"
                        Case 3 'Location
                            gObjReportValues.GroupByLvl2 = "Location"
                    End Select
                    Select Case objReportDeptDivLocs(1).LevelCbo3
                        Case 0 'Company
                            gObjReportValues.GroupByLvl3 = "Company"
                        Case 1 'Department
                            gObjReportValues.GroupByLvl3 = "Department"
                        Case 2 'Division
                            gObjReportValues.GroupByLvl3 = "Division"
                        Case 3 'Location
                            gObjReportValues.GroupByLvl3 = "Location"
                    End Select
                End If
            End If
        End If

        ' Report 82 is the id PrintReports issues for IR Remittance. It gets a BACS list holding
        ' only the current company: the key followed by a comma, so company 42 gives "42,", with
        ' vlngBacsId set to 1.
        If vlngReportId = 82 Then
            vlngBacsId = 1
            vstrBacs = gobjGlobalData.CurrentCompany.PKCompany & ","
            SetUpBacsArray(vlngBacsId, vstrBacs)
        End If
        ' Set initial values.
        InitReport(gObjReportValues, Nothing)

        ' Released after InitReport returns. On the error path it is not released here, but the
        ' next PrintReport call replaces it.
        gObjReportValues = Nothing
PrintReport_CloseAndExit:

        Exit Sub

PrintReport_Error:

        ' Re-raised rather than displayed, so PrintReports stops the batch and shows a single
        ' message.
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmAutomatedReports.PrintReport"
        Err.Raise(Err.Number, Err.Source, Err.Description)

        GoTo PrintReport_CloseAndExit

    End Sub

    ''' <summary>
    ''' Errors from ModificationActions are shown to the user here rather than re-raised.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click
        'Save the current record.
        On Error GoTo cmdSave_Click_Error

        Call ModificationActions(qgModificationActionEnum.qgModificationActionSave)

cmdSave_Click_CloseAndExit:

        Exit Sub

cmdSave_Click_Error:

        ' Each inner method relabels only a source still equal to NORSAVEL, so the name of the
        ' innermost handler that caught the error is the one that reaches the message.
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmAutomatedReports.cmdSave_Click"
        End If

        DisplayErrorMessage(Err)

        GoTo cmdSave_Click_CloseAndExit
    End Sub

    ''' <summary>
    ''' Reloads the stored settings, discarding unsaved edits, and clears Dirty.
    ''' </summary>
    Private Sub cmdUndo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUndo.Click
        'Undo any changes to the current record.
        On Error GoTo cmdUndo_Click_Error

        Call ModificationActions(qgModificationActionEnum.qgModificationActionUndo)

cmdUndo_Click_CloseAndExit:

        Exit Sub

cmdUndo_Click_Error:

        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmAutomatedReports.cmdUndo_Click"
        End If

        DisplayErrorMessage(Err)

        GoTo cmdUndo_Click_CloseAndExit
    End Sub

    ''' <summary>
    ''' F1 opens help for this form. Keys pressed in child controls reach this handler only when the
    ''' form's KeyPreview is on.
    ''' </summary>
    Private Sub frmAutomatedReports_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F1 Then
            ShowHelp(Me)
        End If
    End Sub

    ''' <summary>
    ''' Initialise fills the form when it opens. Any error it raises is shown here under the name
    ''' Form_Load rather than re-raised.
    ''' </summary>
    Private Sub frmAutomatedReports_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        'Populate the form with its initial values
        On Error GoTo frmAutomatedReports_Load_Error

        Call Initialise()

frmAutomatedReports_Load_CloseAndExit:

        Exit Sub

frmAutomatedReports_Load_Error:

        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmAutomatedReports.Form_Load"
        End If

        DisplayErrorMessage(Err)

        GoTo frmAutomatedReports_Load_CloseAndExit

    End Sub

    ''' <summary>
    ''' Dispatches the save, undo and close commands. Dirty is cleared after a save only if
    ''' ModificationSave reports success, so a failed save keeps the form marked as changed. After
    ''' an undo it is always cleared because the controls have been reloaded. Any other action value
    ''' does nothing.
    ''' </summary>
    Private Sub ModificationActions(ByVal vlngAction As qgModificationActionEnum)

        'Take care of any procedures that are dependant on a dirty value.
        On Error GoTo ModificationActions_Error

        Select Case vlngAction
            Case qgModificationActionEnum.qgModificationActionSave
                If ModificationSave() = True Then
                    Dirty = False
                End If
            Case qgModificationActionEnum.qgModificationActionUndo
                Call ModificationUndo()
                Dirty = False
            Case qgModificationActionEnum.qgModificationActionClose
                Me.Close()
        End Select

ModificationActions_CloseAndExit:

        Exit Sub

ModificationActions_Error:

        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmAutomatedReports.ModificationActions"
        End If

        ' Re-raised so the click handler that started the action displays it.
        Err.Raise(Err.Number, Err.Source, Err.Description)

        GoTo ModificationActions_CloseAndExit
    End Sub

    ''' <summary>
    ''' Returns True only when SaveData succeeds, and the current record is then refreshed through
    ''' PopulateCurrentAutomatedReportRecord. It has no error handler, so an error in SaveData goes
    ''' straight to ModificationActions.
    ''' </summary>
    Public Function ModificationSave()

        'Save the record
        Dim vblnReturn As Boolean

        vblnReturn = True
        If SaveData() Then
            PopulateCurrentAutomatedReportRecord()
        Else
            vblnReturn = False
        End If
        ModificationSave = vblnReturn
    End Function

    ''' <summary>
    ''' Restores the form from the first CompanyExtension row of the current company, or resets it
    ''' to defaults when there is none. Both branches return True, and errors are relabelled and
    ''' re-raised to ModificationActions.
    ''' </summary>
    Public Function ModificationUndo()

        'Undo changes to the current record.
        On Error GoTo ModificationUndo_Error

        Dim objCompExts As New VELRERIX.clsCompanyExtensions
        Dim vobjCompExt As VELRERIX.clsCompanyExtension

        'Try to get the first company extensions record for the current company.
        If gobjVELRERIX.TorteTecSelectEntityByFK("CompanyExtension", "Company", gobjGlobalData.CurrentCompany.PKCompany, objCompExts) Then
            ' Item(1) is used, so if the company has several extension rows only the first is
            ' shown.
            vobjCompExt = objCompExts.Item(1)
            'A record exists, show it to the user.
            With vobjCompExt
                ' The stored values are used directly as combo indexes, so each combo's item order
                ' must match how the values were saved. An out-of-range value raises an error,
                ' which is re-raised.
                cboPayFrequency.SelectedIndex = .AutoRepPayFreq
                cboPayPeriod.SelectedIndex = .AutoRepPayPeriod
                ' Only the Payslip and Calculation Audit boxes are set directly from the record
                ' here. PopulateCurrentAutomatedReportRecord is called after the With block.
                If vobjCompExt.Payslip Then
                    chkPayslip.CheckState = CheckState.Checked
                Else
                    chkPayslip.CheckState = CheckState.Unchecked
                End If
                If vobjCompExt.CalculationAudit Then
                    chkCalculationAudit.CheckState = CheckState.Checked
                Else
                    chkCalculationAudit.CheckState = CheckState.Unchecked
                End If

            End With 'vobjCompExt
            PopulateCurrentAutomatedReportRecord()
        Else
            'A record doesn't exist, initialise for a new company extension record.
            ClearControls(Me)
            ' Applied after ClearControls, so the defaults are the last values written to the
            ' form.
            SetDefaultValues()
        End If

        ModificationUndo = True

ModificationUndo_CloseAndExit:

        Exit Function

ModificationUndo_Error:

        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmAutomatedReports.ModificationUndo"
        End If

        Err.Raise(Err.Number, Err.Source, Err.Description)

        GoTo ModificationUndo_CloseAndExit

    End Function

End Class
