Partial Class frmMDI
    Inherits System.Windows.Forms.Form

    Friend WithEvents GalraliaDatabaseSetupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFilePrinterSetup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VersionResponderProxySettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuReportsPayperiodRemittanceadviceExportMBSJournals As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportJournalsToMBSToolStripMenuItem As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuReportsPayperiodExportJournals As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PayslipsToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PayslipsNotYetEmailedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents P11DeductionSheetComboToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents P11DeductionSheetNIToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents P11DeductionSheetTaxToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents P11ComboExportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents P60CertificatesToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EmployeeListToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EmployeeDetailsSpreadsheetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EmployeeYTDExportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewEmployeesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents P60HandsealPS60ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents P60PressureSealPS66ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents P14P60CertificateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PayrollSummaryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CompanyDivDepLocTotalsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PayslipSummaryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BACSListToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EmployerLiabilityToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PaySpreadsheetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DuplicateP14P60CertificateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFilePageSetup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HMRCRemittanceAdviceToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents P451LeaversCertificateToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StartDocumentsNotReceivedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEmployeePAYEDesktopViewer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ElectronicP60ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
