Partial Class frmMDI
    Inherits System.Windows.Forms.Form

    Friend WithEvents mnuGlobalReportStatutoryPaymentsSummary As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetOldPayrollIDFlagToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Cachedrptbacslist21 As Cachedrptbacslist2

    Friend WithEvents SummaryOfPaymentsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RTIToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BulkEYUToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CreateNILFPSToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGlobalAutomatedReports As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGlobalAutomatedReportsSetup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetQTACSystemDateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRTIDeclarationsStatus As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuReportsPayPeriodEmailPayslips As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RTIFPSSubmissionDetailToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SuppressEOYDeclarationsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSettings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPortalSettings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGlobalAutomatedReportsProcess As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAutoEnrolmentMain As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuNESTSchemeSetup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPensionSchemeMaintenance As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNESTSubmissions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNESTEnrolWorkers As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNESTContributions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRetrievePendingSubmissions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EmployerSetupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuRetrieveNESTSetup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RetrieveOptoutsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PayslipCountExportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RetrieveCeasedContributionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RetrieveContributionSchedulesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNESTApproveForPayment As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RetrieveAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MyActivitiesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UnsetEAForSingleDirectorsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAECreatePensonSyncAccount As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAELegalAndGeneral As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuCreatePensionScheme As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAELegalAndGeneralNewMembers As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAELegalAndGeneralContributions As System.Windows.Forms.ToolStripMenuItem
End Class
