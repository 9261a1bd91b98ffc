Partial Class frmMDI
    Inherits System.Windows.Forms.Form

    Friend WithEvents btnStart As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnPayroll As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnActivities As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuManageContacts As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEmployeeAbsence As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CheckHolidayCreditsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPensionSyncAdministration As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOpenPensionSyncAdmin As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ResubmitAllPensionSyncScopeToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCompanyInvoicingWizard As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuManagePriceLists As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuReportPayPeriodNewHMRCRemittanceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNOWPensions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SubmitMembersContributionsToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RetrieveWorkerChangesToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCompanyBroughtForward As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAutoEnrolmentReports As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAEPayPeriodActivity As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PreStagingReportsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEmployeeAssessment As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPreStagingCostAnalysisToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AutoEnrolmentLettersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PostponementToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GeneralNoticeALetter1ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Letter1PostponementToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Letter216thBirthdayToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NonPostponementToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLetter1NonPostponementToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLetter2NonPostponement As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLetter3NonPostponement As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAELetter4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PensionExportsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CreateEditPensionFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OtherPensionFilesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents NESTToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NOWToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportPeoplesPensionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAutoEnrolment_ElectronicSubmissions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAutoEnrolment_ElectronicSubmissions_GenLife As System.Windows.Forms.ToolStripMenuItem
End Class
