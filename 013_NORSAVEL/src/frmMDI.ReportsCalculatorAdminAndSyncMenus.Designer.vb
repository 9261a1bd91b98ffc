Partial Class frmMDI
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Me.mnuReportsPayperiodAbsence.Text = "Absence By Pay Period"
        '
        'mnuReportsPayperiodSeparator5
        '
        Me.mnuReportsPayperiodSeparator5.Name = "mnuReportsPayperiodSeparator5"
        Me.mnuReportsPayperiodSeparator5.Size = New System.Drawing.Size(263, 6)
        '
        'mnuReportsPayperiodAutomatedReports
        '
        Me.mnuReportsPayperiodAutomatedReports.Name = "mnuReportsPayperiodAutomatedReports"
        Me.mnuReportsPayperiodAutomatedReports.Size = New System.Drawing.Size(266, 22)
        Me.mnuReportsPayperiodAutomatedReports.Text = "Automated Reports"
        '
        'mnuReportsPayperiodSeparator6
        '
        Me.mnuReportsPayperiodSeparator6.Name = "mnuReportsPayperiodSeparator6"
        Me.mnuReportsPayperiodSeparator6.Size = New System.Drawing.Size(263, 6)
        '
        'mnuReportsPayperiodCISDedStat
        '
        Me.mnuReportsPayperiodCISDedStat.Name = "mnuReportsPayperiodCISDedStat"
        Me.mnuReportsPayperiodCISDedStat.Size = New System.Drawing.Size(266, 22)
        Me.mnuReportsPayperiodCISDedStat.Text = "CIS Deduction Statements"
        '
        'ExportJournalsToMBSToolStripMenuItem
        '
        Me.ExportJournalsToMBSToolStripMenuItem.Name = "ExportJournalsToMBSToolStripMenuItem"
        Me.ExportJournalsToMBSToolStripMenuItem.Size = New System.Drawing.Size(263, 6)
        '
        'mnuReportsPayperiodExportJournals
        '
        Me.mnuReportsPayperiodExportJournals.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExportPayrollJournalsToMBSToolStripMenuItem, Me.ExportJournalsToSage50AccountsToolStripMenuItem})
        Me.mnuReportsPayperiodExportJournals.Name = "mnuReportsPayperiodExportJournals"
        Me.mnuReportsPayperiodExportJournals.Size = New System.Drawing.Size(266, 22)
        Me.mnuReportsPayperiodExportJournals.Text = "Export Payroll Journals"
        '
        'ExportPayrollJournalsToMBSToolStripMenuItem
        '
        Me.ExportPayrollJournalsToMBSToolStripMenuItem.Name = "ExportPayrollJournalsToMBSToolStripMenuItem"
        Me.ExportPayrollJournalsToMBSToolStripMenuItem.Size = New System.Drawing.Size(263, 22)
        Me.ExportPayrollJournalsToMBSToolStripMenuItem.Text = "Export Journals to MBS"
        '
        'ExportJournalsToSage50AccountsToolStripMenuItem
        '
        Me.ExportJournalsToSage50AccountsToolStripMenuItem.Name = "ExportJournalsToSage50AccountsToolStripMenuItem"
        Me.ExportJournalsToSage50AccountsToolStripMenuItem.Size = New System.Drawing.Size(263, 22)
        Me.ExportJournalsToSage50AccountsToolStripMenuItem.Text = "Export Journals to Sage 50 Accounts"
        '
        'CMECReportToolStripMenuItem
        '
        Me.CMECReportToolStripMenuItem.Name = "CMECReportToolStripMenuItem"
        Me.CMECReportToolStripMenuItem.Size = New System.Drawing.Size(266, 22)
        Me.CMECReportToolStripMenuItem.Text = "CMEC Report"
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        Me.ToolStripMenuItem13.Size = New System.Drawing.Size(263, 6)
        '
        'mnuReportsRTISubmissions
        '
        Me.mnuReportsRTISubmissions.Name = "mnuReportsRTISubmissions"
        Me.mnuReportsRTISubmissions.Size = New System.Drawing.Size(266, 22)
        Me.mnuReportsRTISubmissions.Text = "RTI FPS Summary..."
        Me.mnuReportsRTISubmissions.Visible = False
        '
        'mnuReportRTIEPSSubmissions
        '
        Me.mnuReportRTIEPSSubmissions.Name = "mnuReportRTIEPSSubmissions"
        Me.mnuReportRTIEPSSubmissions.Size = New System.Drawing.Size(266, 22)
        Me.mnuReportRTIEPSSubmissions.Text = "RTI EPS submissions..."
        '
        'RTIFPSSubmissionDetailToolStripMenuItem
        '
        Me.RTIFPSSubmissionDetailToolStripMenuItem.Name = "RTIFPSSubmissionDetailToolStripMenuItem"
        Me.RTIFPSSubmissionDetailToolStripMenuItem.Size = New System.Drawing.Size(266, 22)
        Me.RTIFPSSubmissionDetailToolStripMenuItem.Text = "RTI FPS Detail..."
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(263, 6)
        '
        'mnuAutomatedReports2
        '
        Me.mnuAutomatedReports2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAutomatedReports2_Configure, Me.mnuAutomatedReports2_Process})
        Me.mnuAutomatedReports2.Name = "mnuAutomatedReports2"
        Me.mnuAutomatedReports2.Size = New System.Drawing.Size(266, 22)
        Me.mnuAutomatedReports2.Text = "Automated Reports 2.0 "
        '
        'mnuAutomatedReports2_Configure
        '
        Me.mnuAutomatedReports2_Configure.Name = "mnuAutomatedReports2_Configure"
        Me.mnuAutomatedReports2_Configure.Size = New System.Drawing.Size(170, 22)
        Me.mnuAutomatedReports2_Configure.Text = "Configure Reports"
        '
        'mnuAutomatedReports2_Process
        '
        Me.mnuAutomatedReports2_Process.Name = "mnuAutomatedReports2_Process"
        Me.mnuAutomatedReports2_Process.Size = New System.Drawing.Size(170, 22)
        Me.mnuAutomatedReports2_Process.Text = "Process Reports"
        '
        'mnuReportsYearend
        '
        Me.mnuReportsYearend.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuReportsYearendP60, Me.mnuReportsYearendP60HandSeal, Me.mnuReportsYearendP60PSeal, Me.ElectronicP60ToolStripMenuItem, Me.EmailP60ToolStripMenuItem, Me.mnuReportsYearendP14, Me.EmployeeEfilingDetailsToolStripMenuItem, Me.mnuReportsYearendP14Duplicate, Me.SummaryOfPaymentsToolStripMenuItem, Me.mnuYearEndSeparator, Me.EOYDeclarationsToolStripMenuItem1, Me.EYUTotalsToolStripMenuItem})
        Me.mnuReportsYearend.Name = "mnuReportsYearend"
        Me.mnuReportsYearend.Size = New System.Drawing.Size(152, 22)
        Me.mnuReportsYearend.Text = "&Year End"
        '
        'mnuReportsYearendP60
        '
        Me.mnuReportsYearendP60.Name = "mnuReportsYearendP60"
        Me.mnuReportsYearendP60.Size = New System.Drawing.Size(241, 22)
        Me.mnuReportsYearendP60.Text = "&P60 Certificates..."
        '
        'mnuReportsYearendP60HandSeal
        '
        Me.mnuReportsYearendP60HandSeal.Name = "mnuReportsYearendP60HandSeal"
        Me.mnuReportsYearendP60HandSeal.Size = New System.Drawing.Size(241, 22)
        Me.mnuReportsYearendP60HandSeal.Text = "P60 Hand Seal (PS60)"
        '
        'mnuReportsYearendP60PSeal
        '
        Me.mnuReportsYearendP60PSeal.Name = "mnuReportsYearendP60PSeal"
        Me.mnuReportsYearendP60PSeal.Size = New System.Drawing.Size(241, 22)
        Me.mnuReportsYearendP60PSeal.Text = "P60 Pressure Seal (PS66)"
        '
        'ElectronicP60ToolStripMenuItem
        '
        Me.ElectronicP60ToolStripMenuItem.Name = "ElectronicP60ToolStripMenuItem"
        Me.ElectronicP60ToolStripMenuItem.Size = New System.Drawing.Size(241, 22)
        Me.ElectronicP60ToolStripMenuItem.Text = "Electronic P60"
        '
        'EmailP60ToolStripMenuItem
        '
        Me.EmailP60ToolStripMenuItem.Name = "EmailP60ToolStripMenuItem"
        Me.EmailP60ToolStripMenuItem.Size = New System.Drawing.Size(241, 22)
        Me.EmailP60ToolStripMenuItem.Text = "Email P60"
        '
        'mnuReportsYearendP14
        '
        Me.mnuReportsYearendP14.Name = "mnuReportsYearendP14"
        Me.mnuReportsYearendP14.Size = New System.Drawing.Size(241, 22)
        Me.mnuReportsYearendP14.Text = "P&14/P60 Certificates..."
        Me.mnuReportsYearendP14.Visible = False
        '
        'EmployeeEfilingDetailsToolStripMenuItem
        '
        Me.EmployeeEfilingDetailsToolStripMenuItem.Name = "EmployeeEfilingDetailsToolStripMenuItem"
        Me.EmployeeEfilingDetailsToolStripMenuItem.Size = New System.Drawing.Size(241, 22)
        Me.EmployeeEfilingDetailsToolStripMenuItem.Text = "Employee efiling details"
        Me.EmployeeEfilingDetailsToolStripMenuItem.Visible = False
        '
        'mnuReportsYearendP14Duplicate
        '
        Me.mnuReportsYearendP14Duplicate.Name = "mnuReportsYearendP14Duplicate"
        Me.mnuReportsYearendP14Duplicate.Size = New System.Drawing.Size(241, 22)
        Me.mnuReportsYearendP14Duplicate.Text = "&Duplicate P14/P60 Certificates..."
        Me.mnuReportsYearendP14Duplicate.Visible = False
        '
        'SummaryOfPaymentsToolStripMenuItem
        '
        Me.SummaryOfPaymentsToolStripMenuItem.Name = "SummaryOfPaymentsToolStripMenuItem"
        Me.SummaryOfPaymentsToolStripMenuItem.Size = New System.Drawing.Size(241, 22)
        Me.SummaryOfPaymentsToolStripMenuItem.Text = "Summary of Payments"
        '
        'mnuYearEndSeparator
        '
        Me.mnuYearEndSeparator.Name = "mnuYearEndSeparator"
        Me.mnuYearEndSeparator.Size = New System.Drawing.Size(238, 6)
        Me.mnuYearEndSeparator.Visible = False
        '
        'EOYDeclarationsToolStripMenuItem1
        '
        Me.EOYDeclarationsToolStripMenuItem1.Name = "EOYDeclarationsToolStripMenuItem1"
        Me.EOYDeclarationsToolStripMenuItem1.Size = New System.Drawing.Size(241, 22)
        Me.EOYDeclarationsToolStripMenuItem1.Text = "EOY Declarations"
        Me.EOYDeclarationsToolStripMenuItem1.Visible = False
        '
        'EYUTotalsToolStripMenuItem
        '
        Me.EYUTotalsToolStripMenuItem.Name = "EYUTotalsToolStripMenuItem"
        Me.EYUTotalsToolStripMenuItem.Size = New System.Drawing.Size(241, 22)
        Me.EYUTotalsToolStripMenuItem.Text = "EYU Status Reports"
        '
        'mnuReportsSeparator0
        '
        Me.mnuReportsSeparator0.Name = "mnuReportsSeparator0"
        Me.mnuReportsSeparator0.Size = New System.Drawing.Size(149, 6)
        '
        'mnuBureauReports
        '
        Me.mnuBureauReports.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._mnuProReports_1, Me._mnuProReports_2, Me._mnuProReports_3, Me._mnuProReports_4, Me._mnuProReports_5, Me._mnuProReports_6, Me._mnuProReports_7, Me._mnuProReports_8, Me._mnuProReports_9, Me._mnuProReports_10, Me._mnuProReports_11, Me.PayslipCountExportToolStripMenuItem, Me._mnuProReports_12, Me._mnuProReports_13, Me._mnuProReports_14, Me._mnuProReports_15, Me._mnuProReports_16, Me._mnuProReports_17, Me._mnuProReports_18, Me._mnuProReports_19, Me._mnuProReports_20, Me._mnuProReports_21, Me.LToolStripMenuItem, Me._mnuProReports_22, Me._mnuProReports_23, Me._mnuProReports_24, Me._mnuProReports_25, Me._mnuProReports_26, Me._mnuProReports_27, Me._mnuProReports_28, Me.mnuBureauExports, Me.CompareGrossNetPayToolStripMenuItem, Me.mnuProException})
        Me.mnuBureauReports.Name = "mnuBureauReports"
        Me.mnuBureauReports.Size = New System.Drawing.Size(152, 22)
        Me.mnuBureauReports.Text = "&Pro Reports"
        '
        '_mnuProReports_4
        '
        Me._mnuProReports_4.Name = "_mnuProReports_4"
        Me._mnuProReports_4.Size = New System.Drawing.Size(267, 6)
        '
        '_mnuProReports_8
        '
        Me._mnuProReports_8.Name = "_mnuProReports_8"
        Me._mnuProReports_8.Size = New System.Drawing.Size(267, 6)
        '
        'PayslipCountExportToolStripMenuItem
        '
        Me.PayslipCountExportToolStripMenuItem.Name = "PayslipCountExportToolStripMenuItem"
        Me.PayslipCountExportToolStripMenuItem.Size = New System.Drawing.Size(270, 22)
        Me.PayslipCountExportToolStripMenuItem.Text = "Payslip Count Export"
        '
        '_mnuProReports_12
        '
        Me._mnuProReports_12.Name = "_mnuProReports_12"
        Me._mnuProReports_12.Size = New System.Drawing.Size(267, 6)
        '
        '_mnuProReports_17
        '
        Me._mnuProReports_17.Name = "_mnuProReports_17"
        Me._mnuProReports_17.Size = New System.Drawing.Size(267, 6)
        '
        'LToolStripMenuItem
        '
        Me.LToolStripMenuItem.Name = "LToolStripMenuItem"
        Me.LToolStripMenuItem.Size = New System.Drawing.Size(270, 22)
        Me.LToolStripMenuItem.Text = "Leavers List"
        '
        '_mnuProReports_22
        '
        Me._mnuProReports_22.Name = "_mnuProReports_22"
        Me._mnuProReports_22.Size = New System.Drawing.Size(267, 6)
        '
        '_mnuProReports_26
        '
        Me._mnuProReports_26.Name = "_mnuProReports_26"
        Me._mnuProReports_26.Size = New System.Drawing.Size(267, 6)
        '
        'mnuBureauExports
        '
        Me.mnuBureauExports.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._mnuProExports_1, Me._mnuProExports_2, Me._mnuProExports_3, Me._mnuProExports_4, Me._mnuProExports_5})
        Me.mnuBureauExports.Name = "mnuBureauExports"
        Me.mnuBureauExports.Size = New System.Drawing.Size(270, 22)
        Me.mnuBureauExports.Text = "Exports"
        '
        'CompareGrossNetPayToolStripMenuItem
        '
        Me.CompareGrossNetPayToolStripMenuItem.Name = "CompareGrossNetPayToolStripMenuItem"
        Me.CompareGrossNetPayToolStripMenuItem.Size = New System.Drawing.Size(270, 22)
        Me.CompareGrossNetPayToolStripMenuItem.Text = "Compare Gross Net Pay"
        '
        'mnuProException
        '
        Me.mnuProException.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuProTaxCodeException, Me._mnuGlobalExceptionReports_2, Me._mnuGlobalExceptionReports_3, Me._mnuGlobalExceptionReports_4, Me._mnuGlobalExceptionReports_5})
        Me.mnuProException.Name = "mnuProException"
        Me.mnuProException.Size = New System.Drawing.Size(270, 22)
        Me.mnuProException.Text = "Exception Reports"
        '
        'mnuProTaxCodeException
        '
        Me.mnuProTaxCodeException.Name = "mnuProTaxCodeException"
        Me.mnuProTaxCodeException.Size = New System.Drawing.Size(185, 22)
        Me.mnuProTaxCodeException.Text = "Tax Code Exceptions "
        '
        '_mnuGlobalExceptionReports_2
        '
        Me._mnuGlobalExceptionReports_2.Name = "_mnuGlobalExceptionReports_2"
        Me._mnuGlobalExceptionReports_2.Size = New System.Drawing.Size(185, 22)
        Me._mnuGlobalExceptionReports_2.Text = "Salary Exceptions "
        '
        '_mnuGlobalExceptionReports_3
        '
        Me._mnuGlobalExceptionReports_3.Name = "_mnuGlobalExceptionReports_3"
        Me._mnuGlobalExceptionReports_3.Size = New System.Drawing.Size(185, 22)
        Me._mnuGlobalExceptionReports_3.Text = "NI Letter Exceptions "
        '
        '_mnuGlobalExceptionReports_4
        '
        Me._mnuGlobalExceptionReports_4.Name = "_mnuGlobalExceptionReports_4"
        Me._mnuGlobalExceptionReports_4.Size = New System.Drawing.Size(185, 22)
        Me._mnuGlobalExceptionReports_4.Text = "Pay Exceptions "
        '
        '_mnuGlobalExceptionReports_5
        '
        Me._mnuGlobalExceptionReports_5.Name = "_mnuGlobalExceptionReports_5"
        Me._mnuGlobalExceptionReports_5.Size = New System.Drawing.Size(185, 22)
        Me._mnuGlobalExceptionReports_5.Text = "NI DOB Exception"
        '
        'mnuReportsSeparator2
        '
        Me.mnuReportsSeparator2.Name = "mnuReportsSeparator2"
        Me.mnuReportsSeparator2.Size = New System.Drawing.Size(149, 6)
        '
        'mnuGlobalReportsMenu
        '
        Me.mnuGlobalReportsMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CompanyToolStripMenuItem, Me._mnuGlobaReports_4, Me._mnuGlobaReports_1, Me._mnuGlobaReports_14, Me._mnuGlobaReports_23, Me._mnuGlobaReports_29, Me.EYUTotalsToolStripMenuItem1, Me.IrregularPaymentToolStripMenuItem1, Me.ToolStripSeparator6, Me.mnuAutomatedReports})
        Me.mnuGlobalReportsMenu.Name = "mnuGlobalReportsMenu"
        Me.mnuGlobalReportsMenu.Size = New System.Drawing.Size(152, 22)
        Me.mnuGlobalReportsMenu.Text = "&Global Reports"
        '
        'CompanyToolStripMenuItem
        '
        Me.CompanyToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuGlobaReportsUpliftAEPercentages})
        Me.CompanyToolStripMenuItem.Name = "CompanyToolStripMenuItem"
        Me.CompanyToolStripMenuItem.Size = New System.Drawing.Size(215, 22)
        Me.CompanyToolStripMenuItem.Text = "Company"
        '
        'mnuGlobaReportsUpliftAEPercentages
        '
        Me.mnuGlobaReportsUpliftAEPercentages.Name = "mnuGlobaReportsUpliftAEPercentages"
        Me.mnuGlobaReportsUpliftAEPercentages.Size = New System.Drawing.Size(212, 22)
        Me.mnuGlobaReportsUpliftAEPercentages.Text = "AE Uplift Exception Report"
        '
        'EYUTotalsToolStripMenuItem1
        '
        Me.EYUTotalsToolStripMenuItem1.Name = "EYUTotalsToolStripMenuItem1"
        Me.EYUTotalsToolStripMenuItem1.Size = New System.Drawing.Size(215, 22)
        Me.EYUTotalsToolStripMenuItem1.Text = "EYU Totals"
        '
        'IrregularPaymentToolStripMenuItem1
        '
        Me.IrregularPaymentToolStripMenuItem1.Name = "IrregularPaymentToolStripMenuItem1"
        Me.IrregularPaymentToolStripMenuItem1.Size = New System.Drawing.Size(215, 22)
        Me.IrregularPaymentToolStripMenuItem1.Text = "Irregular Payment"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(212, 6)
        '
        'mnuAutomatedReports
        '
        Me.mnuAutomatedReports.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAutomatedReportsConfigure, Me.mnuAutomatedReportsProcess})
        Me.mnuAutomatedReports.Name = "mnuAutomatedReports"
        Me.mnuAutomatedReports.Size = New System.Drawing.Size(215, 22)
        Me.mnuAutomatedReports.Text = "Automated Reports"
        '
        'mnuAutomatedReportsConfigure
        '
        Me.mnuAutomatedReportsConfigure.Name = "mnuAutomatedReportsConfigure"
        Me.mnuAutomatedReportsConfigure.Size = New System.Drawing.Size(170, 22)
        Me.mnuAutomatedReportsConfigure.Text = "Configure Reports"
        '
        'mnuAutomatedReportsProcess
        '
        Me.mnuAutomatedReportsProcess.Name = "mnuAutomatedReportsProcess"
        Me.mnuAutomatedReportsProcess.Size = New System.Drawing.Size(170, 22)
        Me.mnuAutomatedReportsProcess.Text = "Process Reports"
        '
        'mnuReportsSeparator3
        '
        Me.mnuReportsSeparator3.Name = "mnuReportsSeparator3"
        Me.mnuReportsSeparator3.Size = New System.Drawing.Size(149, 6)
        '
        'mnuReportPayandBill
        '
        Me.mnuReportPayandBill.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._mnuReportPayandBillReports_1, Me._mnuReportPayandBillReports_2})
        Me.mnuReportPayandBill.Name = "mnuReportPayandBill"
        Me.mnuReportPayandBill.Size = New System.Drawing.Size(152, 22)
        Me.mnuReportPayandBill.Text = "&Pay and Bill"
        Me.mnuReportPayandBill.Visible = False
        '
        'mnuReportsSeparator1
        '
        Me.mnuReportsSeparator1.Name = "mnuReportsSeparator1"
        Me.mnuReportsSeparator1.Size = New System.Drawing.Size(149, 6)
        Me.mnuReportsSeparator1.Visible = False
        '
        'mnuReportsTaxtables
        '
        Me.mnuReportsTaxtables.Name = "mnuReportsTaxtables"
        Me.mnuReportsTaxtables.Size = New System.Drawing.Size(152, 22)
        Me.mnuReportsTaxtables.Text = "Ta&x Tables..."
        '
        'mnuAdminFBI
        '
        Me.mnuAdminFBI.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._mnuFBI_1, Me.mnuFBIRTIDataCheck, Me._mnuFBI_2, Me._mnuFBI_3, Me._mnuFBI_4, Me._mnuFBI_5, Me._mnuFBI_6, Me._mnuFBI_7, Me._mnuFBI_8, Me._mnuFBI_9, Me._mnuFBI_10, Me._mnuFBI_11, Me._mnuFBI_12, Me.ToolStripMenuItem12, Me.mnuFBIGlobalRTI, Me.UnsetEAForSingleDirectorsToolStripMenuItem})
        Me.mnuAdminFBI.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.mnuAdminFBI.Name = "mnuAdminFBI"
        Me.mnuAdminFBI.Size = New System.Drawing.Size(97, 20)
        Me.mnuAdminFBI.Text = "F&ile By Internet"
        '
        'mnuFBIRTIDataCheck
        '
        Me.mnuFBIRTIDataCheck.Name = "mnuFBIRTIDataCheck"
        Me.mnuFBIRTIDataCheck.Size = New System.Drawing.Size(240, 22)
        Me.mnuFBIRTIDataCheck.Text = "RTI Data Check"
        '
        '_mnuFBI_2
        '
        Me._mnuFBI_2.Name = "_mnuFBI_2"
        Me._mnuFBI_2.Size = New System.Drawing.Size(237, 6)
        '
        '_mnuFBI_8
        '
        Me._mnuFBI_8.Name = "_mnuFBI_8"
        Me._mnuFBI_8.Size = New System.Drawing.Size(237, 6)
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.Size = New System.Drawing.Size(237, 6)
        '
        'mnuFBIGlobalRTI
        '
        Me.mnuFBIGlobalRTI.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFBIGlobalRTIFPS, Me.mnuFBIGlobalRTIEPS, Me.mnuFBIGlobalRTIQuerySubmissionStatus})
        Me.mnuFBIGlobalRTI.Name = "mnuFBIGlobalRTI"
        Me.mnuFBIGlobalRTI.Size = New System.Drawing.Size(240, 22)
        Me.mnuFBIGlobalRTI.Text = "Global RTI"
        '
        'mnuFBIGlobalRTIFPS
        '
        Me.mnuFBIGlobalRTIFPS.Name = "mnuFBIGlobalRTIFPS"
        Me.mnuFBIGlobalRTIFPS.Size = New System.Drawing.Size(205, 22)
        Me.mnuFBIGlobalRTIFPS.Text = "FPS..."
        '
        'mnuFBIGlobalRTIEPS
        '
        Me.mnuFBIGlobalRTIEPS.Name = "mnuFBIGlobalRTIEPS"
        Me.mnuFBIGlobalRTIEPS.Size = New System.Drawing.Size(205, 22)
        Me.mnuFBIGlobalRTIEPS.Text = "EPS..."
        '
        'mnuFBIGlobalRTIQuerySubmissionStatus
        '
        Me.mnuFBIGlobalRTIQuerySubmissionStatus.Name = "mnuFBIGlobalRTIQuerySubmissionStatus"
        Me.mnuFBIGlobalRTIQuerySubmissionStatus.Size = New System.Drawing.Size(205, 22)
        Me.mnuFBIGlobalRTIQuerySubmissionStatus.Text = "Query Submission Status"
        '
        'UnsetEAForSingleDirectorsToolStripMenuItem
        '
        Me.UnsetEAForSingleDirectorsToolStripMenuItem.Name = "UnsetEAForSingleDirectorsToolStripMenuItem"
        Me.UnsetEAForSingleDirectorsToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.UnsetEAForSingleDirectorsToolStripMenuItem.Text = "Unset EA for Single Directors"
        '
        'mnuInvoicing
        '
        Me.mnuInvoicing.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCompanyInvoicingWizard, Me.ToolStripSeparator15, Me.InvoiceDashboardToolStripMenuItem, Me.mnuConfigureCompanyInvoices, Me.mnuBuildInvoice, Me.ToolStripSeparator16, Me.mnuManagePriceLists, Me.mnuInvoicingRegularCharges})
        Me.mnuInvoicing.Name = "mnuInvoicing"
        Me.mnuInvoicing.Size = New System.Drawing.Size(68, 20)
        Me.mnuInvoicing.Text = "Invoicing"
        '
        'mnuCompanyInvoicingWizard
        '
        Me.mnuCompanyInvoicingWizard.Name = "mnuCompanyInvoicingWizard"
        Me.mnuCompanyInvoicingWizard.Size = New System.Drawing.Size(217, 22)
        Me.mnuCompanyInvoicingWizard.Text = "Company Invoicing Wizard"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(214, 6)
        '
        'InvoiceDashboardToolStripMenuItem
        '
        Me.InvoiceDashboardToolStripMenuItem.Name = "InvoiceDashboardToolStripMenuItem"
        Me.InvoiceDashboardToolStripMenuItem.Size = New System.Drawing.Size(217, 22)
        Me.InvoiceDashboardToolStripMenuItem.Text = "Invoice Dashboard"
        '
        'mnuConfigureCompanyInvoices
        '
        Me.mnuConfigureCompanyInvoices.Name = "mnuConfigureCompanyInvoices"
        Me.mnuConfigureCompanyInvoices.Size = New System.Drawing.Size(217, 22)
        Me.mnuConfigureCompanyInvoices.Text = "Company Configuration"
        '
        'mnuBuildInvoice
        '
        Me.mnuBuildInvoice.Name = "mnuBuildInvoice"
        Me.mnuBuildInvoice.Size = New System.Drawing.Size(217, 22)
        Me.mnuBuildInvoice.Text = "Build Invoice"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(214, 6)
        '
        'mnuManagePriceLists
        '
        Me.mnuManagePriceLists.Name = "mnuManagePriceLists"
        Me.mnuManagePriceLists.Size = New System.Drawing.Size(217, 22)
        Me.mnuManagePriceLists.Text = "Manage Price Lists"
        '
        'mnuInvoicingRegularCharges
        '
        Me.mnuInvoicingRegularCharges.Name = "mnuInvoicingRegularCharges"
        Me.mnuInvoicingRegularCharges.Size = New System.Drawing.Size(217, 22)
        Me.mnuInvoicingRegularCharges.Text = "Manage Invoice Items"
        '
        'mnuCalculator
        '
        Me.mnuCalculator.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCalculatorCynetec, Me.mnuCalculatorQpay, Me.mnuCalculatorSeparator0, Me.mnuCalculatorReset, Me.mnuCalculatorSeparator1, Me.mnuCalculatorLoad, Me.mnuCalculatorAddsanddeds, Me.mnuCalculatorSeparator2, Me.mnuCalculatorOptions, Me.mnuCalculatorSeparator3, Me.mnuCalculatorSave, Me.mnuCalculatorSeparator4, Me.mnuCalculatorCarryforward})
        Me.mnuCalculator.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.mnuCalculator.Name = "mnuCalculator"
        Me.mnuCalculator.Size = New System.Drawing.Size(73, 20)
        Me.mnuCalculator.Text = "Calc&ulator"
        '
        'mnuCalculatorCynetec
        '
        Me.mnuCalculatorCynetec.Name = "mnuCalculatorCynetec"
        Me.mnuCalculatorCynetec.Size = New System.Drawing.Size(220, 22)
        Me.mnuCalculatorCynetec.Text = "&Calculator Mode"
        '
        'mnuCalculatorQpay
        '
        Me.mnuCalculatorQpay.Name = "mnuCalculatorQpay"
        Me.mnuCalculatorQpay.Size = New System.Drawing.Size(220, 22)
        Me.mnuCalculatorQpay.Text = "&Payroll Mode"
        '
        'mnuCalculatorSeparator0
        '
        Me.mnuCalculatorSeparator0.Name = "mnuCalculatorSeparator0"
        Me.mnuCalculatorSeparator0.Size = New System.Drawing.Size(217, 6)
        '
        'mnuCalculatorReset
        '
        Me.mnuCalculatorReset.Name = "mnuCalculatorReset"
        Me.mnuCalculatorReset.Size = New System.Drawing.Size(220, 22)
        Me.mnuCalculatorReset.Text = "&Reset"
        '
        'mnuCalculatorSeparator1
        '
        Me.mnuCalculatorSeparator1.Name = "mnuCalculatorSeparator1"
        Me.mnuCalculatorSeparator1.Size = New System.Drawing.Size(217, 6)
        '
        'mnuCalculatorLoad
        '
        Me.mnuCalculatorLoad.Name = "mnuCalculatorLoad"
        Me.mnuCalculatorLoad.Size = New System.Drawing.Size(220, 22)
        Me.mnuCalculatorLoad.Text = "&Load Calculation"
        '
        'mnuCalculatorAddsanddeds
        '
        Me.mnuCalculatorAddsanddeds.Name = "mnuCalculatorAddsanddeds"
        Me.mnuCalculatorAddsanddeds.Size = New System.Drawing.Size(220, 22)
        Me.mnuCalculatorAddsanddeds.Text = "Additions and &Deductions..."
        '
        'mnuCalculatorSeparator2
        '
        Me.mnuCalculatorSeparator2.Name = "mnuCalculatorSeparator2"
        Me.mnuCalculatorSeparator2.Size = New System.Drawing.Size(217, 6)
        '
        'mnuCalculatorOptions
        '
        Me.mnuCalculatorOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCalculatorOptionsTaxyear, Me.mnuCalculatorOptionsPayfrequency, Me.mnuCalculatorOptionsNicmethod, Me.mnuCalculatorOptionsCalculationType})
        Me.mnuCalculatorOptions.Name = "mnuCalculatorOptions"
        Me.mnuCalculatorOptions.Size = New System.Drawing.Size(220, 22)
        Me.mnuCalculatorOptions.Text = "&Options"
        '
        'mnuCalculatorOptionsTaxyear
        '
        Me.mnuCalculatorOptionsTaxyear.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCalculatorOptionsTaxyear2010, Me.mnuCalculatorOptionsTaxyearSeparator0, Me.mnuCalculatorOptionsTaxyear2009, Me.mnuCalculatorOptionsTaxyear2008, Me.mnuCalculatorOptionsTaxyear2007, Me.mnuCalculatorOptionsTaxyear2006, Me.mnuCalculatorOptionsTaxyear2005, Me.mnuCalculatorOptionsTaxyear2004})
        Me.mnuCalculatorOptionsTaxyear.Name = "mnuCalculatorOptionsTaxyear"
        Me.mnuCalculatorOptionsTaxyear.Size = New System.Drawing.Size(163, 22)
        Me.mnuCalculatorOptionsTaxyear.Text = "Tax &Year"
        '
        'mnuCalculatorOptionsTaxyear2010
        '
        Me.mnuCalculatorOptionsTaxyear2010.Name = "mnuCalculatorOptionsTaxyear2010"
        Me.mnuCalculatorOptionsTaxyear2010.Size = New System.Drawing.Size(127, 22)
        Me.mnuCalculatorOptionsTaxyear2010.Text = "2017/2018"
        '
        'mnuCalculatorOptionsTaxyearSeparator0
        '
        Me.mnuCalculatorOptionsTaxyearSeparator0.Name = "mnuCalculatorOptionsTaxyearSeparator0"
        Me.mnuCalculatorOptionsTaxyearSeparator0.Size = New System.Drawing.Size(124, 6)
        '
        'mnuCalculatorOptionsTaxyear2009
        '
        Me.mnuCalculatorOptionsTaxyear2009.Name = "mnuCalculatorOptionsTaxyear2009"
        Me.mnuCalculatorOptionsTaxyear2009.Size = New System.Drawing.Size(127, 22)
        Me.mnuCalculatorOptionsTaxyear2009.Text = "2016/2017"
        '
        'mnuCalculatorOptionsTaxyear2008
        '
        Me.mnuCalculatorOptionsTaxyear2008.Name = "mnuCalculatorOptionsTaxyear2008"
        Me.mnuCalculatorOptionsTaxyear2008.Size = New System.Drawing.Size(127, 22)
        Me.mnuCalculatorOptionsTaxyear2008.Text = "2015/2016"
        '
        'mnuCalculatorOptionsTaxyear2007
        '
        Me.mnuCalculatorOptionsTaxyear2007.Name = "mnuCalculatorOptionsTaxyear2007"
        Me.mnuCalculatorOptionsTaxyear2007.Size = New System.Drawing.Size(127, 22)
        Me.mnuCalculatorOptionsTaxyear2007.Text = "2014/2015"
        '
        'mnuCalculatorOptionsTaxyear2006
        '
        Me.mnuCalculatorOptionsTaxyear2006.Name = "mnuCalculatorOptionsTaxyear2006"
        Me.mnuCalculatorOptionsTaxyear2006.Size = New System.Drawing.Size(127, 22)
        Me.mnuCalculatorOptionsTaxyear2006.Text = "2013/2014"
        '
        'mnuCalculatorOptionsTaxyear2005
        '
        Me.mnuCalculatorOptionsTaxyear2005.Name = "mnuCalculatorOptionsTaxyear2005"
        Me.mnuCalculatorOptionsTaxyear2005.Size = New System.Drawing.Size(127, 22)
        Me.mnuCalculatorOptionsTaxyear2005.Text = "2012/2013"
        '
        'mnuCalculatorOptionsTaxyear2004
        '
        Me.mnuCalculatorOptionsTaxyear2004.Name = "mnuCalculatorOptionsTaxyear2004"
        Me.mnuCalculatorOptionsTaxyear2004.Size = New System.Drawing.Size(127, 22)
        Me.mnuCalculatorOptionsTaxyear2004.Text = "2011/2012"
        '
        'mnuCalculatorOptionsPayfrequency
        '
        Me.mnuCalculatorOptionsPayfrequency.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCalculatorOptionsPayfrequencyMonthly, Me.mnuCalculatorOptionsPayfrequencyWeekly, Me.mnuCalculatorOptionsPayfrequency2weekly, Me.mnuCalculatorOptionsPayfrequency4weekly, Me.mnuCalculatorOptionsPayfrequencyQuarterly, Me.mnuCalculatorOptionsPayfrequencyHalfYearly, Me.mnuCalculatorOptionsPayfrequencyAnnual})
        Me.mnuCalculatorOptionsPayfrequency.Name = "mnuCalculatorOptionsPayfrequency"
        Me.mnuCalculatorOptionsPayfrequency.Size = New System.Drawing.Size(163, 22)
        Me.mnuCalculatorOptionsPayfrequency.Text = "Pay &Frequency"
        '
        'mnuCalculatorOptionsPayfrequencyMonthly
        '
        Me.mnuCalculatorOptionsPayfrequencyMonthly.Name = "mnuCalculatorOptionsPayfrequencyMonthly"
        Me.mnuCalculatorOptionsPayfrequencyMonthly.Size = New System.Drawing.Size(131, 22)
        Me.mnuCalculatorOptionsPayfrequencyMonthly.Text = "&Monthly"
        '
        'mnuCalculatorOptionsPayfrequencyWeekly
        '
        Me.mnuCalculatorOptionsPayfrequencyWeekly.Name = "mnuCalculatorOptionsPayfrequencyWeekly"
        Me.mnuCalculatorOptionsPayfrequencyWeekly.Size = New System.Drawing.Size(131, 22)
        Me.mnuCalculatorOptionsPayfrequencyWeekly.Text = "&Weekly"
        '
        'mnuCalculatorOptionsPayfrequency2weekly
        '
        Me.mnuCalculatorOptionsPayfrequency2weekly.Name = "mnuCalculatorOptionsPayfrequency2weekly"
        Me.mnuCalculatorOptionsPayfrequency2weekly.Size = New System.Drawing.Size(131, 22)
        Me.mnuCalculatorOptionsPayfrequency2weekly.Text = "&2-Weekly"
        '
        'mnuCalculatorOptionsPayfrequency4weekly
        '
        Me.mnuCalculatorOptionsPayfrequency4weekly.Name = "mnuCalculatorOptionsPayfrequency4weekly"
        Me.mnuCalculatorOptionsPayfrequency4weekly.Size = New System.Drawing.Size(131, 22)
        Me.mnuCalculatorOptionsPayfrequency4weekly.Text = "&4-Weekly"
        '
        'mnuCalculatorOptionsPayfrequencyQuarterly
        '
        Me.mnuCalculatorOptionsPayfrequencyQuarterly.Name = "mnuCalculatorOptionsPayfrequencyQuarterly"
        Me.mnuCalculatorOptionsPayfrequencyQuarterly.Size = New System.Drawing.Size(131, 22)
        Me.mnuCalculatorOptionsPayfrequencyQuarterly.Text = "&Quarterly"
        '
        'mnuCalculatorOptionsPayfrequencyHalfYearly
        '
        Me.mnuCalculatorOptionsPayfrequencyHalfYearly.Name = "mnuCalculatorOptionsPayfrequencyHalfYearly"
        Me.mnuCalculatorOptionsPayfrequencyHalfYearly.Size = New System.Drawing.Size(131, 22)
        Me.mnuCalculatorOptionsPayfrequencyHalfYearly.Text = "&Half Yearly"
        '
        'mnuCalculatorOptionsPayfrequencyAnnual
        '
        Me.mnuCalculatorOptionsPayfrequencyAnnual.Name = "mnuCalculatorOptionsPayfrequencyAnnual"
        Me.mnuCalculatorOptionsPayfrequencyAnnual.Size = New System.Drawing.Size(131, 22)
        Me.mnuCalculatorOptionsPayfrequencyAnnual.Text = "&Annual"
        '
        'mnuCalculatorOptionsNicmethod
        '
        Me.mnuCalculatorOptionsNicmethod.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCalculatorOptionsNicmethodExact, Me.mnuCalculatorOptionsNicmethodTable})
        Me.mnuCalculatorOptionsNicmethod.Name = "mnuCalculatorOptionsNicmethod"
        Me.mnuCalculatorOptionsNicmethod.Size = New System.Drawing.Size(163, 22)
        Me.mnuCalculatorOptionsNicmethod.Text = "NIC &Method"
        '
        'mnuCalculatorOptionsNicmethodExact
        '
        Me.mnuCalculatorOptionsNicmethodExact.Name = "mnuCalculatorOptionsNicmethodExact"
        Me.mnuCalculatorOptionsNicmethodExact.Size = New System.Drawing.Size(103, 22)
        Me.mnuCalculatorOptionsNicmethodExact.Text = "&Exact"
        '
        'mnuCalculatorOptionsNicmethodTable
        '
        Me.mnuCalculatorOptionsNicmethodTable.Name = "mnuCalculatorOptionsNicmethodTable"
        Me.mnuCalculatorOptionsNicmethodTable.Size = New System.Drawing.Size(103, 22)
        Me.mnuCalculatorOptionsNicmethodTable.Text = "&Table"
        '
        'mnuCalculatorOptionsCalculationType
        '
        Me.mnuCalculatorOptionsCalculationType.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCalculatorOptionsCalculationTypeGrosstonet, Me.mnuCalculatorOptionsCalculationTypeNettogross, Me.mnuCalculatorOptionsCalculationTypeP45check})
        Me.mnuCalculatorOptionsCalculationType.Name = "mnuCalculatorOptionsCalculationType"
        Me.mnuCalculatorOptionsCalculationType.Size = New System.Drawing.Size(163, 22)
        Me.mnuCalculatorOptionsCalculationType.Text = "&Calculation Type"
        '
        'mnuCalculatorOptionsCalculationTypeGrosstonet
        '
        Me.mnuCalculatorOptionsCalculationTypeGrosstonet.Name = "mnuCalculatorOptionsCalculationTypeGrosstonet"
        Me.mnuCalculatorOptionsCalculationTypeGrosstonet.Size = New System.Drawing.Size(139, 22)
        Me.mnuCalculatorOptionsCalculationTypeGrosstonet.Text = "&Gross to Net"
        '
        'mnuCalculatorOptionsCalculationTypeNettogross
        '
        Me.mnuCalculatorOptionsCalculationTypeNettogross.Name = "mnuCalculatorOptionsCalculationTypeNettogross"
        Me.mnuCalculatorOptionsCalculationTypeNettogross.Size = New System.Drawing.Size(139, 22)
        Me.mnuCalculatorOptionsCalculationTypeNettogross.Text = "&Net to Gross"
        '
        'mnuCalculatorOptionsCalculationTypeP45check
        '
        Me.mnuCalculatorOptionsCalculationTypeP45check.Name = "mnuCalculatorOptionsCalculationTypeP45check"
        Me.mnuCalculatorOptionsCalculationTypeP45check.Size = New System.Drawing.Size(139, 22)
        Me.mnuCalculatorOptionsCalculationTypeP45check.Text = "&P45 Check"
        '
        'mnuCalculatorSeparator3
        '
        Me.mnuCalculatorSeparator3.Name = "mnuCalculatorSeparator3"
        Me.mnuCalculatorSeparator3.Size = New System.Drawing.Size(217, 6)
        '
        'mnuCalculatorSave
        '
        Me.mnuCalculatorSave.Name = "mnuCalculatorSave"
        Me.mnuCalculatorSave.Size = New System.Drawing.Size(220, 22)
        Me.mnuCalculatorSave.Text = "&Save"
        '
        'mnuCalculatorSeparator4
        '
        Me.mnuCalculatorSeparator4.Name = "mnuCalculatorSeparator4"
        Me.mnuCalculatorSeparator4.Size = New System.Drawing.Size(217, 6)
        '
        'mnuCalculatorCarryforward
        '
        Me.mnuCalculatorCarryforward.Name = "mnuCalculatorCarryforward"
        Me.mnuCalculatorCarryforward.Size = New System.Drawing.Size(220, 22)
        Me.mnuCalculatorCarryforward.Text = "Carry &Forward"
        '
        'mnuAdminMenu
        '
        Me.mnuAdminMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._mnuAdmin_1, Me._mnuAdmin_2, Me._mnuAdmin_3, Me._mnuAdmin_4, Me._mnuAdmin_5, Me._mnuAdmin_6, Me._mnuAdmin_7, Me._mnuAdmin_8, Me._mnuAdmin_9, Me.UserOptionsToolStripMenuItem, Me._mnuAdmin_10, Me._mnuAdmin_11, Me.mnuAdminEPSPayrollStatusReport, Me._mnuAdmin_12, Me._mnuAdmin_13, Me._mnuAdmin_14, Me._mnuAdmin_15, Me._mnuAdmin_16, Me._mnuAdmin_17, Me._mnuAdmin_20, Me._mnuAdmin_21, Me._mnuAdmin_22, Me._mnuAdmin_23, Me._mnuAdmin_24, Me._mnuAdmin_25, Me.BeneficiaryMaintenanceToolStripMenuItem, Me.mnuAdminEmailMessageMaintenance, Me._mnuAdmin_26, Me._mnuAdmin_27, Me._mnuAdmin_28, Me._mnuAdmin_29, Me._mnuAdmin_33, Me._mnuAdmin_34, Me._mnuAdmin_35, Me._mnuAdmin_36, Me._mnuAdmin_37, Me._mnuAdmin_38, Me._mnuAdmin_39, Me._mnuAdmin_40, Me.ToolStripMenuItem8, Me.GalraliaDatabaseSetupToolStripMenuItem, Me.VersionResponderProxySettingsToolStripMenuItem, Me.ToolStripMenuItem9, Me.RTIToolStripMenuItem, Me.CheckHolidayCreditsToolStripMenuItem})
        Me.mnuAdminMenu.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.mnuAdminMenu.Name = "mnuAdminMenu"
        Me.mnuAdminMenu.Size = New System.Drawing.Size(55, 20)
        Me.mnuAdminMenu.Text = "&Admin"
        '
        '_mnuAdmin_8
        '
        Me._mnuAdmin_8.Name = "_mnuAdmin_8"
        Me._mnuAdmin_8.Size = New System.Drawing.Size(263, 6)
        '
        'UserOptionsToolStripMenuItem
        '
        Me.UserOptionsToolStripMenuItem.Name = "UserOptionsToolStripMenuItem"
        Me.UserOptionsToolStripMenuItem.Size = New System.Drawing.Size(266, 22)
        Me.UserOptionsToolStripMenuItem.Text = "User &Options"
        '
        '_mnuAdmin_10
        '
        Me._mnuAdmin_10.Name = "_mnuAdmin_10"
        Me._mnuAdmin_10.Size = New System.Drawing.Size(263, 6)
        '
        'mnuAdminEPSPayrollStatusReport
        '
        Me.mnuAdminEPSPayrollStatusReport.Name = "mnuAdminEPSPayrollStatusReport"
        Me.mnuAdminEPSPayrollStatusReport.Size = New System.Drawing.Size(266, 22)
        Me.mnuAdminEPSPayrollStatusReport.Text = "EPS Payroll Status Report"
        '
        '_mnuAdmin_13
        '
        Me._mnuAdmin_13.Name = "_mnuAdmin_13"
        Me._mnuAdmin_13.Size = New System.Drawing.Size(263, 6)
        '
        '_mnuAdmin_15
        '
        Me._mnuAdmin_15.Name = "_mnuAdmin_15"
        Me._mnuAdmin_15.Size = New System.Drawing.Size(263, 6)
        '
        '_mnuAdmin_17
        '
        Me._mnuAdmin_17.Name = "_mnuAdmin_17"
        Me._mnuAdmin_17.Size = New System.Drawing.Size(263, 6)
        '
        '_mnuAdmin_21
        '
        Me._mnuAdmin_21.Name = "_mnuAdmin_21"
        Me._mnuAdmin_21.Size = New System.Drawing.Size(263, 6)
        '
        '_mnuAdmin_24
        '
        Me._mnuAdmin_24.Name = "_mnuAdmin_24"
        Me._mnuAdmin_24.Size = New System.Drawing.Size(263, 6)
        '
        'BeneficiaryMaintenanceToolStripMenuItem
        '
        Me.BeneficiaryMaintenanceToolStripMenuItem.Name = "BeneficiaryMaintenanceToolStripMenuItem"
        Me.BeneficiaryMaintenanceToolStripMenuItem.Size = New System.Drawing.Size(266, 22)
        Me.BeneficiaryMaintenanceToolStripMenuItem.Text = "Beneficiary Maintenance"
        '
        'mnuAdminEmailMessageMaintenance
        '
        Me.mnuAdminEmailMessageMaintenance.Name = "mnuAdminEmailMessageMaintenance"
        Me.mnuAdminEmailMessageMaintenance.Size = New System.Drawing.Size(266, 22)
        Me.mnuAdminEmailMessageMaintenance.Text = "Email Message Maintenance..."
        '
        '_mnuAdmin_26
        '
        Me._mnuAdmin_26.Name = "_mnuAdmin_26"
        Me._mnuAdmin_26.Size = New System.Drawing.Size(263, 6)
        '
        '_mnuAdmin_29
        '
        Me._mnuAdmin_29.Name = "_mnuAdmin_29"
        Me._mnuAdmin_29.Size = New System.Drawing.Size(263, 6)
        '
        '_mnuAdmin_34
        '
        Me._mnuAdmin_34.Name = "_mnuAdmin_34"
        Me._mnuAdmin_34.Size = New System.Drawing.Size(263, 6)
        '
        '_mnuAdmin_36
        '
        Me._mnuAdmin_36.Name = "_mnuAdmin_36"
        Me._mnuAdmin_36.Size = New System.Drawing.Size(263, 6)
        '
        '_mnuAdmin_38
        '
        Me._mnuAdmin_38.Name = "_mnuAdmin_38"
        Me._mnuAdmin_38.Size = New System.Drawing.Size(263, 6)
        Me._mnuAdmin_38.Visible = False
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(263, 6)
        '
        'GalraliaDatabaseSetupToolStripMenuItem
        '
        Me.GalraliaDatabaseSetupToolStripMenuItem.Name = "GalraliaDatabaseSetupToolStripMenuItem"
        Me.GalraliaDatabaseSetupToolStripMenuItem.Size = New System.Drawing.Size(266, 22)
        Me.GalraliaDatabaseSetupToolStripMenuItem.Text = "Galralia Database Setup..."
        '
        'VersionResponderProxySettingsToolStripMenuItem
        '
        Me.VersionResponderProxySettingsToolStripMenuItem.Name = "VersionResponderProxySettingsToolStripMenuItem"
        Me.VersionResponderProxySettingsToolStripMenuItem.Size = New System.Drawing.Size(266, 22)
        Me.VersionResponderProxySettingsToolStripMenuItem.Text = "Proxy Settings"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(263, 6)
        '
        'RTIToolStripMenuItem
        '
        Me.RTIToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BulkEYUToolStripMenuItem, Me.CreateNILFPSToolStripMenuItem1})
        Me.RTIToolStripMenuItem.Name = "RTIToolStripMenuItem"
        Me.RTIToolStripMenuItem.Size = New System.Drawing.Size(266, 22)
        Me.RTIToolStripMenuItem.Text = "RTI"
        '
        'BulkEYUToolStripMenuItem
        '
        Me.BulkEYUToolStripMenuItem.Name = "BulkEYUToolStripMenuItem"
        Me.BulkEYUToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.BulkEYUToolStripMenuItem.Text = "Bulk EYU"
        '
        'CreateNILFPSToolStripMenuItem1
        '
        Me.CreateNILFPSToolStripMenuItem1.Name = "CreateNILFPSToolStripMenuItem1"
        Me.CreateNILFPSToolStripMenuItem1.Size = New System.Drawing.Size(151, 22)
        Me.CreateNILFPSToolStripMenuItem1.Text = "Create NIL FPS"
        '
        'CheckHolidayCreditsToolStripMenuItem
        '
        Me.CheckHolidayCreditsToolStripMenuItem.Name = "CheckHolidayCreditsToolStripMenuItem"
        Me.CheckHolidayCreditsToolStripMenuItem.Size = New System.Drawing.Size(266, 22)
        Me.CheckHolidayCreditsToolStripMenuItem.Text = "Check Holiday Credits"
        '
        'mnuSettings
        '
        Me.mnuSettings.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ManageDBAccountsToolStripMenuItem, Me.mnuDatabaseEmailMessageManagement, Me.ToolStripSeparator18, Me.mnuPortalSettings, Me.mnuSyncTalmevikInternalFeatures, Me.mnuSynchroniseCompany, Me.mnuPayPeriodSynchronise, Me.mnuYearEndSynchronise, Me.mnuSyncGlobal, Me.ToolStripSeparator20, Me.ClearPortalLockToolStripMenuItem, Me.ToolStripSeparator19})
        Me.mnuSettings.Name = "mnuSettings"
        Me.mnuSettings.Size = New System.Drawing.Size(61, 20)
        Me.mnuSettings.Text = "Settings"
        '
        'ManageDBAccountsToolStripMenuItem
        '
        Me.ManageDBAccountsToolStripMenuItem.Name = "ManageDBAccountsToolStripMenuItem"
        Me.ManageDBAccountsToolStripMenuItem.Size = New System.Drawing.Size(254, 22)
        Me.ManageDBAccountsToolStripMenuItem.Text = "Manage Database Account Logins"
        '
        'mnuDatabaseEmailMessageManagement
        '
        Me.mnuDatabaseEmailMessageManagement.Name = "mnuDatabaseEmailMessageManagement"
        Me.mnuDatabaseEmailMessageManagement.Size = New System.Drawing.Size(254, 22)
        Me.mnuDatabaseEmailMessageManagement.Text = "Manage Database Email Messages"
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(251, 6)
        '
        'mnuPortalSettings
        '
        Me.mnuPortalSettings.Name = "mnuPortalSettings"
        Me.mnuPortalSettings.Size = New System.Drawing.Size(254, 22)
        Me.mnuPortalSettings.Text = "Portal Settings"
        '
        'mnuSyncTalmevikInternalFeatures
        '
        Me.mnuSyncTalmevikInternalFeatures.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DownloadNewRecordsFromPortalToolStripMenuItem, Me.ProcessUpdatesFromPortalToolStripMenuItem, Me.frmUploadPortalRecordsPendingSync})
        Me.mnuSyncTalmevikInternalFeatures.Name = "mnuSyncTalmevikInternalFeatures"
        Me.mnuSyncTalmevikInternalFeatures.Size = New System.Drawing.Size(254, 22)
        Me.mnuSyncTalmevikInternalFeatures.Text = "Talmevik Internal Features"
        '
        'DownloadNewRecordsFromPortalToolStripMenuItem
        '
        Me.DownloadNewRecordsFromPortalToolStripMenuItem.Name = "DownloadNewRecordsFromPortalToolStripMenuItem"
        Me.DownloadNewRecordsFromPortalToolStripMenuItem.Size = New System.Drawing.Size(292, 22)
        Me.DownloadNewRecordsFromPortalToolStripMenuItem.Text = "Download New Records from Portal"
        '
        'ProcessUpdatesFromPortalToolStripMenuItem
        '
        Me.ProcessUpdatesFromPortalToolStripMenuItem.Name = "ProcessUpdatesFromPortalToolStripMenuItem"
        Me.ProcessUpdatesFromPortalToolStripMenuItem.Size = New System.Drawing.Size(292, 22)
        Me.ProcessUpdatesFromPortalToolStripMenuItem.Text = "Process Updates from Portal"
        '
        'frmUploadPortalRecordsPendingSync
        '
        Me.frmUploadPortalRecordsPendingSync.Name = "frmUploadPortalRecordsPendingSync"
        Me.frmUploadPortalRecordsPendingSync.Size = New System.Drawing.Size(292, 22)
        Me.frmUploadPortalRecordsPendingSync.Text = "Upload Records Pending Synchronisation"
        '
        'mnuSynchroniseCompany
        '
        Me.mnuSynchroniseCompany.Name = "mnuSynchroniseCompany"
        Me.mnuSynchroniseCompany.Size = New System.Drawing.Size(254, 22)
        Me.mnuSynchroniseCompany.Text = "Synchronise Company"
        '
        'mnuPayPeriodSynchronise
        '
        Me.mnuPayPeriodSynchronise.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPayPeriodSynchronisePayslips, Me.mnuPayPeriodSynchroniseP45s})
        Me.mnuPayPeriodSynchronise.Name = "mnuPayPeriodSynchronise"
        Me.mnuPayPeriodSynchronise.Size = New System.Drawing.Size(254, 22)
        Me.mnuPayPeriodSynchronise.Text = "Pay Period Synchronise"
        '
        'mnuPayPeriodSynchronisePayslips
        '
        Me.mnuPayPeriodSynchronisePayslips.Name = "mnuPayPeriodSynchronisePayslips"
        Me.mnuPayPeriodSynchronisePayslips.Size = New System.Drawing.Size(116, 22)
        Me.mnuPayPeriodSynchronisePayslips.Text = "Payslips"
        '
        'mnuPayPeriodSynchroniseP45s
        '
        Me.mnuPayPeriodSynchroniseP45s.Name = "mnuPayPeriodSynchroniseP45s"
        Me.mnuPayPeriodSynchroniseP45s.Size = New System.Drawing.Size(116, 22)
        Me.mnuPayPeriodSynchroniseP45s.Text = "P45s"
        '
        'mnuYearEndSynchronise
        '
        Me.mnuYearEndSynchronise.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuYearEndSynchroniseP60s})
        Me.mnuYearEndSynchronise.Name = "mnuYearEndSynchronise"
        Me.mnuYearEndSynchronise.Size = New System.Drawing.Size(254, 22)
        Me.mnuYearEndSynchronise.Text = "Year End Synchronise"
        '
        'mnuYearEndSynchroniseP60s
        '
        Me.mnuYearEndSynchroniseP60s.Name = "mnuYearEndSynchroniseP60s"
        Me.mnuYearEndSynchroniseP60s.Size = New System.Drawing.Size(98, 22)
        Me.mnuYearEndSynchroniseP60s.Text = "P60s"
        '
        'mnuSyncGlobal
        '
        Me.mnuSyncGlobal.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSynchroniseAll})
        Me.mnuSyncGlobal.Name = "mnuSyncGlobal"
        Me.mnuSyncGlobal.Size = New System.Drawing.Size(254, 22)
        Me.mnuSyncGlobal.Text = "Global"
        '
        'mnuSynchroniseAll
        '
        Me.mnuSynchroniseAll.Name = "mnuSynchroniseAll"
        Me.mnuSynchroniseAll.Size = New System.Drawing.Size(155, 22)
        Me.mnuSynchroniseAll.Text = "Synchronise All"
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        Me.ToolStripSeparator20.Size = New System.Drawing.Size(251, 6)
        '
        'ClearPortalLockToolStripMenuItem
        '
        Me.ClearPortalLockToolStripMenuItem.Name = "ClearPortalLockToolStripMenuItem"
    End Sub

End Class
