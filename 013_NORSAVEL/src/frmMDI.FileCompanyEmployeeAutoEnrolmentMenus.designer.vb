Partial Class frmMDI
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()
        Me.PaySpreadsheetToolStripMenuItem.Size = New System.Drawing.Size(231, 22)
        Me.PaySpreadsheetToolStripMenuItem.Text = "Pay Spreadsheet"
        Me.EmployerLiabilityToolStripMenuItem1.Name = "EmployerLiabilityToolStripMenuItem1"
        Me.EmployerLiabilityToolStripMenuItem1.Size = New System.Drawing.Size(231, 22)
        Me.EmployerLiabilityToolStripMenuItem1.Text = "Employer Liability"
        Me.HMRCRemittanceAdviceToolStripMenuItem1.Name = "HMRCRemittanceAdviceToolStripMenuItem1"
        Me.HMRCRemittanceAdviceToolStripMenuItem1.Size = New System.Drawing.Size(231, 22)
        Me.HMRCRemittanceAdviceToolStripMenuItem1.Text = "HMRC Remittance Advice"
        Me.HMRCPaymentsToolStripMenuItem.Name = "HMRCPaymentsToolStripMenuItem"
        Me.HMRCPaymentsToolStripMenuItem.Size = New System.Drawing.Size(231, 22)
        Me.HMRCPaymentsToolStripMenuItem.Text = "HMRC Payments"
        Me.QuarterlyTaxReportToolStripMenuItem.Name = "QuarterlyTaxReportToolStripMenuItem"
        Me.QuarterlyTaxReportToolStripMenuItem.Size = New System.Drawing.Size(231, 22)
        Me.QuarterlyTaxReportToolStripMenuItem.Text = "Quarterly Tax Report"
        Me.HMRCPaymentsExportToolStripMenuItem.Name = "HMRCPaymentsExportToolStripMenuItem"
        Me.HMRCPaymentsExportToolStripMenuItem.Size = New System.Drawing.Size(231, 22)
        Me.HMRCPaymentsExportToolStripMenuItem.Text = "HMRC Payments Export"
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(228, 6)
        Me.mnuGlobalAutomatedReports.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuGlobalAutomatedReportsSetup, Me.mnuGlobalAutomatedReportsProcess})
        Me.mnuGlobalAutomatedReports.Name = "mnuGlobalAutomatedReports"
        Me.mnuGlobalAutomatedReports.Size = New System.Drawing.Size(231, 22)
        Me.mnuGlobalAutomatedReports.Text = "Automated Reports"
        Me.mnuGlobalAutomatedReportsSetup.Enabled = False
        Me.mnuGlobalAutomatedReportsSetup.Name = "mnuGlobalAutomatedReportsSetup"
        Me.mnuGlobalAutomatedReportsSetup.Size = New System.Drawing.Size(170, 22)
        Me.mnuGlobalAutomatedReportsSetup.Text = "Configure Reports"
        Me.mnuGlobalAutomatedReportsSetup.Visible = False
        Me.mnuGlobalAutomatedReportsProcess.Name = "mnuGlobalAutomatedReportsProcess"
        Me.mnuGlobalAutomatedReportsProcess.Size = New System.Drawing.Size(170, 22)
        Me.mnuGlobalAutomatedReportsProcess.Text = "Process Reports"
        Me._mnuGlobaReports_4.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.P11DeductionSheetComboToolStripMenuItem1, Me.P11DeductionSheetNIToolStripMenuItem, Me.P11DeductionSheetTaxToolStripMenuItem1, Me.P11ComboExportToolStripMenuItem, Me.ToolStripSeparator2, Me.EmployeeListToolStripMenuItem, Me.EmployeeDetailsSpreadsheetToolStripMenuItem, Me.EmployeeYTDExportToolStripMenuItem, Me.NewEmployeesToolStripMenuItem, Me.ToolStripSeparator3, Me.P451LeaversCertificateToolStripMenuItem1, Me.P45PlainPaperToolStripMenuItem1, Me.StartDocumentsNotReceivedToolStripMenuItem, Me.AutoEnrolmentHistoryToolStripMenuItem})
        Me.mnuGlobaReports.SetIndex(Me._mnuGlobaReports_4, CType(4, Short))
        Me._mnuGlobaReports_4.Name = "_mnuGlobaReports_4"
        Me._mnuGlobaReports_4.Size = New System.Drawing.Size(215, 22)
        Me._mnuGlobaReports_4.Text = "Employee"
        Me.P11DeductionSheetComboToolStripMenuItem1.Name = "P11DeductionSheetComboToolStripMenuItem1"
        Me.P11DeductionSheetComboToolStripMenuItem1.Size = New System.Drawing.Size(235, 22)
        Me.P11DeductionSheetComboToolStripMenuItem1.Text = "P11 Deduction sheet (&Combo)"
        Me.P11DeductionSheetNIToolStripMenuItem.Name = "P11DeductionSheetNIToolStripMenuItem"
        Me.P11DeductionSheetNIToolStripMenuItem.Size = New System.Drawing.Size(235, 22)
        Me.P11DeductionSheetNIToolStripMenuItem.Text = "P11 Deduction sheet  (&NI)"
        Me.P11DeductionSheetTaxToolStripMenuItem1.Name = "P11DeductionSheetTaxToolStripMenuItem1"
        Me.P11DeductionSheetTaxToolStripMenuItem1.Size = New System.Drawing.Size(235, 22)
        Me.P11DeductionSheetTaxToolStripMenuItem1.Text = "P11 Deduction sheet (&Tax)"
        Me.P11ComboExportToolStripMenuItem.Name = "P11ComboExportToolStripMenuItem"
        Me.P11ComboExportToolStripMenuItem.Size = New System.Drawing.Size(235, 22)
        Me.P11ComboExportToolStripMenuItem.Text = "P11 &Combo Export"
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(232, 6)
        Me.EmployeeListToolStripMenuItem.Name = "EmployeeListToolStripMenuItem"
        Me.EmployeeListToolStripMenuItem.Size = New System.Drawing.Size(235, 22)
        Me.EmployeeListToolStripMenuItem.Text = "&Employee List"
        Me.EmployeeDetailsSpreadsheetToolStripMenuItem.Name = "EmployeeDetailsSpreadsheetToolStripMenuItem"
        Me.EmployeeDetailsSpreadsheetToolStripMenuItem.Size = New System.Drawing.Size(235, 22)
        Me.EmployeeDetailsSpreadsheetToolStripMenuItem.Text = "Employee &Details Spreadsheet"
        Me.EmployeeYTDExportToolStripMenuItem.Name = "EmployeeYTDExportToolStripMenuItem"
        Me.EmployeeYTDExportToolStripMenuItem.Size = New System.Drawing.Size(235, 22)
        Me.EmployeeYTDExportToolStripMenuItem.Text = "Employee YTD Export"
        Me.NewEmployeesToolStripMenuItem.Name = "NewEmployeesToolStripMenuItem"
        Me.NewEmployeesToolStripMenuItem.Size = New System.Drawing.Size(235, 22)
        Me.NewEmployeesToolStripMenuItem.Text = "New Employees"
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(232, 6)
        Me.P451LeaversCertificateToolStripMenuItem1.Name = "P451LeaversCertificateToolStripMenuItem1"
        Me.P451LeaversCertificateToolStripMenuItem1.Size = New System.Drawing.Size(235, 22)
        Me.P451LeaversCertificateToolStripMenuItem1.Text = "P45(1) Leavers Certificate"
        Me.P45PlainPaperToolStripMenuItem1.Name = "P45PlainPaperToolStripMenuItem1"
        Me.P45PlainPaperToolStripMenuItem1.Size = New System.Drawing.Size(235, 22)
        Me.P45PlainPaperToolStripMenuItem1.Text = "P45 Plain Paper"
        Me.StartDocumentsNotReceivedToolStripMenuItem.Name = "StartDocumentsNotReceivedToolStripMenuItem"
        Me.StartDocumentsNotReceivedToolStripMenuItem.Size = New System.Drawing.Size(235, 22)
        Me.StartDocumentsNotReceivedToolStripMenuItem.Text = "Start Documents Not Received"
        Me.AutoEnrolmentHistoryToolStripMenuItem.Name = "AutoEnrolmentHistoryToolStripMenuItem"
        Me.AutoEnrolmentHistoryToolStripMenuItem.Size = New System.Drawing.Size(235, 22)
        Me.AutoEnrolmentHistoryToolStripMenuItem.Text = "Auto-Enrolment History "
        Me._mnuGlobaReports_14.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.P60CertificatesToolStripMenuItem1, Me.P60HandsealPS60ToolStripMenuItem, Me.P60PressureSealPS66ToolStripMenuItem, Me.P14P60CertificateToolStripMenuItem, Me.DuplicateP14P60CertificateToolStripMenuItem, Me.P35SummaryToolStripMenuItem, Me.ElectronicP60ToolStripMenuItem2, Me.EOYDeclarationsToolStripMenuItem2, Me.mnuGlobalReportStatutoryPaymentsSummary})
        Me.mnuGlobaReports.SetIndex(Me._mnuGlobaReports_14, CType(14, Short))
        Me._mnuGlobaReports_14.Name = "_mnuGlobaReports_14"
        Me._mnuGlobaReports_14.Size = New System.Drawing.Size(215, 22)
        Me._mnuGlobaReports_14.Text = "Year End"
        Me.P60CertificatesToolStripMenuItem1.Name = "P60CertificatesToolStripMenuItem1"
        Me.P60CertificatesToolStripMenuItem1.Size = New System.Drawing.Size(231, 22)
        Me.P60CertificatesToolStripMenuItem1.Text = "P60 Certificates"
        Me.P60HandsealPS60ToolStripMenuItem.Name = "P60HandsealPS60ToolStripMenuItem"
        Me.P60HandsealPS60ToolStripMenuItem.Size = New System.Drawing.Size(231, 22)
        Me.P60HandsealPS60ToolStripMenuItem.Text = "P60 Handseal (PS60)"
        Me.P60PressureSealPS66ToolStripMenuItem.Name = "P60PressureSealPS66ToolStripMenuItem"
        Me.P60PressureSealPS66ToolStripMenuItem.Size = New System.Drawing.Size(231, 22)
        Me.P60PressureSealPS66ToolStripMenuItem.Text = "P60 Pressure Seal (PS66)"
        Me.P14P60CertificateToolStripMenuItem.Name = "P14P60CertificateToolStripMenuItem"
        Me.P14P60CertificateToolStripMenuItem.Size = New System.Drawing.Size(231, 22)
        Me.P14P60CertificateToolStripMenuItem.Text = "P&14/P60 Certificate"
        Me.P14P60CertificateToolStripMenuItem.Visible = False
        Me.DuplicateP14P60CertificateToolStripMenuItem.Name = "DuplicateP14P60CertificateToolStripMenuItem"
        Me.DuplicateP14P60CertificateToolStripMenuItem.Size = New System.Drawing.Size(231, 22)
        Me.DuplicateP14P60CertificateToolStripMenuItem.Text = "Duplicate P&14/P60 Certificate"
        Me.DuplicateP14P60CertificateToolStripMenuItem.Visible = False
        Me.P35SummaryToolStripMenuItem.Name = "P35SummaryToolStripMenuItem"
        Me.P35SummaryToolStripMenuItem.Size = New System.Drawing.Size(231, 22)
        Me.P35SummaryToolStripMenuItem.Text = "P35 Summary"
        Me.P35SummaryToolStripMenuItem.Visible = False
        Me.ElectronicP60ToolStripMenuItem2.Name = "ElectronicP60ToolStripMenuItem2"
        Me.ElectronicP60ToolStripMenuItem2.Size = New System.Drawing.Size(231, 22)
        Me.ElectronicP60ToolStripMenuItem2.Text = "Electronic P60"
        Me.EOYDeclarationsToolStripMenuItem2.Name = "EOYDeclarationsToolStripMenuItem2"
        Me.EOYDeclarationsToolStripMenuItem2.Size = New System.Drawing.Size(231, 22)
        Me.EOYDeclarationsToolStripMenuItem2.Text = "EOY Declarations"
        Me.mnuGlobalReportStatutoryPaymentsSummary.Name = "mnuGlobalReportStatutoryPaymentsSummary"
        Me.mnuGlobalReportStatutoryPaymentsSummary.Size = New System.Drawing.Size(231, 22)
        Me.mnuGlobalReportStatutoryPaymentsSummary.Text = "Statutory Payments Summary"
        Me.mnuGlobaReports.SetIndex(Me._mnuGlobaReports_23, CType(23, Short))
        Me._mnuGlobaReports_23.Name = "_mnuGlobaReports_23"
        Me._mnuGlobaReports_23.Size = New System.Drawing.Size(215, 22)
        Me._mnuGlobaReports_23.Text = "Company List"
        Me.mnuGlobaReports.SetIndex(Me._mnuGlobaReports_29, CType(29, Short))
        Me._mnuGlobaReports_29.Name = "_mnuGlobaReports_29"
        Me._mnuGlobaReports_29.Size = New System.Drawing.Size(215, 22)
        Me._mnuGlobaReports_29.Text = "&Clear Already Printed Flags"
        Me.mnuHelp.SetIndex(Me._mnuHelp_1, CType(1, Short))
        Me._mnuHelp_1.Name = "_mnuHelp_1"
        Me._mnuHelp_1.Size = New System.Drawing.Size(206, 22)
        Me._mnuHelp_1.Text = "&Tax Periods..."
        Me.mnuHelp.SetIndex(Me._mnuHelp_2, CType(2, Short))
        Me._mnuHelp_2.Name = "_mnuHelp_2"
        Me._mnuHelp_2.Size = New System.Drawing.Size(206, 22)
        Me._mnuHelp_2.Text = "&Rates..."
        Me.mnuHelp.SetIndex(Me._mnuHelp_4, CType(4, Short))
        Me._mnuHelp_4.Name = "_mnuHelp_4"
        Me._mnuHelp_4.Size = New System.Drawing.Size(206, 22)
        Me._mnuHelp_4.Text = "&Help Topics..."
        Me.mnuHelp.SetIndex(Me._mnuHelp_6, CType(6, Short))
        Me._mnuHelp_6.Name = "_mnuHelp_6"
        Me._mnuHelp_6.Size = New System.Drawing.Size(206, 22)
        Me._mnuHelp_6.Text = "&Support Website"
        Me.mnuHelp.SetIndex(Me._mnuHelp_7, CType(7, Short))
        Me._mnuHelp_7.Name = "_mnuHelp_7"
        Me._mnuHelp_7.Size = New System.Drawing.Size(206, 22)
        Me._mnuHelp_7.Text = "&Helpdesk Remote Access"
        Me.mnuHelp.SetIndex(Me._mnuHelp_8, CType(8, Short))
        Me._mnuHelp_8.Name = "_mnuHelp_8"
        Me._mnuHelp_8.Size = New System.Drawing.Size(206, 22)
        Me._mnuHelp_8.Text = "View Bulletins"
        Me._mnuHelp_8.Visible = False
        Me.mnuHelp.SetIndex(Me._mnuHelp_9, CType(9, Short))
        Me._mnuHelp_9.Name = "_mnuHelp_9"
        Me._mnuHelp_9.Size = New System.Drawing.Size(206, 22)
        Me._mnuHelp_9.Text = "Release &Notes..."
        Me.mnuHelp.SetIndex(Me._mnuHelp_10, CType(10, Short))
        Me._mnuHelp_10.Name = "_mnuHelp_10"
        Me._mnuHelp_10.Size = New System.Drawing.Size(206, 22)
        Me._mnuHelp_10.Text = "&About..."
        Me.mnuPopupEmployeePrintYearEnd.SetIndex(Me._mnuPopupEmployeePrintYearEnd_1, CType(1, Short))
        Me._mnuPopupEmployeePrintYearEnd_1.Name = "_mnuPopupEmployeePrintYearEnd_1"
        Me._mnuPopupEmployeePrintYearEnd_1.Size = New System.Drawing.Size(247, 22)
        Me._mnuPopupEmployeePrintYearEnd_1.Text = "P14/P60 Certificates"
        Me.mnuPopupEmployeePrintYearEnd.SetIndex(Me._mnuPopupEmployeePrintYearEnd_2, CType(2, Short))
        Me._mnuPopupEmployeePrintYearEnd_2.Name = "_mnuPopupEmployeePrintYearEnd_2"
        Me._mnuPopupEmployeePrintYearEnd_2.Size = New System.Drawing.Size(247, 22)
        Me._mnuPopupEmployeePrintYearEnd_2.Text = "&Duplicate P14/P60 Certificates..."
        Me.mnuPopupEmployeePrintYearEnd.SetIndex(Me._mnuPopupEmployeePrintYearEnd_3, CType(3, Short))
        Me._mnuPopupEmployeePrintYearEnd_3.Name = "_mnuPopupEmployeePrintYearEnd_3"
        Me._mnuPopupEmployeePrintYearEnd_3.Size = New System.Drawing.Size(247, 22)
        Me._mnuPopupEmployeePrintYearEnd_3.Text = "&P60 Certificates..."
        Me.mnuPopupEmployeePrintYearEnd.SetIndex(Me._mnuPopupEmployeePrintYearEnd_4, CType(4, Short))
        Me._mnuPopupEmployeePrintYearEnd_4.Name = "_mnuPopupEmployeePrintYearEnd_4"
        Me._mnuPopupEmployeePrintYearEnd_4.Size = New System.Drawing.Size(247, 22)
        Me._mnuPopupEmployeePrintYearEnd_4.Text = "P60 Pressure Seal"
        Me.mnuProExports.SetIndex(Me._mnuProExports_1, CType(1, Short))
        Me._mnuProExports_1.Name = "_mnuProExports_1"
        Me._mnuProExports_1.Size = New System.Drawing.Size(351, 22)
        Me._mnuProExports_1.Text = "&Pay Spreadsheet"
        Me.mnuProExports.SetIndex(Me._mnuProExports_2, CType(2, Short))
        Me._mnuProExports_2.Name = "_mnuProExports_2"
        Me._mnuProExports_2.Size = New System.Drawing.Size(351, 22)
        Me._mnuProExports_2.Text = "&Pension Year To Date Export"
        Me._mnuProExports_2.Visible = False
        Me.mnuProExports.SetIndex(Me._mnuProExports_3, CType(3, Short))
        Me._mnuProExports_3.Name = "_mnuProExports_3"
        Me._mnuProExports_3.Size = New System.Drawing.Size(351, 22)
        Me._mnuProExports_3.Text = "Pension Year to Date &Spreadsheet"
        Me.mnuProExports.SetIndex(Me._mnuProExports_4, CType(4, Short))
        Me._mnuProExports_4.Name = "_mnuProExports_4"
        Me._mnuProExports_4.Size = New System.Drawing.Size(351, 22)
        Me._mnuProExports_4.Text = "Employee Costs By Department (Spreadsheet Export)"
        Me.mnuProExports.SetIndex(Me._mnuProExports_5, CType(5, Short))
        Me._mnuProExports_5.Name = "_mnuProExports_5"
        Me._mnuProExports_5.Size = New System.Drawing.Size(351, 22)
        Me._mnuProExports_5.Text = "Pension Submission Export"
        Me.mnuProReports.SetIndex(Me._mnuProReports_1, CType(1, Short))
        Me._mnuProReports_1.Name = "_mnuProReports_1"
        Me._mnuProReports_1.Size = New System.Drawing.Size(270, 22)
        Me._mnuProReports_1.Text = "&Holiday Credits"
        Me.mnuProReports.SetIndex(Me._mnuProReports_2, CType(2, Short))
        Me._mnuProReports_2.Name = "_mnuProReports_2"
        Me._mnuProReports_2.Size = New System.Drawing.Size(270, 22)
        Me._mnuProReports_2.Text = "Detailed Holiday &Credits"
        Me.mnuProReports.SetIndex(Me._mnuProReports_3, CType(3, Short))
        Me._mnuProReports_3.Name = "_mnuProReports_3"
        Me._mnuProReports_3.Size = New System.Drawing.Size(270, 22)
        Me._mnuProReports_3.Text = "Holiday Credits Summary"
        Me.mnuProReports.SetIndex(Me._mnuProReports_5, CType(5, Short))
        Me._mnuProReports_5.Name = "_mnuProReports_5"
        Me._mnuProReports_5.Size = New System.Drawing.Size(270, 22)
        Me._mnuProReports_5.Text = "&Retention"
        Me.mnuProReports.SetIndex(Me._mnuProReports_6, CType(6, Short))
        Me._mnuProReports_6.Name = "_mnuProReports_6"
        Me._mnuProReports_6.Size = New System.Drawing.Size(270, 22)
        Me._mnuProReports_6.Text = "Retention &Details"
        Me.mnuProReports.SetIndex(Me._mnuProReports_7, CType(7, Short))
        Me._mnuProReports_7.Name = "_mnuProReports_7"
        Me._mnuProReports_7.Size = New System.Drawing.Size(270, 22)
        Me._mnuProReports_7.Text = "Retention &Summary"
        Me.mnuProReports.SetIndex(Me._mnuProReports_9, CType(9, Short))
        Me._mnuProReports_9.Name = "_mnuProReports_9"
        Me._mnuProReports_9.Size = New System.Drawing.Size(270, 22)
        Me._mnuProReports_9.Text = "Pension &Summary YTD"
        Me.mnuProReports.SetIndex(Me._mnuProReports_10, CType(10, Short))
        Me._mnuProReports_10.Name = "_mnuProReports_10"
        Me._mnuProReports_10.Size = New System.Drawing.Size(270, 22)
        Me._mnuProReports_10.Text = "&Reconciliation Report Div\Dept\Loc..."
        Me.mnuProReports.SetIndex(Me._mnuProReports_11, CType(11, Short))
        Me._mnuProReports_11.Name = "_mnuProReports_11"
        Me._mnuProReports_11.Size = New System.Drawing.Size(270, 22)
        Me._mnuProReports_11.Text = "&Payslips (Summary)..."
        Me.mnuProReports.SetIndex(Me._mnuProReports_13, CType(13, Short))
        Me._mnuProReports_13.Name = "_mnuProReports_13"
        Me._mnuProReports_13.Size = New System.Drawing.Size(270, 22)
        Me._mnuProReports_13.Text = "Department &Allocation by Employee"
        Me.mnuProReports.SetIndex(Me._mnuProReports_14, CType(14, Short))
        Me._mnuProReports_14.Name = "_mnuProReports_14"
        Me._mnuProReports_14.Size = New System.Drawing.Size(270, 22)
        Me._mnuProReports_14.Text = "&Department Costs by Total"
        Me.mnuProReports.SetIndex(Me._mnuProReports_15, CType(15, Short))
        Me._mnuProReports_15.Name = "_mnuProReports_15"
        Me._mnuProReports_15.Size = New System.Drawing.Size(270, 22)
        Me._mnuProReports_15.Text = "Employee Costing &Detail"
        Me.mnuProReports.SetIndex(Me._mnuProReports_16, CType(16, Short))
        Me._mnuProReports_16.Name = "_mnuProReports_16"
        Me._mnuProReports_16.Size = New System.Drawing.Size(270, 22)
        Me._mnuProReports_16.Text = "Employee Costing &Summary"
        Me.mnuProReports.SetIndex(Me._mnuProReports_18, CType(18, Short))
        Me._mnuProReports_18.Name = "_mnuProReports_18"
        Me._mnuProReports_18.Size = New System.Drawing.Size(270, 22)
        Me._mnuProReports_18.Text = "Employee Detail List"
        Me.mnuProReports.SetIndex(Me._mnuProReports_19, CType(19, Short))
        Me._mnuProReports_19.Name = "_mnuProReports_19"
        Me._mnuProReports_19.Size = New System.Drawing.Size(270, 22)
        Me._mnuProReports_19.Text = "&New Employees"
        Me.mnuProReports.SetIndex(Me._mnuProReports_20, CType(20, Short))
        Me._mnuProReports_20.Name = "_mnuProReports_20"
        Me._mnuProReports_20.Size = New System.Drawing.Size(270, 22)
        Me._mnuProReports_20.Text = "&New Employee Record Cards"
        Me.mnuProReports.SetIndex(Me._mnuProReports_21, CType(21, Short))
        Me._mnuProReports_21.Name = "_mnuProReports_21"
        Me._mnuProReports_21.Size = New System.Drawing.Size(270, 22)
        Me._mnuProReports_21.Text = "&Left Employee Record Cards"
        Me.mnuProReports.SetIndex(Me._mnuProReports_23, CType(23, Short))
        Me._mnuProReports_23.Name = "_mnuProReports_23"
        Me._mnuProReports_23.Size = New System.Drawing.Size(270, 22)
        Me._mnuProReports_23.Text = "&Average Hours"
        Me.mnuProReports.SetIndex(Me._mnuProReports_24, CType(24, Short))
        Me._mnuProReports_24.Name = "_mnuProReports_24"
        Me._mnuProReports_24.Size = New System.Drawing.Size(270, 22)
        Me._mnuProReports_24.Text = "&BACS Authorisation"
        Me.mnuProReports.SetIndex(Me._mnuProReports_25, CType(25, Short))
        Me._mnuProReports_25.Name = "_mnuProReports_25"
        Me._mnuProReports_25.Size = New System.Drawing.Size(270, 22)
        Me._mnuProReports_25.Text = "&Employee Address List"
        Me.mnuProReports.SetIndex(Me._mnuProReports_27, CType(27, Short))
        Me._mnuProReports_27.Name = "_mnuProReports_27"
        Me._mnuProReports_27.Size = New System.Drawing.Size(270, 22)
        Me._mnuProReports_27.Text = "User Defined Labels"
        Me.mnuProReports.SetIndex(Me._mnuProReports_28, CType(28, Short))
        Me._mnuProReports_28.Name = "_mnuProReports_28"
        Me._mnuProReports_28.Size = New System.Drawing.Size(270, 22)
        Me._mnuProReports_28.Text = "Job Costing"
        Me.mnuReportPayandBillReports.SetIndex(Me._mnuReportPayandBillReports_1, CType(1, Short))
        Me._mnuReportPayandBillReports_1.Name = "_mnuReportPayandBillReports_1"
        Me._mnuReportPayandBillReports_1.Size = New System.Drawing.Size(122, 22)
        Me._mnuReportPayandBillReports_1.Text = "Invoice"
        Me.mnuReportPayandBillReports.SetIndex(Me._mnuReportPayandBillReports_2, CType(2, Short))
        Me._mnuReportPayandBillReports_2.Name = "_mnuReportPayandBillReports_2"
        Me._mnuReportPayandBillReports_2.Size = New System.Drawing.Size(122, 22)
        Me._mnuReportPayandBillReports_2.Text = "Schedule"
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileMenu, Me.mnuCompanyMenu, Me.mnuBureau, Me.mnuEmployee, Me.mnuAutoEnrolmentMain, Me.mnuReports, Me.mnuAdminFBI, Me.mnuInvoicing, Me.mnuCalculator, Me.mnuAdminMenu, Me.mnuSettings, Me.mnuHelpmnu, Me.mnuPopupEmployeeold})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(989, 24)
        Me.MainMenu1.TabIndex = 1
        Me.mnuFileMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MyActivitiesToolStripMenuItem, Me.mnuFilePrinterSetup, Me.mnuFilePageSetup, Me._mnuFile_3, Me.mnuFileExit})
        Me.mnuFileMenu.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.mnuFileMenu.Name = "mnuFileMenu"
        Me.mnuFileMenu.Size = New System.Drawing.Size(37, 20)
        Me.mnuFileMenu.Text = "&File"
        Me.MyActivitiesToolStripMenuItem.Name = "MyActivitiesToolStripMenuItem"
        Me.MyActivitiesToolStripMenuItem.Size = New System.Drawing.Size(142, 22)
        Me.MyActivitiesToolStripMenuItem.Text = "My Activities"
        Me.mnuFilePrinterSetup.Name = "mnuFilePrinterSetup"
        Me.mnuFilePrinterSetup.Size = New System.Drawing.Size(142, 22)
        Me.mnuFilePrinterSetup.Text = "&Printer Setup"
        Me.mnuFilePageSetup.Name = "mnuFilePageSetup"
        Me.mnuFilePageSetup.Size = New System.Drawing.Size(142, 22)
        Me.mnuFilePageSetup.Text = "Page Setup"
        Me._mnuFile_3.Name = "_mnuFile_3"
        Me._mnuFile_3.Size = New System.Drawing.Size(139, 6)
        Me.mnuFileExit.Name = "mnuFileExit"
        Me.mnuFileExit.Size = New System.Drawing.Size(142, 22)
        Me.mnuFileExit.Text = "E&xit"
        Me.mnuCompanyMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._mnuCompany_1, Me.mnuCompanyBroughtForward, Me.ToolStripMenuItem15, Me.mnuManageContacts, Me.mnuCompanyEmailMessageManagement, Me._mnuCompany_2, Me._mnuCompany_3, Me._mnuCompany_4, Me._mnuCompany_5, Me._mnuCompany_6, Me._mnuCompany_7, Me._mnuCompany_8, Me._mnuCompany_9, Me._mnuCompany_10, Me._mnuCompany_11, Me._mnuCompany_12, Me._mnuCompany_13, Me._mnuCompany_14, Me.BackProcessCompanyToolStripMenuItem, Me._mnuCompany_15, Me._mnuCompany_16, Me._mnuCompany_21, Me.mnuBureauSetup, Me._mnuCompany_23, Me._mnuCompany_24, Me._mnuCompany_25, Me._mnuCompany_26, Me._mnuCompany_27, Me._mnuCompany_28, Me._mnuCompany_29, Me._mnuCompany_30, Me._mnuCompany_31, Me.mnuCompanySubmitRTIFPS, Me.ToolStripSeparator17, Me.GenderPayGapToolStripMenuItem})
        Me.mnuCompanyMenu.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.mnuCompanyMenu.Name = "mnuCompanyMenu"
        Me.mnuCompanyMenu.Size = New System.Drawing.Size(71, 20)
        Me.mnuCompanyMenu.Text = "&Company"
        Me.mnuCompanyBroughtForward.Name = "mnuCompanyBroughtForward"
        Me.mnuCompanyBroughtForward.Size = New System.Drawing.Size(314, 22)
        Me.mnuCompanyBroughtForward.Text = "Company Brought Forward"
        Me.ToolStripMenuItem15.Name = "ToolStripMenuItem15"
        Me.ToolStripMenuItem15.Size = New System.Drawing.Size(314, 22)
        Me.ToolStripMenuItem15.Text = "Manage Company Account Logins"
        Me.mnuManageContacts.Name = "mnuManageContacts"
        Me.mnuManageContacts.Size = New System.Drawing.Size(314, 22)
        Me.mnuManageContacts.Text = "Manage Contacts"
        Me.mnuCompanyEmailMessageManagement.Name = "mnuCompanyEmailMessageManagement"
        Me.mnuCompanyEmailMessageManagement.Size = New System.Drawing.Size(314, 22)
        Me.mnuCompanyEmailMessageManagement.Text = "Manage Company Email Messages"
        Me._mnuCompany_2.Name = "_mnuCompany_2"
        Me._mnuCompany_2.Size = New System.Drawing.Size(311, 6)
        Me._mnuCompany_4.Name = "_mnuCompany_4"
        Me._mnuCompany_4.Size = New System.Drawing.Size(311, 6)
        Me._mnuCompany_8.Name = "_mnuCompany_8"
        Me._mnuCompany_8.Size = New System.Drawing.Size(311, 6)
        Me._mnuCompany_10.Name = "_mnuCompany_10"
        Me._mnuCompany_10.Size = New System.Drawing.Size(311, 6)
        Me._mnuCompany_12.Name = "_mnuCompany_12"
        Me._mnuCompany_12.Size = New System.Drawing.Size(311, 6)
        Me.BackProcessCompanyToolStripMenuItem.Name = "BackProcessCompanyToolStripMenuItem"
        Me.BackProcessCompanyToolStripMenuItem.Size = New System.Drawing.Size(314, 22)
        Me.BackProcessCompanyToolStripMenuItem.Text = "Back Process Company"
        Me._mnuCompany_15.Name = "_mnuCompany_15"
        Me._mnuCompany_15.Size = New System.Drawing.Size(311, 6)
        Me._mnuCompany_21.Name = "_mnuCompany_21"
        Me._mnuCompany_21.Size = New System.Drawing.Size(311, 6)
        Me.mnuBureauSetup.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._mnuCompany_22, Me.ManageBureauAccountLoginsToolStripMenuItem})
        Me.mnuBureauSetup.Name = "mnuBureauSetup"
        Me.mnuBureauSetup.Size = New System.Drawing.Size(314, 22)
        Me.mnuBureauSetup.Text = "Bureau Setup"
        Me._mnuCompany_22.Name = "_mnuCompany_22"
        Me._mnuCompany_22.Size = New System.Drawing.Size(243, 22)
        Me._mnuCompany_22.Text = "Bureau &Details"
        Me.ManageBureauAccountLoginsToolStripMenuItem.Name = "ManageBureauAccountLoginsToolStripMenuItem"
        Me.ManageBureauAccountLoginsToolStripMenuItem.Size = New System.Drawing.Size(243, 22)
        Me.ManageBureauAccountLoginsToolStripMenuItem.Text = "Manage Bureau Account Logins"
        Me._mnuCompany_23.Name = "_mnuCompany_23"
        Me._mnuCompany_23.Size = New System.Drawing.Size(311, 6)
        Me._mnuCompany_26.Name = "_mnuCompany_26"
        Me._mnuCompany_26.Size = New System.Drawing.Size(311, 6)
        Me._mnuCompany_28.Name = "_mnuCompany_28"
        Me._mnuCompany_28.Size = New System.Drawing.Size(311, 6)
        Me._mnuCompany_31.Name = "_mnuCompany_31"
        Me._mnuCompany_31.Size = New System.Drawing.Size(311, 6)
        Me.mnuCompanySubmitRTIFPS.Name = "mnuCompanySubmitRTIFPS"
        Me.mnuCompanySubmitRTIFPS.Size = New System.Drawing.Size(314, 22)
        Me.mnuCompanySubmitRTIFPS.Text = "Submit RTI FPS"
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(311, 6)
        Me.GenderPayGapToolStripMenuItem.Name = "GenderPayGapToolStripMenuItem"
        Me.GenderPayGapToolStripMenuItem.Size = New System.Drawing.Size(314, 22)
        Me.GenderPayGapToolStripMenuItem.Text = "Gender Pay Gap"
        Me.mnuBureau.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._mnuBatchMaintenance_1, Me._mnuBatchMaintenance_2, Me._mnuBatchMaintenance_3, Me._mnuBatchMaintenance_4, Me._mnuBatchMaintenance_5, Me._mnuBatchMaintenance_6, Me._mnuBatchMaintenance_7, Me._mnuBatchMaintenance_8, Me._mnuBatchMaintenance_9, Me.NetsuiteToolStripMenuItem})
        Me.mnuBureau.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.mnuBureau.Name = "mnuBureau"
        Me.mnuBureau.Size = New System.Drawing.Size(123, 20)
        Me.mnuBureau.Text = "&Batch Management"
        Me.NetsuiteToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImportFromNetsuiteToolStripMenuItem, Me.ExportToNetsuiteToolStripMenuItem})
        Me.NetsuiteToolStripMenuItem.Name = "NetsuiteToolStripMenuItem"
        Me.NetsuiteToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.NetsuiteToolStripMenuItem.Text = "Netsuite"
        Me.ImportFromNetsuiteToolStripMenuItem.Name = "ImportFromNetsuiteToolStripMenuItem"
        Me.ImportFromNetsuiteToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.ImportFromNetsuiteToolStripMenuItem.Text = "Import from Netsuite"
        Me.ExportToNetsuiteToolStripMenuItem.Name = "ExportToNetsuiteToolStripMenuItem"
        Me.ExportToNetsuiteToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.ExportToNetsuiteToolStripMenuItem.Text = "Export to Netsuite"
        Me.mnuEmployee.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._mnuEmployeeMaintenance_1, Me._mnuEmployeeMaintenance_2, Me.EarlierYearUpdateToolStripMenuItem, Me._mnuEmployeeMaintenance_3, Me._mnuEmployeeMaintenance_4, Me.mnuEmployeeAbsence, Me._mnuEmployeeMaintenance_5, Me._mnuEmployeeMaintenance_6, Me._mnuEmployeeMaintenance_7, Me._mnuEmployeeMaintenance_8, Me._mnuEmployeeMaintenance_9, Me._mnuEmployeeMaintenance_10, Me._mnuEmployeeMaintenance_11, Me.ToolStripMenuItem10, Me.mnuEmployeePAYEDesktopViewer, Me._mnuEmployeeMaintenance_12, Me._mnuEmployeeMaintenance_13, Me._mnuEmployeeMaintenance_14, Me.mnuEmployeeImportHRToolkit, Me.ToolStripMenuItem11, Me.mnuEmployeeSubmitRTI})
        Me.mnuEmployee.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.mnuEmployee.Name = "mnuEmployee"
        Me.mnuEmployee.Size = New System.Drawing.Size(71, 20)
        Me.mnuEmployee.Text = "&Employee"
        Me.EarlierYearUpdateToolStripMenuItem.Name = "EarlierYearUpdateToolStripMenuItem"
        Me.EarlierYearUpdateToolStripMenuItem.Size = New System.Drawing.Size(316, 22)
        Me.EarlierYearUpdateToolStripMenuItem.Text = "Earlier Year Update..."
        Me._mnuEmployeeMaintenance_4.Name = "_mnuEmployeeMaintenance_4"
        Me._mnuEmployeeMaintenance_4.Size = New System.Drawing.Size(313, 6)
        Me.mnuEmployeeAbsence.Name = "mnuEmployeeAbsence"
        Me.mnuEmployeeAbsence.Size = New System.Drawing.Size(316, 22)
        Me.mnuEmployeeAbsence.Text = "Employee Absence"
        Me._mnuEmployeeMaintenance_6.Name = "_mnuEmployeeMaintenance_6"
        Me._mnuEmployeeMaintenance_6.Size = New System.Drawing.Size(313, 6)
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(313, 6)
        Me.mnuEmployeePAYEDesktopViewer.Name = "mnuEmployeePAYEDesktopViewer"
        Me.mnuEmployeePAYEDesktopViewer.Size = New System.Drawing.Size(316, 22)
        Me.mnuEmployeePAYEDesktopViewer.Text = "Update employees from PAYE Desktop Viewer"
        Me._mnuEmployeeMaintenance_12.Name = "_mnuEmployeeMaintenance_12"
        Me._mnuEmployeeMaintenance_12.Size = New System.Drawing.Size(313, 6)
        Me.mnuEmployeeImportHRToolkit.Name = "mnuEmployeeImportHRToolkit"
        Me.mnuEmployeeImportHRToolkit.Size = New System.Drawing.Size(316, 22)
        Me.mnuEmployeeImportHRToolkit.Text = "Update Employees from MyHRToolKit"
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(313, 6)
        Me.mnuEmployeeSubmitRTI.Name = "mnuEmployeeSubmitRTI"
        Me.mnuEmployeeSubmitRTI.Size = New System.Drawing.Size(316, 22)
        Me.mnuEmployeeSubmitRTI.Text = "Submit RTI FPS"
        Me.mnuAutoEnrolmentMain.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAutoEnrolmentControlCentre, Me.ToolStripSeparator14, Me.mnuPensionSchemeMaintenance, Me.UpliftPercentagesForToolStripMenuItem, Me.ToolStripSeparator5, Me.mnuAutoEnrolmentReports, Me.ExportsToolStripMenuItem, Me.ToolStripSeparator12, Me.mnuNESTSchemeSetup, Me.mnuNESTSubmissions, Me.ToolStripSeparator9, Me.mnuAECreatePensonSyncAccount, Me.mnuPensionSyncAdministration, Me.mnuAviva, Me.mnuAELegalAndGeneral, Me.mnuNOWPensions, Me.mnuAEPeoplesPension, Me.mnuAESmartPension, Me.ToolStripSeparator10, Me.mnuRetrievePendingSubmissions, Me.ToolStripSeparator11, Me.GlobalToolStripMenuItem, Me.ToolStripSeparatorAEReenrolment, Me.mnuReportsAESelectReEnrolment, Me.mnuAEHealthCheckToolStripMenuItem})
        Me.mnuAutoEnrolmentMain.Name = "mnuAutoEnrolmentMain"
        Me.mnuAutoEnrolmentMain.Size = New System.Drawing.Size(103, 20)
        Me.mnuAutoEnrolmentMain.Text = "Auto Enrolment"
        Me.mnuAutoEnrolmentControlCentre.Name = "mnuAutoEnrolmentControlCentre"
        Me.mnuAutoEnrolmentControlCentre.Size = New System.Drawing.Size(239, 22)
        Me.mnuAutoEnrolmentControlCentre.Text = "Auto Enrolment Control Centre"
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(236, 6)
        Me.mnuPensionSchemeMaintenance.Name = "mnuPensionSchemeMaintenance"
        Me.mnuPensionSchemeMaintenance.Size = New System.Drawing.Size(239, 22)
        Me.mnuPensionSchemeMaintenance.Text = "Pension Scheme Maintenance"
        Me.UpliftPercentagesForToolStripMenuItem.Name = "UpliftPercentagesForToolStripMenuItem"
        Me.UpliftPercentagesForToolStripMenuItem.Overflow = System.Windows.Forms.ToolStripItemOverflow.AsNeeded
        Me.UpliftPercentagesForToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        Me.UpliftPercentagesForToolStripMenuItem.Text = "Uplift AE Percentages"
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(236, 6)
        Me.mnuAutoEnrolmentReports.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAEPayPeriodActivity, Me.AEUpliftExceptionReportToolStripMenuItem, Me.ToolStripSeparator7, Me.PreStagingReportsToolStripMenuItem, Me.AutoEnrolmentLettersToolStripMenuItem, Me.PensionExportsToolStripMenuItem, Me.mnuAutoEnrolment_ElectronicSubmissions})
        Me.mnuAutoEnrolmentReports.Enabled = False
        Me.mnuAutoEnrolmentReports.Name = "mnuAutoEnrolmentReports"
        Me.mnuAutoEnrolmentReports.Size = New System.Drawing.Size(239, 22)
        Me.mnuAutoEnrolmentReports.Text = "Reports"
        Me.mnuAEPayPeriodActivity.Name = "mnuAEPayPeriodActivity"
        Me.mnuAEPayPeriodActivity.Size = New System.Drawing.Size(212, 22)
        Me.mnuAEPayPeriodActivity.Text = "Pay Period Activity"
        Me.AEUpliftExceptionReportToolStripMenuItem.Name = "AEUpliftExceptionReportToolStripMenuItem"
        Me.AEUpliftExceptionReportToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.AEUpliftExceptionReportToolStripMenuItem.Text = "AE Uplift Exception Report"
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(209, 6)
        Me.PreStagingReportsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEmployeeAssessment, Me.mnuPreStagingCostAnalysisToolStripMenuItem})
        Me.PreStagingReportsToolStripMenuItem.Name = "PreStagingReportsToolStripMenuItem"
        Me.PreStagingReportsToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.PreStagingReportsToolStripMenuItem.Text = "Pre-Staging Reports"
        Me.mnuEmployeeAssessment.Name = "mnuEmployeeAssessment"
        Me.mnuEmployeeAssessment.Size = New System.Drawing.Size(191, 22)
        Me.mnuEmployeeAssessment.Text = "Employee Assessment"
        Me.mnuPreStagingCostAnalysisToolStripMenuItem.Name = "mnuPreStagingCostAnalysisToolStripMenuItem"
        Me.mnuPreStagingCostAnalysisToolStripMenuItem.Size = New System.Drawing.Size(191, 22)
        Me.mnuPreStagingCostAnalysisToolStripMenuItem.Text = "Cost Analysis"
        Me.AutoEnrolmentLettersToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PostponementToolStripMenuItem, Me.NonPostponementToolStripMenuItem})
        Me.AutoEnrolmentLettersToolStripMenuItem.Name = "AutoEnrolmentLettersToolStripMenuItem"
        Me.AutoEnrolmentLettersToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.AutoEnrolmentLettersToolStripMenuItem.Text = "Employee Letters "
        Me.PostponementToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GeneralNoticeALetter1ToolStripMenuItem, Me.Letter1PostponementToolStripMenuItem, Me.Letter216thBirthdayToolStripMenuItem})
        Me.PostponementToolStripMenuItem.Name = "PostponementToolStripMenuItem"
        Me.PostponementToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.PostponementToolStripMenuItem.Text = "Postponement"
        Me.GeneralNoticeALetter1ToolStripMenuItem.Name = "GeneralNoticeALetter1ToolStripMenuItem"
        Me.GeneralNoticeALetter1ToolStripMenuItem.Size = New System.Drawing.Size(286, 22)
        Me.GeneralNoticeALetter1ToolStripMenuItem.Text = "General Notice A"
        Me.Letter1PostponementToolStripMenuItem.Name = "Letter1PostponementToolStripMenuItem"
        Me.Letter1PostponementToolStripMenuItem.Size = New System.Drawing.Size(286, 22)
        Me.Letter1PostponementToolStripMenuItem.Text = "Enrolment Letter (Letter 1)"
        Me.Letter216thBirthdayToolStripMenuItem.Name = "Letter216thBirthdayToolStripMenuItem"
        Me.Letter216thBirthdayToolStripMenuItem.Size = New System.Drawing.Size(286, 22)
        Me.Letter216thBirthdayToolStripMenuItem.Text = "Eligibility Letter (Letter 2 - 16th Birthday)"
        Me.NonPostponementToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuLetter1NonPostponementToolStripMenuItem, Me.mnuLetter2NonPostponement, Me.mnuLetter3NonPostponement, Me.mnuAELetter4})
        Me.NonPostponementToolStripMenuItem.Name = "NonPostponementToolStripMenuItem"
        Me.NonPostponementToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.NonPostponementToolStripMenuItem.Text = "Non-Postponement"
        Me.mnuLetter1NonPostponementToolStripMenuItem.Name = "mnuLetter1NonPostponementToolStripMenuItem"
        Me.mnuLetter1NonPostponementToolStripMenuItem.Size = New System.Drawing.Size(312, 22)
        Me.mnuLetter1NonPostponementToolStripMenuItem.Text = "Enrolment Letter (Letter 1)"
        Me.mnuLetter2NonPostponement.Name = "mnuLetter2NonPostponement"
        Me.mnuLetter2NonPostponement.Size = New System.Drawing.Size(312, 22)
        Me.mnuLetter2NonPostponement.Text = "Non-Eligible Jobholder Letter (Letter 2)"
        Me.mnuLetter3NonPostponement.Name = "mnuLetter3NonPostponement"
        Me.mnuLetter3NonPostponement.Size = New System.Drawing.Size(312, 22)
        Me.mnuLetter3NonPostponement.Text = "Entitled Worker (Letter 3)"
        Me.mnuAELetter4.Name = "mnuAELetter4"
        Me.mnuAELetter4.Size = New System.Drawing.Size(312, 22)
        Me.mnuAELetter4.Text = "Existing Scheme Membership Letter (Letter 4)"
        Me.PensionExportsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CreateEditPensionFileToolStripMenuItem, Me.OtherPensionFilesToolStripMenuItem, Me.ToolStripMenuItem14, Me.NESTToolStripMenuItem, Me.NOWToolStripMenuItem, Me.ExportPeoplesPensionToolStripMenuItem})
        Me.PensionExportsToolStripMenuItem.Name = "PensionExportsToolStripMenuItem"
        Me.PensionExportsToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.PensionExportsToolStripMenuItem.Text = "Pension Exports"
        Me.CreateEditPensionFileToolStripMenuItem.Name = "CreateEditPensionFileToolStripMenuItem"
        Me.CreateEditPensionFileToolStripMenuItem.Size = New System.Drawing.Size(254, 22)
        Me.CreateEditPensionFileToolStripMenuItem.Text = "Create/Edit Pension Definition File"
        Me.OtherPensionFilesToolStripMenuItem.Name = "OtherPensionFilesToolStripMenuItem"
        Me.OtherPensionFilesToolStripMenuItem.Size = New System.Drawing.Size(254, 22)
        Me.OtherPensionFilesToolStripMenuItem.Text = "Export My Pension files"
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        Me.ToolStripMenuItem14.Size = New System.Drawing.Size(251, 6)
        Me.NESTToolStripMenuItem.Name = "NESTToolStripMenuItem"
        Me.NESTToolStripMenuItem.Size = New System.Drawing.Size(254, 22)
        Me.NESTToolStripMenuItem.Text = "Export NEST Pension file"
        Me.NOWToolStripMenuItem.Name = "NOWToolStripMenuItem"
        Me.NOWToolStripMenuItem.Size = New System.Drawing.Size(254, 22)
        Me.NOWToolStripMenuItem.Text = "Export NOW Pension file"
        Me.ExportPeoplesPensionToolStripMenuItem.Name = "ExportPeoplesPensionToolStripMenuItem"
        Me.ExportPeoplesPensionToolStripMenuItem.Size = New System.Drawing.Size(254, 22)
        Me.ExportPeoplesPensionToolStripMenuItem.Text = "Export People's Pension file"
        Me.mnuAutoEnrolment_ElectronicSubmissions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAutoEnrolment_ElectronicSubmissions_GenLife})
        Me.mnuAutoEnrolment_ElectronicSubmissions.Name = "mnuAutoEnrolment_ElectronicSubmissions"
        Me.mnuAutoEnrolment_ElectronicSubmissions.Size = New System.Drawing.Size(212, 22)
        Me.mnuAutoEnrolment_ElectronicSubmissions.Text = "Electronic Submissions"
        Me.mnuAutoEnrolment_ElectronicSubmissions_GenLife.Name = "mnuAutoEnrolment_ElectronicSubmissions_GenLife"
        Me.mnuAutoEnrolment_ElectronicSubmissions_GenLife.Size = New System.Drawing.Size(117, 22)
        Me.mnuAutoEnrolment_ElectronicSubmissions_GenLife.Text = "GenLife "
        Me.ExportsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPeoplesPensionCSVExport, Me.StandardLifeToolStripMenuItem, Me.ScottishWidowsToolStripMenuItem})
        Me.ExportsToolStripMenuItem.Name = "ExportsToolStripMenuItem"
        Me.ExportsToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        Me.ExportsToolStripMenuItem.Text = "Exports"
        Me.mnuPeoplesPensionCSVExport.Name = "mnuPeoplesPensionCSVExport"
        Me.mnuPeoplesPensionCSVExport.Size = New System.Drawing.Size(163, 22)
        Me.mnuPeoplesPensionCSVExport.Text = "People's Pension"
        Me.StandardLifeToolStripMenuItem.Name = "StandardLifeToolStripMenuItem"
    End Sub

End Class
