Partial Class frmMDI
    Inherits System.Windows.Forms.Form

    Friend WithEvents P60HandsealToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ElectronicP60ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents P45PlainPaperToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EmployeeEfilingDetailsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PDVChangesToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents P35SummaryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CMECReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAdminExportHRToolkit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEmployeeImportHRToolkit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NotifyNullReturnToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HMRCPaymentsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetIrregularPaymentToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetCompaniesToRTIEnabledToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetNumberOfNormalHoursWorkedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRTIDataCheckToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPopupPaySpreadsheet As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStatusRTIFullPaymentSubmissionsFPS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStatusRTIEmployerPaymentSubmissionsEPS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _mnuCompany_31 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuCompanySubmitRTIFPS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuEmployeeSubmitRTI As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPopupEmployeeSubmitRTI As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPopupSubmitRTI As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ElectronicP60ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFBIRTIDataCheck As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents QuarterlyTaxReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PayHMRCByCreditCardToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFBIGlobalRTI As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFBIGlobalRTIFPS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFBIGlobalRTIEPS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NetsuiteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportFromNetsuiteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportToNetsuiteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RTILogReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
