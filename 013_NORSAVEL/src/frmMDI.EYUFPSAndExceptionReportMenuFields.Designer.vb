Partial Class frmMDI
    Inherits System.Windows.Forms.Form

    Friend WithEvents ExportPayrollJournalsToMBSToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ExportJournalsToSage50AccountsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AutoEnrolmentHistoryToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents HMRCPaymentsExportToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents UserOptionsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SetHMRCPaymentFrequencyToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents mnuFBIGlobalRTIQuerySubmissionStatus As ToolStripMenuItem
    Friend WithEvents mnuHMRCPayrollIDToStaffNumber As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem13 As ToolStripSeparator
    Friend WithEvents mnuReportsRTISubmissions As ToolStripMenuItem
    Friend WithEvents mnuReportRTIEPSSubmissions As ToolStripMenuItem
    Friend WithEvents mnuAdminEPSPayrollStatusReport As ToolStripMenuItem
    Friend WithEvents EmployeeNVRStatusToolStripMenuItem As ToolStripMenuItem
    Public WithEvents mnuProException As ToolStripMenuItem
    Public WithEvents mnuProTaxCodeException As ToolStripMenuItem
    Public WithEvents _mnuGlobalExceptionReports_2 As ToolStripMenuItem
    Public WithEvents _mnuGlobalExceptionReports_3 As ToolStripMenuItem
    Public WithEvents _mnuGlobalExceptionReports_4 As ToolStripMenuItem
    Public WithEvents _mnuGlobalExceptionReports_5 As ToolStripMenuItem
    Friend WithEvents mnuAdminEmailMessageMaintenance As ToolStripMenuItem
    Friend WithEvents FPSSubmissionsDueToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents EOYDeclarationsToolStripMenuItem2 As ToolStripMenuItem
    Friend WithEvents EOYDeclarationsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents EOYDeclarationsToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents EarlierYearUpdateToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents EYUTotalsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents EYUTotalsToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents IrregularPaymentToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents IrregularPaymentToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents CompanyImportFromFPSXMLToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CompanyImportFromFPSXMLToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents CreatedLiabilitySpreadsheetFromFPSToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ResubmitFPSToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents SetEmploymentAllowanceToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BeneficiaryMaintenanceToolStripMenuItem As ToolStripMenuItem
End Class
