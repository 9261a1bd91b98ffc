Partial Class frmMDI
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Me.StandardLifeToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.StandardLifeToolStripMenuItem.Text = "Standard Life"
        '
        'ScottishWidowsToolStripMenuItem
        '
        Me.ScottishWidowsToolStripMenuItem.Name = "ScottishWidowsToolStripMenuItem"
        Me.ScottishWidowsToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.ScottishWidowsToolStripMenuItem.Text = "Scottish Widows"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(236, 6)
        '
        'mnuNESTSchemeSetup
        '
        Me.mnuNESTSchemeSetup.Name = "mnuNESTSchemeSetup"
        Me.mnuNESTSchemeSetup.Size = New System.Drawing.Size(239, 22)
        Me.mnuNESTSchemeSetup.Text = "NEST Scheme Setup"
        '
        'mnuNESTSubmissions
        '
        Me.mnuNESTSubmissions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EmployerSetupToolStripMenuItem, Me.mnuNESTEnrolWorkers, Me.mnuNESTContributions, Me.mnuNESTApproveForPayment, Me.ToolStripSeparator8, Me.mnuRetrieveNESTSetup, Me.RetrieveOptoutsToolStripMenuItem, Me.RetrieveCeasedContributionsToolStripMenuItem, Me.RetrieveContributionSchedulesToolStripMenuItem, Me.RetrieveAllToolStripMenuItem})
        Me.mnuNESTSubmissions.Name = "mnuNESTSubmissions"
        Me.mnuNESTSubmissions.Size = New System.Drawing.Size(239, 22)
        Me.mnuNESTSubmissions.Text = "NEST Submissions"
        '
        'EmployerSetupToolStripMenuItem
        '
        Me.EmployerSetupToolStripMenuItem.Name = "EmployerSetupToolStripMenuItem"
        Me.EmployerSetupToolStripMenuItem.Size = New System.Drawing.Size(243, 22)
        Me.EmployerSetupToolStripMenuItem.Text = "Employer Scheme Setup"
        '
        'mnuNESTEnrolWorkers
        '
        Me.mnuNESTEnrolWorkers.Name = "mnuNESTEnrolWorkers"
        Me.mnuNESTEnrolWorkers.Size = New System.Drawing.Size(243, 22)
        Me.mnuNESTEnrolWorkers.Text = "Enrol Workers (New Members)"
        '
        'mnuNESTContributions
        '
        Me.mnuNESTContributions.Name = "mnuNESTContributions"
        Me.mnuNESTContributions.Size = New System.Drawing.Size(243, 22)
        Me.mnuNESTContributions.Text = "Contributions for Pay Period"
        '
        'mnuNESTApproveForPayment
        '
        Me.mnuNESTApproveForPayment.Name = "mnuNESTApproveForPayment"
        Me.mnuNESTApproveForPayment.Size = New System.Drawing.Size(243, 22)
        Me.mnuNESTApproveForPayment.Text = "Approve for Payment"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(240, 6)
        '
        'mnuRetrieveNESTSetup
        '
        Me.mnuRetrieveNESTSetup.Name = "mnuRetrieveNESTSetup"
        Me.mnuRetrieveNESTSetup.Size = New System.Drawing.Size(243, 22)
        Me.mnuRetrieveNESTSetup.Text = "Retrieve NEST setup"
        '
        'RetrieveOptoutsToolStripMenuItem
        '
        Me.RetrieveOptoutsToolStripMenuItem.Name = "RetrieveOptoutsToolStripMenuItem"
        Me.RetrieveOptoutsToolStripMenuItem.Size = New System.Drawing.Size(243, 22)
        Me.RetrieveOptoutsToolStripMenuItem.Text = "Retrieve Opt-outs"
        '
        'RetrieveCeasedContributionsToolStripMenuItem
        '
        Me.RetrieveCeasedContributionsToolStripMenuItem.Name = "RetrieveCeasedContributionsToolStripMenuItem"
        Me.RetrieveCeasedContributionsToolStripMenuItem.Size = New System.Drawing.Size(243, 22)
        Me.RetrieveCeasedContributionsToolStripMenuItem.Text = "Retrieve Ceased Contributions"
        '
        'RetrieveContributionSchedulesToolStripMenuItem
        '
        Me.RetrieveContributionSchedulesToolStripMenuItem.Name = "RetrieveContributionSchedulesToolStripMenuItem"
        Me.RetrieveContributionSchedulesToolStripMenuItem.Size = New System.Drawing.Size(243, 22)
        Me.RetrieveContributionSchedulesToolStripMenuItem.Text = "Retrieve Contribution Schedules"
        '
        'RetrieveAllToolStripMenuItem
        '
        Me.RetrieveAllToolStripMenuItem.Name = "RetrieveAllToolStripMenuItem"
        Me.RetrieveAllToolStripMenuItem.Size = New System.Drawing.Size(243, 22)
        Me.RetrieveAllToolStripMenuItem.Text = "Retrieve All"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(236, 6)
        '
        'mnuAECreatePensonSyncAccount
        '
        Me.mnuAECreatePensonSyncAccount.Name = "mnuAECreatePensonSyncAccount"
        Me.mnuAECreatePensonSyncAccount.Size = New System.Drawing.Size(239, 22)
        Me.mnuAECreatePensonSyncAccount.Text = "Create PensionSync Account"
        '
        'mnuPensionSyncAdministration
        '
        Me.mnuPensionSyncAdministration.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuOpenPensionSyncAdmin, Me.ResubmitAllPensionSyncScopeToolStripMenuItem1})
        Me.mnuPensionSyncAdministration.Name = "mnuPensionSyncAdministration"
        Me.mnuPensionSyncAdministration.Size = New System.Drawing.Size(239, 22)
        Me.mnuPensionSyncAdministration.Text = "PensionSync Administration"
        '
        'mnuOpenPensionSyncAdmin
        '
        Me.mnuOpenPensionSyncAdmin.Name = "mnuOpenPensionSyncAdmin"
        Me.mnuOpenPensionSyncAdmin.Size = New System.Drawing.Size(246, 22)
        Me.mnuOpenPensionSyncAdmin.Text = "Open PensionSync Admin"
        '
        'ResubmitAllPensionSyncScopeToolStripMenuItem1
        '
        Me.ResubmitAllPensionSyncScopeToolStripMenuItem1.Name = "ResubmitAllPensionSyncScopeToolStripMenuItem1"
        Me.ResubmitAllPensionSyncScopeToolStripMenuItem1.Size = New System.Drawing.Size(246, 22)
        Me.ResubmitAllPensionSyncScopeToolStripMenuItem1.Text = "Resubmit All PensionSync Scope"
        '
        'mnuAviva
        '
        Me.mnuAviva.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAvivaSubmitNewMembers, Me.mnuAvivaSubmitContributions, Me.mnuAvivaRetrieveWorkerChanges})
        Me.mnuAviva.Name = "mnuAviva"
        Me.mnuAviva.Size = New System.Drawing.Size(239, 22)
        Me.mnuAviva.Text = "Aviva"
        '
        'mnuAvivaSubmitNewMembers
        '
        Me.mnuAvivaSubmitNewMembers.Name = "mnuAvivaSubmitNewMembers"
        Me.mnuAvivaSubmitNewMembers.Size = New System.Drawing.Size(206, 22)
        Me.mnuAvivaSubmitNewMembers.Text = "Submit New Members"
        '
        'mnuAvivaSubmitContributions
        '
        Me.mnuAvivaSubmitContributions.Name = "mnuAvivaSubmitContributions"
        Me.mnuAvivaSubmitContributions.Size = New System.Drawing.Size(206, 22)
        Me.mnuAvivaSubmitContributions.Text = "Submit Contributions"
        '
        'mnuAvivaRetrieveWorkerChanges
        '
        Me.mnuAvivaRetrieveWorkerChanges.Name = "mnuAvivaRetrieveWorkerChanges"
        Me.mnuAvivaRetrieveWorkerChanges.Size = New System.Drawing.Size(206, 22)
        Me.mnuAvivaRetrieveWorkerChanges.Text = "Retrieve Worker Changes"
        '
        'mnuAELegalAndGeneral
        '
        Me.mnuAELegalAndGeneral.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCreatePensionScheme, Me.mnuAELegalAndGeneralNewMembers, Me.mnuAELegalAndGeneralContributions, Me.mnuRetrieveWorkerChangesLegalAndGeneral})
        Me.mnuAELegalAndGeneral.Name = "mnuAELegalAndGeneral"
        Me.mnuAELegalAndGeneral.Size = New System.Drawing.Size(239, 22)
        Me.mnuAELegalAndGeneral.Text = "Legal && General"
        '
        'mnuCreatePensionScheme
        '
        Me.mnuCreatePensionScheme.Name = "mnuCreatePensionScheme"
        Me.mnuCreatePensionScheme.Size = New System.Drawing.Size(206, 22)
        Me.mnuCreatePensionScheme.Text = "Create Pension Scheme"
        '
        'mnuAELegalAndGeneralNewMembers
        '
        Me.mnuAELegalAndGeneralNewMembers.Name = "mnuAELegalAndGeneralNewMembers"
        Me.mnuAELegalAndGeneralNewMembers.Size = New System.Drawing.Size(206, 22)
        Me.mnuAELegalAndGeneralNewMembers.Text = "Submit New Members"
        '
        'mnuAELegalAndGeneralContributions
        '
        Me.mnuAELegalAndGeneralContributions.Name = "mnuAELegalAndGeneralContributions"
        Me.mnuAELegalAndGeneralContributions.Size = New System.Drawing.Size(206, 22)
        Me.mnuAELegalAndGeneralContributions.Text = "Submit Contributions"
        '
        'mnuRetrieveWorkerChangesLegalAndGeneral
        '
        Me.mnuRetrieveWorkerChangesLegalAndGeneral.Name = "mnuRetrieveWorkerChangesLegalAndGeneral"
        Me.mnuRetrieveWorkerChangesLegalAndGeneral.Size = New System.Drawing.Size(206, 22)
        Me.mnuRetrieveWorkerChangesLegalAndGeneral.Text = "Retrieve Worker Changes"
        '
        'mnuNOWPensions
        '
        Me.mnuNOWPensions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SubmitMembersContributionsToolStripMenuItem1, Me.RetrieveWorkerChangesToolStripMenuItem1})
        Me.mnuNOWPensions.Name = "mnuNOWPensions"
        Me.mnuNOWPensions.Size = New System.Drawing.Size(239, 22)
        Me.mnuNOWPensions.Text = "NOW:Pensions"
        '
        'SubmitMembersContributionsToolStripMenuItem1
        '
        Me.SubmitMembersContributionsToolStripMenuItem1.Name = "SubmitMembersContributionsToolStripMenuItem1"
        Me.SubmitMembersContributionsToolStripMenuItem1.Size = New System.Drawing.Size(254, 22)
        Me.SubmitMembersContributionsToolStripMenuItem1.Text = "Submit Members && Contributions"
        '
        'RetrieveWorkerChangesToolStripMenuItem1
        '
        Me.RetrieveWorkerChangesToolStripMenuItem1.Name = "RetrieveWorkerChangesToolStripMenuItem1"
        Me.RetrieveWorkerChangesToolStripMenuItem1.Size = New System.Drawing.Size(254, 22)
        Me.RetrieveWorkerChangesToolStripMenuItem1.Text = "Retrieve Worker Changes"
        '
        'mnuAEPeoplesPension
        '
        Me.mnuAEPeoplesPension.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAEPeoplesPensionMemAndConts, Me.mnuRetrieveWorkerChangesPeoplesPension})
        Me.mnuAEPeoplesPension.Name = "mnuAEPeoplesPension"
        Me.mnuAEPeoplesPension.Size = New System.Drawing.Size(239, 22)
        Me.mnuAEPeoplesPension.Text = "People's Pension"
        '
        'mnuAEPeoplesPensionMemAndConts
        '
        Me.mnuAEPeoplesPensionMemAndConts.Name = "mnuAEPeoplesPensionMemAndConts"
        Me.mnuAEPeoplesPensionMemAndConts.Size = New System.Drawing.Size(254, 22)
        Me.mnuAEPeoplesPensionMemAndConts.Text = "Submit Members && Contributions"
        '
        'mnuRetrieveWorkerChangesPeoplesPension
        '
        Me.mnuRetrieveWorkerChangesPeoplesPension.Name = "mnuRetrieveWorkerChangesPeoplesPension"
        Me.mnuRetrieveWorkerChangesPeoplesPension.Size = New System.Drawing.Size(254, 22)
        Me.mnuRetrieveWorkerChangesPeoplesPension.Text = "Retrieve Worker Changes"
        '
        'mnuAESmartPension
        '
        Me.mnuAESmartPension.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CreatePensionSchemeToolStripMenuItem, Me.SubmitMembersContributionsToolStripMenuItem, Me.RetrieveWorkerChangesToolStripMenuItem})
        Me.mnuAESmartPension.Name = "mnuAESmartPension"
        Me.mnuAESmartPension.Size = New System.Drawing.Size(239, 22)
        Me.mnuAESmartPension.Text = "Smart Pension"
        '
        'CreatePensionSchemeToolStripMenuItem
        '
        Me.CreatePensionSchemeToolStripMenuItem.Name = "CreatePensionSchemeToolStripMenuItem"
        Me.CreatePensionSchemeToolStripMenuItem.Size = New System.Drawing.Size(254, 22)
        Me.CreatePensionSchemeToolStripMenuItem.Text = "Create Pension Scheme"
        '
        'SubmitMembersContributionsToolStripMenuItem
        '
        Me.SubmitMembersContributionsToolStripMenuItem.Name = "SubmitMembersContributionsToolStripMenuItem"
        Me.SubmitMembersContributionsToolStripMenuItem.Size = New System.Drawing.Size(254, 22)
        Me.SubmitMembersContributionsToolStripMenuItem.Text = "Submit Members && Contributions"
        '
        'RetrieveWorkerChangesToolStripMenuItem
        '
        Me.RetrieveWorkerChangesToolStripMenuItem.Name = "RetrieveWorkerChangesToolStripMenuItem"
        Me.RetrieveWorkerChangesToolStripMenuItem.Size = New System.Drawing.Size(254, 22)
        Me.RetrieveWorkerChangesToolStripMenuItem.Text = "Retrieve Worker Changes"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(236, 6)
        '
        'mnuRetrievePendingSubmissions
        '
        Me.mnuRetrievePendingSubmissions.Name = "mnuRetrievePendingSubmissions"
        Me.mnuRetrievePendingSubmissions.Size = New System.Drawing.Size(239, 22)
        Me.mnuRetrievePendingSubmissions.Text = "Retrieve Pending Submissions"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(236, 6)
        '
        'GlobalToolStripMenuItem
        '
        Me.GlobalToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NestSubmissionsToolStripMenuItem})
        Me.GlobalToolStripMenuItem.Name = "GlobalToolStripMenuItem"
        Me.GlobalToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        Me.GlobalToolStripMenuItem.Text = "Global"
        '
        'NestSubmissionsToolStripMenuItem
        '
        Me.NestSubmissionsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAEGlobalEnrolWorkers, Me.mnuAEGlobalUpdateContributions, Me.ApproveForPaymentToolStripMenuItem, Me.RetrieveResponsesToolStripMenuItem})
        Me.NestSubmissionsToolStripMenuItem.Name = "NestSubmissionsToolStripMenuItem"
        Me.NestSubmissionsToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.NestSubmissionsToolStripMenuItem.Text = "Nest Submissions"
        '
        'mnuAEGlobalEnrolWorkers
        '
        Me.mnuAEGlobalEnrolWorkers.Name = "mnuAEGlobalEnrolWorkers"
        Me.mnuAEGlobalEnrolWorkers.Size = New System.Drawing.Size(188, 22)
        Me.mnuAEGlobalEnrolWorkers.Text = "Enrol Workers"
        '
        'mnuAEGlobalUpdateContributions
        '
        Me.mnuAEGlobalUpdateContributions.Name = "mnuAEGlobalUpdateContributions"
        Me.mnuAEGlobalUpdateContributions.Size = New System.Drawing.Size(188, 22)
        Me.mnuAEGlobalUpdateContributions.Text = "Update Contributions"
        '
        'ApproveForPaymentToolStripMenuItem
        '
        Me.ApproveForPaymentToolStripMenuItem.Name = "ApproveForPaymentToolStripMenuItem"
        Me.ApproveForPaymentToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.ApproveForPaymentToolStripMenuItem.Text = "Approve for Payment"
        '
        'RetrieveResponsesToolStripMenuItem
        '
        Me.RetrieveResponsesToolStripMenuItem.Name = "RetrieveResponsesToolStripMenuItem"
        Me.RetrieveResponsesToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.RetrieveResponsesToolStripMenuItem.Text = "Retrieve Responses"
        '
        'ToolStripSeparatorAEReenrolment
        '
        Me.ToolStripSeparatorAEReenrolment.Name = "ToolStripSeparatorAEReenrolment"
        Me.ToolStripSeparatorAEReenrolment.Size = New System.Drawing.Size(236, 6)
        Me.ToolStripSeparatorAEReenrolment.Visible = False
        '
        'mnuReportsAESelectReEnrolment
        '
        Me.mnuReportsAESelectReEnrolment.Name = "mnuReportsAESelectReEnrolment"
        Me.mnuReportsAESelectReEnrolment.Size = New System.Drawing.Size(239, 22)
        Me.mnuReportsAESelectReEnrolment.Text = "Select Re-Enrolment Date"
        Me.mnuReportsAESelectReEnrolment.Visible = False
        '
        'mnuAEHealthCheckToolStripMenuItem
        '
        Me.mnuAEHealthCheckToolStripMenuItem.Name = "mnuAEHealthCheckToolStripMenuItem"
        Me.mnuAEHealthCheckToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        Me.mnuAEHealthCheckToolStripMenuItem.Text = "AE Health Check"
        '
        'mnuReports
        '
        Me.mnuReports.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuReportsCompany, Me.mnuReportsEmployee, Me.mnuReportsPayperiod, Me.mnuReportsYearend, Me.mnuReportsSeparator0, Me.mnuBureauReports, Me.mnuReportsSeparator2, Me.mnuGlobalReportsMenu, Me.mnuReportsSeparator3, Me.mnuReportPayandBill, Me.mnuReportsSeparator1, Me.mnuReportsTaxtables})
        Me.mnuReports.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.mnuReports.Name = "mnuReports"
        Me.mnuReports.Size = New System.Drawing.Size(59, 20)
        Me.mnuReports.Text = "&Reports"
        '
        'mnuReportsCompany
        '
        Me.mnuReportsCompany.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuReportsCompanyCompany, Me.mnuReportsCompanySeparator0, Me.mnuReportsCompanyDepartment, Me.mnuReportsCompanyLocation, Me.mnuReportsCompanyDivision, Me.mnuReportsCompanyGLCode, Me.mnuReportsCompanyEmployeeStatus, Me.mnuReportsCompanyEmployeeList, Me.mnuReportsCompanySubcontratorDetails, Me.mnuReportsCompanySeparator1, Me.mnuReportsCompanyAddsanddeds, Me.mnuReportsCompanyPension, Me.mnuReportsCompanyAEOSummary, Me.mnuReportsCompanyDecrementingBalanceSummary, Me.mnuReportsCompanySeparator, Me.mnuReportsCompanyPayrates, Me.mnuReportsCompanyHolidayReport, Me.mnuReportsCompanyGLExport, Me.mnuReportsCompanySeparator2, Me.mnuReportsCompanyTaxNIYearToDate, Me.mnuReportsCompanyStatutoryYearToDate, Me.mnuReportsCompanyP45YearToDate, Me.mnuReportsCompanyTaxYearToDate, Me.mnuReportsCompanyNIYearToDate, Me.mnuReportsCompanyWFTCSLoanYearToDate, Me.mnuReportsCompanySeparator3, Me.mnuReportsCompanyHMRC, Me.EOYDeclarationsToolStripMenuItem, Me.IrregularPaymentToolStripMenuItem})
        Me.mnuReportsCompany.Name = "mnuReportsCompany"
        Me.mnuReportsCompany.Size = New System.Drawing.Size(152, 22)
        Me.mnuReportsCompany.Text = "&Company"
        '
        'mnuReportsCompanyCompany
        '
        Me.mnuReportsCompanyCompany.Name = "mnuReportsCompanyCompany"
        Me.mnuReportsCompanyCompany.Size = New System.Drawing.Size(247, 22)
        Me.mnuReportsCompanyCompany.Text = "&Company Details..."
        '
        'mnuReportsCompanySeparator0
        '
        Me.mnuReportsCompanySeparator0.Name = "mnuReportsCompanySeparator0"
        Me.mnuReportsCompanySeparator0.Size = New System.Drawing.Size(244, 6)
        '
        'mnuReportsCompanyDepartment
        '
        Me.mnuReportsCompanyDepartment.Name = "mnuReportsCompanyDepartment"
        Me.mnuReportsCompanyDepartment.Size = New System.Drawing.Size(247, 22)
        Me.mnuReportsCompanyDepartment.Text = "&Department List..."
        '
        'mnuReportsCompanyLocation
        '
        Me.mnuReportsCompanyLocation.Name = "mnuReportsCompanyLocation"
        Me.mnuReportsCompanyLocation.Size = New System.Drawing.Size(247, 22)
        Me.mnuReportsCompanyLocation.Text = "&Location List..."
        '
        'mnuReportsCompanyDivision
        '
        Me.mnuReportsCompanyDivision.Name = "mnuReportsCompanyDivision"
        Me.mnuReportsCompanyDivision.Size = New System.Drawing.Size(247, 22)
        Me.mnuReportsCompanyDivision.Text = "Di&vision List..."
        '
        'mnuReportsCompanyGLCode
        '
        Me.mnuReportsCompanyGLCode.Name = "mnuReportsCompanyGLCode"
        Me.mnuReportsCompanyGLCode.Size = New System.Drawing.Size(247, 22)
        Me.mnuReportsCompanyGLCode.Text = "&GL Code"
        '
        'mnuReportsCompanyEmployeeStatus
        '
        Me.mnuReportsCompanyEmployeeStatus.Name = "mnuReportsCompanyEmployeeStatus"
        Me.mnuReportsCompanyEmployeeStatus.Size = New System.Drawing.Size(247, 22)
        Me.mnuReportsCompanyEmployeeStatus.Text = "&Employee Status..."
        '
        'mnuReportsCompanyEmployeeList
        '
        Me.mnuReportsCompanyEmployeeList.Name = "mnuReportsCompanyEmployeeList"
        Me.mnuReportsCompanyEmployeeList.Size = New System.Drawing.Size(247, 22)
        Me.mnuReportsCompanyEmployeeList.Text = "Employee &List..."
        '
        'mnuReportsCompanySubcontratorDetails
        '
        Me.mnuReportsCompanySubcontratorDetails.Name = "mnuReportsCompanySubcontratorDetails"
        Me.mnuReportsCompanySubcontratorDetails.Size = New System.Drawing.Size(247, 22)
        Me.mnuReportsCompanySubcontratorDetails.Text = "&Subcontractor Details"
        '
        'mnuReportsCompanySeparator1
        '
        Me.mnuReportsCompanySeparator1.Name = "mnuReportsCompanySeparator1"
        Me.mnuReportsCompanySeparator1.Size = New System.Drawing.Size(244, 6)
        '
        'mnuReportsCompanyAddsanddeds
        '
        Me.mnuReportsCompanyAddsanddeds.Name = "mnuReportsCompanyAddsanddeds"
        Me.mnuReportsCompanyAddsanddeds.Size = New System.Drawing.Size(247, 22)
        Me.mnuReportsCompanyAddsanddeds.Text = "&Additions and Deductions..."
        '
        'mnuReportsCompanyPension
        '
        Me.mnuReportsCompanyPension.Name = "mnuReportsCompanyPension"
        Me.mnuReportsCompanyPension.Size = New System.Drawing.Size(247, 22)
        Me.mnuReportsCompanyPension.Text = "&Pension Fund List"
        '
        'mnuReportsCompanyAEOSummary
        '
        Me.mnuReportsCompanyAEOSummary.Name = "mnuReportsCompanyAEOSummary"
        Me.mnuReportsCompanyAEOSummary.Size = New System.Drawing.Size(247, 22)
        Me.mnuReportsCompanyAEOSummary.Text = "&AEO Summary"
        '
        'mnuReportsCompanyDecrementingBalanceSummary
        '
        Me.mnuReportsCompanyDecrementingBalanceSummary.Name = "mnuReportsCompanyDecrementingBalanceSummary"
        Me.mnuReportsCompanyDecrementingBalanceSummary.Size = New System.Drawing.Size(247, 22)
        Me.mnuReportsCompanyDecrementingBalanceSummary.Text = "Decrementing Balance &Summary"
        '
        'mnuReportsCompanySeparator
        '
        Me.mnuReportsCompanySeparator.Name = "mnuReportsCompanySeparator"
        Me.mnuReportsCompanySeparator.Size = New System.Drawing.Size(244, 6)
        '
        'mnuReportsCompanyPayrates
        '
        Me.mnuReportsCompanyPayrates.Name = "mnuReportsCompanyPayrates"
        Me.mnuReportsCompanyPayrates.Size = New System.Drawing.Size(247, 22)
        Me.mnuReportsCompanyPayrates.Text = "Pay Ra&tes"
        '
        'mnuReportsCompanyHolidayReport
        '
        Me.mnuReportsCompanyHolidayReport.Name = "mnuReportsCompanyHolidayReport"
        Me.mnuReportsCompanyHolidayReport.Size = New System.Drawing.Size(247, 22)
        Me.mnuReportsCompanyHolidayReport.Text = "&Holiday Report"
        '
        'mnuReportsCompanyGLExport
        '
        Me.mnuReportsCompanyGLExport.Name = "mnuReportsCompanyGLExport"
        Me.mnuReportsCompanyGLExport.Size = New System.Drawing.Size(247, 22)
        Me.mnuReportsCompanyGLExport.Text = "&GL Export"
        '
        'mnuReportsCompanySeparator2
        '
        Me.mnuReportsCompanySeparator2.Name = "mnuReportsCompanySeparator2"
        Me.mnuReportsCompanySeparator2.Size = New System.Drawing.Size(244, 6)
        '
        'mnuReportsCompanyTaxNIYearToDate
        '
        Me.mnuReportsCompanyTaxNIYearToDate.Name = "mnuReportsCompanyTaxNIYearToDate"
        Me.mnuReportsCompanyTaxNIYearToDate.Size = New System.Drawing.Size(247, 22)
        Me.mnuReportsCompanyTaxNIYearToDate.Text = "&Tax NI Year To Date"
        Me.mnuReportsCompanyTaxNIYearToDate.Visible = False
        '
        'mnuReportsCompanyStatutoryYearToDate
        '
        Me.mnuReportsCompanyStatutoryYearToDate.Name = "mnuReportsCompanyStatutoryYearToDate"
        Me.mnuReportsCompanyStatutoryYearToDate.Size = New System.Drawing.Size(247, 22)
        Me.mnuReportsCompanyStatutoryYearToDate.Text = "&Statutory Year To Date"
        '
        'mnuReportsCompanyP45YearToDate
        '
        Me.mnuReportsCompanyP45YearToDate.Name = "mnuReportsCompanyP45YearToDate"
        Me.mnuReportsCompanyP45YearToDate.Size = New System.Drawing.Size(247, 22)
        Me.mnuReportsCompanyP45YearToDate.Text = "&P45 NI Tax Year to Date"
        Me.mnuReportsCompanyP45YearToDate.Visible = False
        '
        'mnuReportsCompanyTaxYearToDate
        '
        Me.mnuReportsCompanyTaxYearToDate.Name = "mnuReportsCompanyTaxYearToDate"
        Me.mnuReportsCompanyTaxYearToDate.Size = New System.Drawing.Size(247, 22)
        Me.mnuReportsCompanyTaxYearToDate.Text = "&Tax Year To Date"
        '
        'mnuReportsCompanyNIYearToDate
        '
        Me.mnuReportsCompanyNIYearToDate.Name = "mnuReportsCompanyNIYearToDate"
        Me.mnuReportsCompanyNIYearToDate.Size = New System.Drawing.Size(247, 22)
        Me.mnuReportsCompanyNIYearToDate.Text = "&NI Year To Date"
        '
        'mnuReportsCompanyWFTCSLoanYearToDate
        '
        Me.mnuReportsCompanyWFTCSLoanYearToDate.Name = "mnuReportsCompanyWFTCSLoanYearToDate"
        Me.mnuReportsCompanyWFTCSLoanYearToDate.Size = New System.Drawing.Size(247, 22)
        Me.mnuReportsCompanyWFTCSLoanYearToDate.Text = "&Student Loan Year To Date"
        '
        'mnuReportsCompanySeparator3
        '
        Me.mnuReportsCompanySeparator3.Name = "mnuReportsCompanySeparator3"
        Me.mnuReportsCompanySeparator3.Size = New System.Drawing.Size(244, 6)
        '
        'mnuReportsCompanyHMRC
        '
        Me.mnuReportsCompanyHMRC.Name = "mnuReportsCompanyHMRC"
        Me.mnuReportsCompanyHMRC.Size = New System.Drawing.Size(247, 22)
        Me.mnuReportsCompanyHMRC.Text = "HMRC Compliance Export..."
        '
        'EOYDeclarationsToolStripMenuItem
        '
        Me.EOYDeclarationsToolStripMenuItem.Name = "EOYDeclarationsToolStripMenuItem"
        Me.EOYDeclarationsToolStripMenuItem.Size = New System.Drawing.Size(247, 22)
        Me.EOYDeclarationsToolStripMenuItem.Text = "EOY Declarations"
        '
        'IrregularPaymentToolStripMenuItem
        '
        Me.IrregularPaymentToolStripMenuItem.Name = "IrregularPaymentToolStripMenuItem"
        Me.IrregularPaymentToolStripMenuItem.Size = New System.Drawing.Size(247, 22)
        Me.IrregularPaymentToolStripMenuItem.Text = "Irregular Payment"
        '
        'mnuReportsEmployee
        '
        Me.mnuReportsEmployee.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuReportsEmployeeNewrecordcard, Me.mnuReportsEmployeeRecordcard, Me.mnuReportsEmployeeEmployeNotes, Me.mnuReportsEmployeeEmployeEmail, Me.mnuReportsEmployeeSeparator0, Me.mnuReportsPayHistory, Me.mnuReportsEmployeeCalculationaudit, Me.mnuReportsEmployeeSeparator1, Me.mnuReportsEmployeePayslips, Me.mnuReportsEmployeeSeparator2, Me.mnuReportsEmployeePayrolllabels38mm, Me.mnuReportsEmployeePayrolllabels46mm, Me.mnuReportsEmployeeSeparator3, Me.mnuReportsEmployeeP45, Me.mnuEmployeeP45PlainPaper, Me.mnuReportsEmployeeP45Starter, Me.mnuReportsEmployeeDeclaration, Me.mnuReportsEmployeeSeparator4, Me.mnuReportsEmployeeAddDedAnalysis, Me.mnuReportsEmployeeDetailedAEO, Me.mnuReportsEmployeeDetailedDecBalance, Me.mnuReportsEmployeeSeparator5, Me.mnuReportsEmployeeP11NIC, Me.mnuReportsEmployeeP11Tax, Me.mnuReportsEmployeeP11Combo, Me.mnuReportsEmployeeSeperator, Me.mnuReportsEmployeeAbsenceByDate, Me.mnuReportsEmployeeAbsenceByType, Me.PDVChangesToolStripMenuItem1, Me.mnuRTIDataCheckToolStripMenuItem, Me.EmployeeNVRStatusToolStripMenuItem})
        Me.mnuReportsEmployee.Name = "mnuReportsEmployee"
        Me.mnuReportsEmployee.Size = New System.Drawing.Size(152, 22)
        Me.mnuReportsEmployee.Text = "&Employee"
        '
        'mnuReportsEmployeeNewrecordcard
        '
        Me.mnuReportsEmployeeNewrecordcard.Name = "mnuReportsEmployeeNewrecordcard"
        Me.mnuReportsEmployeeNewrecordcard.Size = New System.Drawing.Size(279, 22)
        Me.mnuReportsEmployeeNewrecordcard.Text = "&New Record Card..."
        '
        'mnuReportsEmployeeRecordcard
        '
        Me.mnuReportsEmployeeRecordcard.Name = "mnuReportsEmployeeRecordcard"
        Me.mnuReportsEmployeeRecordcard.Size = New System.Drawing.Size(279, 22)
        Me.mnuReportsEmployeeRecordcard.Text = "&Record Card..."
        '
        'mnuReportsEmployeeEmployeNotes
        '
        Me.mnuReportsEmployeeEmployeNotes.Name = "mnuReportsEmployeeEmployeNotes"
        Me.mnuReportsEmployeeEmployeNotes.Size = New System.Drawing.Size(279, 22)
        Me.mnuReportsEmployeeEmployeNotes.Text = "&Employee Notes"
        '
        'mnuReportsEmployeeEmployeEmail
        '
        Me.mnuReportsEmployeeEmployeEmail.Name = "mnuReportsEmployeeEmployeEmail"
        Me.mnuReportsEmployeeEmployeEmail.Size = New System.Drawing.Size(279, 22)
        Me.mnuReportsEmployeeEmployeEmail.Text = "Employee &Email"
        '
        'mnuReportsEmployeeSeparator0
        '
        Me.mnuReportsEmployeeSeparator0.Name = "mnuReportsEmployeeSeparator0"
        Me.mnuReportsEmployeeSeparator0.Size = New System.Drawing.Size(276, 6)
        '
        'mnuReportsPayHistory
        '
        Me.mnuReportsPayHistory.Name = "mnuReportsPayHistory"
        Me.mnuReportsPayHistory.Size = New System.Drawing.Size(279, 22)
        Me.mnuReportsPayHistory.Text = "Pay &History"
        '
        'mnuReportsEmployeeCalculationaudit
        '
        Me.mnuReportsEmployeeCalculationaudit.Name = "mnuReportsEmployeeCalculationaudit"
        Me.mnuReportsEmployeeCalculationaudit.Size = New System.Drawing.Size(279, 22)
        Me.mnuReportsEmployeeCalculationaudit.Text = "Calculation &Audit..."
        '
        'mnuReportsEmployeeSeparator1
        '
        Me.mnuReportsEmployeeSeparator1.Name = "mnuReportsEmployeeSeparator1"
        Me.mnuReportsEmployeeSeparator1.Size = New System.Drawing.Size(276, 6)
        '
        'mnuReportsEmployeePayslips
        '
        Me.mnuReportsEmployeePayslips.Name = "mnuReportsEmployeePayslips"
        Me.mnuReportsEmployeePayslips.Size = New System.Drawing.Size(279, 22)
        Me.mnuReportsEmployeePayslips.Text = "&Payslips..."
        '
        'mnuReportsEmployeeSeparator2
        '
        Me.mnuReportsEmployeeSeparator2.Name = "mnuReportsEmployeeSeparator2"
        Me.mnuReportsEmployeeSeparator2.Size = New System.Drawing.Size(276, 6)
        '
        'mnuReportsEmployeePayrolllabels38mm
        '
        Me.mnuReportsEmployeePayrolllabels38mm.Name = "mnuReportsEmployeePayrolllabels38mm"
        Me.mnuReportsEmployeePayrolllabels38mm.Size = New System.Drawing.Size(279, 22)
        Me.mnuReportsEmployeePayrolllabels38mm.Text = "Payroll &Labels 63.5 x 38.1mm x 21"
        '
        'mnuReportsEmployeePayrolllabels46mm
        '
        Me.mnuReportsEmployeePayrolllabels46mm.Name = "mnuReportsEmployeePayrolllabels46mm"
        Me.mnuReportsEmployeePayrolllabels46mm.Size = New System.Drawing.Size(279, 22)
        Me.mnuReportsEmployeePayrolllabels46mm.Text = "Payroll &Labels 63.5 x 46.6mm x 18"
        '
        'mnuReportsEmployeeSeparator3
        '
        Me.mnuReportsEmployeeSeparator3.Name = "mnuReportsEmployeeSeparator3"
        Me.mnuReportsEmployeeSeparator3.Size = New System.Drawing.Size(276, 6)
        '
        'mnuReportsEmployeeP45
        '
        Me.mnuReportsEmployeeP45.Name = "mnuReportsEmployeeP45"
        Me.mnuReportsEmployeeP45.Size = New System.Drawing.Size(279, 22)
        Me.mnuReportsEmployeeP45.Text = "P&45(1) Leavers Certificate"
        '
        'mnuEmployeeP45PlainPaper
        '
        Me.mnuEmployeeP45PlainPaper.Name = "mnuEmployeeP45PlainPaper"
        Me.mnuEmployeeP45PlainPaper.Size = New System.Drawing.Size(279, 22)
        Me.mnuEmployeeP45PlainPaper.Text = "&P45 Plain Paper"
        '
        'mnuReportsEmployeeP45Starter
        '
        Me.mnuReportsEmployeeP45Starter.Name = "mnuReportsEmployeeP45Starter"
        Me.mnuReportsEmployeeP45Starter.Size = New System.Drawing.Size(279, 22)
        Me.mnuReportsEmployeeP45Starter.Text = "P45(3) &Starter"
        '
        'mnuReportsEmployeeDeclaration
        '
        Me.mnuReportsEmployeeDeclaration.Name = "mnuReportsEmployeeDeclaration"
        Me.mnuReportsEmployeeDeclaration.Size = New System.Drawing.Size(279, 22)
        Me.mnuReportsEmployeeDeclaration.Text = "P46 &Declaration"
        '
        'mnuReportsEmployeeSeparator4
        '
        Me.mnuReportsEmployeeSeparator4.Name = "mnuReportsEmployeeSeparator4"
        Me.mnuReportsEmployeeSeparator4.Size = New System.Drawing.Size(276, 6)
        '
        'mnuReportsEmployeeAddDedAnalysis
        '
        Me.mnuReportsEmployeeAddDedAnalysis.Name = "mnuReportsEmployeeAddDedAnalysis"
        Me.mnuReportsEmployeeAddDedAnalysis.Size = New System.Drawing.Size(279, 22)
        Me.mnuReportsEmployeeAddDedAnalysis.Text = "Employee Addition Deduction Analysis"
        '
        'mnuReportsEmployeeDetailedAEO
        '
        Me.mnuReportsEmployeeDetailedAEO.Name = "mnuReportsEmployeeDetailedAEO"
        Me.mnuReportsEmployeeDetailedAEO.Size = New System.Drawing.Size(279, 22)
        Me.mnuReportsEmployeeDetailedAEO.Text = "Detailed &AEO"
        '
        'mnuReportsEmployeeDetailedDecBalance
        '
        Me.mnuReportsEmployeeDetailedDecBalance.Name = "mnuReportsEmployeeDetailedDecBalance"
        Me.mnuReportsEmployeeDetailedDecBalance.Size = New System.Drawing.Size(279, 22)
        Me.mnuReportsEmployeeDetailedDecBalance.Text = "&Detailed Decrementing Balance"
        '
        'mnuReportsEmployeeSeparator5
        '
        Me.mnuReportsEmployeeSeparator5.Name = "mnuReportsEmployeeSeparator5"
        Me.mnuReportsEmployeeSeparator5.Size = New System.Drawing.Size(276, 6)
        '
        'mnuReportsEmployeeP11NIC
        '
        Me.mnuReportsEmployeeP11NIC.Name = "mnuReportsEmployeeP11NIC"
        Me.mnuReportsEmployeeP11NIC.Size = New System.Drawing.Size(279, 22)
        Me.mnuReportsEmployeeP11NIC.Text = "P&11 Deduction Sheet (NIC)..."
        '
        'mnuReportsEmployeeP11Tax
        '
        Me.mnuReportsEmployeeP11Tax.Name = "mnuReportsEmployeeP11Tax"
        Me.mnuReportsEmployeeP11Tax.Size = New System.Drawing.Size(279, 22)
        Me.mnuReportsEmployeeP11Tax.Text = "P&11 Deduction Sheet (Tax)..."
        '
        'mnuReportsEmployeeP11Combo
        '
        Me.mnuReportsEmployeeP11Combo.Name = "mnuReportsEmployeeP11Combo"
        Me.mnuReportsEmployeeP11Combo.Size = New System.Drawing.Size(279, 22)
        Me.mnuReportsEmployeeP11Combo.Text = "P&11 Deduction Sheet (Combo)..."
        '
        'mnuReportsEmployeeSeperator
        '
        Me.mnuReportsEmployeeSeperator.Name = "mnuReportsEmployeeSeperator"
        Me.mnuReportsEmployeeSeperator.Size = New System.Drawing.Size(276, 6)
        '
        'mnuReportsEmployeeAbsenceByDate
        '
        Me.mnuReportsEmployeeAbsenceByDate.Name = "mnuReportsEmployeeAbsenceByDate"
        Me.mnuReportsEmployeeAbsenceByDate.Size = New System.Drawing.Size(279, 22)
        Me.mnuReportsEmployeeAbsenceByDate.Text = "Employee A&bsence by Date"
        '
        'mnuReportsEmployeeAbsenceByType
        '
        Me.mnuReportsEmployeeAbsenceByType.Name = "mnuReportsEmployeeAbsenceByType"
        Me.mnuReportsEmployeeAbsenceByType.Size = New System.Drawing.Size(279, 22)
        Me.mnuReportsEmployeeAbsenceByType.Text = "Employee Absence by &Type"
        '
        'PDVChangesToolStripMenuItem1
        '
        Me.PDVChangesToolStripMenuItem1.Name = "PDVChangesToolStripMenuItem1"
        Me.PDVChangesToolStripMenuItem1.Size = New System.Drawing.Size(279, 22)
        Me.PDVChangesToolStripMenuItem1.Text = "PDV Changes"
        '
        'mnuRTIDataCheckToolStripMenuItem
        '
        Me.mnuRTIDataCheckToolStripMenuItem.Name = "mnuRTIDataCheckToolStripMenuItem"
        Me.mnuRTIDataCheckToolStripMenuItem.Size = New System.Drawing.Size(279, 22)
        Me.mnuRTIDataCheckToolStripMenuItem.Text = "RTI Data Check"
        '
        'EmployeeNVRStatusToolStripMenuItem
        '
        Me.EmployeeNVRStatusToolStripMenuItem.Name = "EmployeeNVRStatusToolStripMenuItem"
        Me.EmployeeNVRStatusToolStripMenuItem.Size = New System.Drawing.Size(279, 22)
        Me.EmployeeNVRStatusToolStripMenuItem.Text = "NVR Status"
        '
        'mnuReportsPayperiod
        '
        Me.mnuReportsPayperiod.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuReportsPayperiodPayslips, Me.mnuReportsPayPeriodEmailPayslips, Me.mnuReportsPayperiodSeparator0, Me.mnuReportsPayperiodPayrolllabels38mm, Me.mnuReportsPayperiodPayrolllabels, Me.mnuReportsPayperiodSeparator1, Me.mnuReportsPayperiodRemittanceadvice, Me.mnuReportsPayperiodSeparator2, Me.mnuReportsPayperiodPaymethod, Me.mnuReportsPayperiodSeparator3, Me.mnuReportsPayperiodAddsanddeds, Me.mnuReportsPayperiodSummary, Me.mnuReportsPayperiodDeplocdiv, Me.mnuReportsPayperiodGLReport, Me.mnuReportsPayperiodPensionSummary, Me.mnuReportsPayperiodPensionDetails, Me.mnuReportsPayperiodPaymentSummary, Me.MnuPayPeriodBenefitsInKindDetailToolStripMenuItem, Me.mnuPayPeriodBenefitsInKindSummaryToolStripMenuItem, Me.mnuReportsPayperiodSeparator4, Me.mnuReportsPayperiodPaymentList, Me.mnuReportsPayperiodAbsence, Me.mnuReportsPayperiodSeparator5, Me.mnuReportsPayperiodAutomatedReports, Me.mnuReportsPayperiodSeparator6, Me.mnuReportsPayperiodCISDedStat, Me.ExportJournalsToMBSToolStripMenuItem, Me.mnuReportsPayperiodExportJournals, Me.CMECReportToolStripMenuItem, Me.ToolStripMenuItem13, Me.mnuReportsRTISubmissions, Me.mnuReportRTIEPSSubmissions, Me.RTIFPSSubmissionDetailToolStripMenuItem, Me.ToolStripSeparator13, Me.mnuAutomatedReports2})
        Me.mnuReportsPayperiod.Name = "mnuReportsPayperiod"
        Me.mnuReportsPayperiod.Size = New System.Drawing.Size(152, 22)
        Me.mnuReportsPayperiod.Text = "Pay Period"
        '
        'mnuReportsPayperiodPayslips
        '
        Me.mnuReportsPayperiodPayslips.Name = "mnuReportsPayperiodPayslips"
        Me.mnuReportsPayperiodPayslips.Size = New System.Drawing.Size(266, 22)
        Me.mnuReportsPayperiodPayslips.Text = "&Payslips..."
        '
        'mnuReportsPayPeriodEmailPayslips
        '
        Me.mnuReportsPayPeriodEmailPayslips.Name = "mnuReportsPayPeriodEmailPayslips"
        Me.mnuReportsPayPeriodEmailPayslips.Size = New System.Drawing.Size(266, 22)
        Me.mnuReportsPayPeriodEmailPayslips.Text = "Email Payslips"
        '
        'mnuReportsPayperiodSeparator0
        '
        Me.mnuReportsPayperiodSeparator0.Name = "mnuReportsPayperiodSeparator0"
        Me.mnuReportsPayperiodSeparator0.Size = New System.Drawing.Size(263, 6)
        '
        'mnuReportsPayperiodPayrolllabels38mm
        '
        Me.mnuReportsPayperiodPayrolllabels38mm.Name = "mnuReportsPayperiodPayrolllabels38mm"
        Me.mnuReportsPayperiodPayrolllabels38mm.Size = New System.Drawing.Size(266, 22)
        Me.mnuReportsPayperiodPayrolllabels38mm.Text = "Payroll &Labels 63.5 x 38.1mm x 21"
        '
        'mnuReportsPayperiodPayrolllabels
        '
        Me.mnuReportsPayperiodPayrolllabels.Name = "mnuReportsPayperiodPayrolllabels"
        Me.mnuReportsPayperiodPayrolllabels.Size = New System.Drawing.Size(266, 22)
        Me.mnuReportsPayperiodPayrolllabels.Text = "Payroll &Labels 63.5 x 46.6mm x 18"
        '
        'mnuReportsPayperiodSeparator1
        '
        Me.mnuReportsPayperiodSeparator1.Name = "mnuReportsPayperiodSeparator1"
        Me.mnuReportsPayperiodSeparator1.Size = New System.Drawing.Size(263, 6)
        '
        'mnuReportsPayperiodRemittanceadvice
        '
        Me.mnuReportsPayperiodRemittanceadvice.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuReportsPayperiodRemittanceadviceEOYTotals, Me.mnuReportsPayperiodRemittanceadvicePrint, Me.mnuReportsPayperiodRemittanceadvicePAYIR, Me.mnuReportsPayperiodRemittanceadviceExportMBSJournals, Me.mnuReportPayPeriodNewHMRCRemittanceToolStripMenuItem})
        Me.mnuReportsPayperiodRemittanceadvice.Name = "mnuReportsPayperiodRemittanceadvice"
        Me.mnuReportsPayperiodRemittanceadvice.Size = New System.Drawing.Size(266, 22)
        Me.mnuReportsPayperiodRemittanceadvice.Text = "HMRC &Remittance Advice..."
        '
        'mnuReportsPayperiodRemittanceadviceEOYTotals
        '
        Me.mnuReportsPayperiodRemittanceadviceEOYTotals.Name = "mnuReportsPayperiodRemittanceadviceEOYTotals"
        Me.mnuReportsPayperiodRemittanceadviceEOYTotals.Size = New System.Drawing.Size(296, 22)
        Me.mnuReportsPayperiodRemittanceadviceEOYTotals.Text = "&Enter Funding and Payment Totals"
        '
        'mnuReportsPayperiodRemittanceadvicePrint
        '
        Me.mnuReportsPayperiodRemittanceadvicePrint.Name = "mnuReportsPayperiodRemittanceadvicePrint"
        Me.mnuReportsPayperiodRemittanceadvicePrint.Size = New System.Drawing.Size(296, 22)
        Me.mnuReportsPayperiodRemittanceadvicePrint.Text = "P32 Report"
        '
        'mnuReportsPayperiodRemittanceadvicePAYIR
        '
        Me.mnuReportsPayperiodRemittanceadvicePAYIR.Name = "mnuReportsPayperiodRemittanceadvicePAYIR"
        Me.mnuReportsPayperiodRemittanceadvicePAYIR.Size = New System.Drawing.Size(296, 22)
        Me.mnuReportsPayperiodRemittanceadvicePAYIR.Text = "&Pay HMRC by BACS"
        '
        'mnuReportsPayperiodRemittanceadviceExportMBSJournals
        '
        Me.mnuReportsPayperiodRemittanceadviceExportMBSJournals.Name = "mnuReportsPayperiodRemittanceadviceExportMBSJournals"
        Me.mnuReportsPayperiodRemittanceadviceExportMBSJournals.Size = New System.Drawing.Size(296, 22)
        Me.mnuReportsPayperiodRemittanceadviceExportMBSJournals.Text = "Export Statutory Recovery Journals to MBS"
        '
        'mnuReportPayPeriodNewHMRCRemittanceToolStripMenuItem
        '
        Me.mnuReportPayPeriodNewHMRCRemittanceToolStripMenuItem.Name = "mnuReportPayPeriodNewHMRCRemittanceToolStripMenuItem"
        Me.mnuReportPayPeriodNewHMRCRemittanceToolStripMenuItem.Size = New System.Drawing.Size(296, 22)
        Me.mnuReportPayPeriodNewHMRCRemittanceToolStripMenuItem.Text = "New HMRC Remittance"
        '
        'mnuReportsPayperiodSeparator2
        '
        Me.mnuReportsPayperiodSeparator2.Name = "mnuReportsPayperiodSeparator2"
        Me.mnuReportsPayperiodSeparator2.Size = New System.Drawing.Size(263, 6)
        '
        'mnuReportsPayperiodPaymethod
        '
        Me.mnuReportsPayperiodPaymethod.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuReportsPayperiodPaymethodChequeList, Me.mnuReportsPayperiodPaymethodSeparator1, Me.mnuReportsPayperiodPaymethodGiros, Me.mnuReportsPayperiodPaymethodBankGiroList, Me.mnuReportsPayperiodPaymethodSeparator2, Me.mnuReportsPayperiodPaymethodAutopaylist, Me.mnuReportsPayperiodPaymethodAutomatedPaymentList, Me.mnuReportsPayperiodPaymethodAutopaySubmission, Me.mnuReportsPayperiodPaymethodBACSList, Me.mnuReportsPayperiodPaymethodBOBSList, Me.mnuReportsPayperiodPaymethodFaxpayList, Me.mnuReportsPayperiodPaymethodTelepayList, Me.mnuReportsPayperiodPaymethodPayflowlist, Me.mnuReportsPayperiodPaymethodSeparator3, Me.mnuReportsPayperiodPaymethodCoinAnalysis, Me.mnuReportsPayperiodPaymethodCashReceiptList})
        Me.mnuReportsPayperiodPaymethod.Name = "mnuReportsPayperiodPaymethod"
        Me.mnuReportsPayperiodPaymethod.Size = New System.Drawing.Size(266, 22)
        Me.mnuReportsPayperiodPaymethod.Text = "Payment &Method Reports..."
        '
        'mnuReportsPayperiodPaymethodChequeList
        '
        Me.mnuReportsPayperiodPaymethodChequeList.Name = "mnuReportsPayperiodPaymethodChequeList"
        Me.mnuReportsPayperiodPaymethodChequeList.Size = New System.Drawing.Size(205, 22)
        Me.mnuReportsPayperiodPaymethodChequeList.Text = "Cheque &List"
        '
        'mnuReportsPayperiodPaymethodSeparator1
        '
        Me.mnuReportsPayperiodPaymethodSeparator1.Name = "mnuReportsPayperiodPaymethodSeparator1"
        Me.mnuReportsPayperiodPaymethodSeparator1.Size = New System.Drawing.Size(202, 6)
        '
        'mnuReportsPayperiodPaymethodGiros
        '
        Me.mnuReportsPayperiodPaymethodGiros.Name = "mnuReportsPayperiodPaymethodGiros"
        Me.mnuReportsPayperiodPaymethodGiros.Size = New System.Drawing.Size(205, 22)
        Me.mnuReportsPayperiodPaymethodGiros.Text = "&Giros"
        '
        'mnuReportsPayperiodPaymethodBankGiroList
        '
        Me.mnuReportsPayperiodPaymethodBankGiroList.Name = "mnuReportsPayperiodPaymethodBankGiroList"
        Me.mnuReportsPayperiodPaymethodBankGiroList.Size = New System.Drawing.Size(205, 22)
        Me.mnuReportsPayperiodPaymethodBankGiroList.Text = "Bank &Giro List"
        '
        'mnuReportsPayperiodPaymethodSeparator2
        '
        Me.mnuReportsPayperiodPaymethodSeparator2.Name = "mnuReportsPayperiodPaymethodSeparator2"
        Me.mnuReportsPayperiodPaymethodSeparator2.Size = New System.Drawing.Size(202, 6)
        '
        'mnuReportsPayperiodPaymethodAutopaylist
        '
        Me.mnuReportsPayperiodPaymethodAutopaylist.Name = "mnuReportsPayperiodPaymethodAutopaylist"
        Me.mnuReportsPayperiodPaymethodAutopaylist.Size = New System.Drawing.Size(205, 22)
        Me.mnuReportsPayperiodPaymethodAutopaylist.Text = "&Autopay List"
        '
        'mnuReportsPayperiodPaymethodAutomatedPaymentList
        '
        Me.mnuReportsPayperiodPaymethodAutomatedPaymentList.Name = "mnuReportsPayperiodPaymethodAutomatedPaymentList"
        Me.mnuReportsPayperiodPaymethodAutomatedPaymentList.Size = New System.Drawing.Size(205, 22)
        Me.mnuReportsPayperiodPaymethodAutomatedPaymentList.Text = "A&utomated Payment List"
        '
        'mnuReportsPayperiodPaymethodAutopaySubmission
        '
        Me.mnuReportsPayperiodPaymethodAutopaySubmission.Name = "mnuReportsPayperiodPaymethodAutopaySubmission"
        Me.mnuReportsPayperiodPaymethodAutopaySubmission.Size = New System.Drawing.Size(205, 22)
        Me.mnuReportsPayperiodPaymethodAutopaySubmission.Text = "AutoPay &Submission"
        '
        'mnuReportsPayperiodPaymethodBACSList
        '
        Me.mnuReportsPayperiodPaymethodBACSList.Name = "mnuReportsPayperiodPaymethodBACSList"
        Me.mnuReportsPayperiodPaymethodBACSList.Size = New System.Drawing.Size(205, 22)
        Me.mnuReportsPayperiodPaymethodBACSList.Text = "&BACS List"
        '
        'mnuReportsPayperiodPaymethodBOBSList
        '
        Me.mnuReportsPayperiodPaymethodBOBSList.Name = "mnuReportsPayperiodPaymethodBOBSList"
        Me.mnuReportsPayperiodPaymethodBOBSList.Size = New System.Drawing.Size(205, 22)
        Me.mnuReportsPayperiodPaymethodBOBSList.Text = "&BOBS List"
        '
        'mnuReportsPayperiodPaymethodFaxpayList
        '
        Me.mnuReportsPayperiodPaymethodFaxpayList.Name = "mnuReportsPayperiodPaymethodFaxpayList"
        Me.mnuReportsPayperiodPaymethodFaxpayList.Size = New System.Drawing.Size(205, 22)
        Me.mnuReportsPayperiodPaymethodFaxpayList.Text = "&Faxpay Submission"
        '
        'mnuReportsPayperiodPaymethodTelepayList
        '
        Me.mnuReportsPayperiodPaymethodTelepayList.Name = "mnuReportsPayperiodPaymethodTelepayList"
        Me.mnuReportsPayperiodPaymethodTelepayList.Size = New System.Drawing.Size(205, 22)
        Me.mnuReportsPayperiodPaymethodTelepayList.Text = "&Telepay Submission"
        '
        'mnuReportsPayperiodPaymethodPayflowlist
        '
        Me.mnuReportsPayperiodPaymethodPayflowlist.Name = "mnuReportsPayperiodPaymethodPayflowlist"
        Me.mnuReportsPayperiodPaymethodPayflowlist.Size = New System.Drawing.Size(205, 22)
        Me.mnuReportsPayperiodPaymethodPayflowlist.Text = "&Payflow Submission"
        '
        'mnuReportsPayperiodPaymethodSeparator3
        '
        Me.mnuReportsPayperiodPaymethodSeparator3.Name = "mnuReportsPayperiodPaymethodSeparator3"
        Me.mnuReportsPayperiodPaymethodSeparator3.Size = New System.Drawing.Size(202, 6)
        '
        'mnuReportsPayperiodPaymethodCoinAnalysis
        '
        Me.mnuReportsPayperiodPaymethodCoinAnalysis.Name = "mnuReportsPayperiodPaymethodCoinAnalysis"
        Me.mnuReportsPayperiodPaymethodCoinAnalysis.Size = New System.Drawing.Size(205, 22)
        Me.mnuReportsPayperiodPaymethodCoinAnalysis.Text = "&Coin Analysis"
        '
        'mnuReportsPayperiodPaymethodCashReceiptList
        '
        Me.mnuReportsPayperiodPaymethodCashReceiptList.Name = "mnuReportsPayperiodPaymethodCashReceiptList"
        Me.mnuReportsPayperiodPaymethodCashReceiptList.Size = New System.Drawing.Size(205, 22)
        Me.mnuReportsPayperiodPaymethodCashReceiptList.Text = "Cash &Receipt List"
        '
        'mnuReportsPayperiodSeparator3
        '
        Me.mnuReportsPayperiodSeparator3.Name = "mnuReportsPayperiodSeparator3"
        Me.mnuReportsPayperiodSeparator3.Size = New System.Drawing.Size(263, 6)
        '
        'mnuReportsPayperiodAddsanddeds
        '
        Me.mnuReportsPayperiodAddsanddeds.Name = "mnuReportsPayperiodAddsanddeds"
        Me.mnuReportsPayperiodAddsanddeds.Size = New System.Drawing.Size(266, 22)
        Me.mnuReportsPayperiodAddsanddeds.Text = "Additions and Deductions &Analysis..."
        '
        'mnuReportsPayperiodSummary
        '
        Me.mnuReportsPayperiodSummary.Name = "mnuReportsPayperiodSummary"
        Me.mnuReportsPayperiodSummary.Size = New System.Drawing.Size(266, 22)
        Me.mnuReportsPayperiodSummary.Text = "Payroll &Summary ..."
        '
        'mnuReportsPayperiodDeplocdiv
        '
        Me.mnuReportsPayperiodDeplocdiv.Name = "mnuReportsPayperiodDeplocdiv"
        Me.mnuReportsPayperiodDeplocdiv.Size = New System.Drawing.Size(266, 22)
        Me.mnuReportsPayperiodDeplocdiv.Text = "&Company Dep/Loc/Div Totals..."
        '
        'mnuReportsPayperiodGLReport
        '
        Me.mnuReportsPayperiodGLReport.Name = "mnuReportsPayperiodGLReport"
        Me.mnuReportsPayperiodGLReport.Size = New System.Drawing.Size(266, 22)
        Me.mnuReportsPayperiodGLReport.Text = "&GL Report"
        '
        'mnuReportsPayperiodPensionSummary
        '
        Me.mnuReportsPayperiodPensionSummary.Name = "mnuReportsPayperiodPensionSummary"
        Me.mnuReportsPayperiodPensionSummary.Size = New System.Drawing.Size(266, 22)
        Me.mnuReportsPayperiodPensionSummary.Text = "Pe&nsion Summary..."
        '
        'mnuReportsPayperiodPensionDetails
        '
        Me.mnuReportsPayperiodPensionDetails.Name = "mnuReportsPayperiodPensionDetails"
        Me.mnuReportsPayperiodPensionDetails.Size = New System.Drawing.Size(266, 22)
        Me.mnuReportsPayperiodPensionDetails.Text = "Pension &Details"
        '
        'mnuReportsPayperiodPaymentSummary
        '
        Me.mnuReportsPayperiodPaymentSummary.Name = "mnuReportsPayperiodPaymentSummary"
        Me.mnuReportsPayperiodPaymentSummary.Size = New System.Drawing.Size(266, 22)
        Me.mnuReportsPayperiodPaymentSummary.Text = "Pa&yment Summary"
        '
        'MnuPayPeriodBenefitsInKindDetailToolStripMenuItem
        '
        Me.MnuPayPeriodBenefitsInKindDetailToolStripMenuItem.Name = "MnuPayPeriodBenefitsInKindDetailToolStripMenuItem"
        Me.MnuPayPeriodBenefitsInKindDetailToolStripMenuItem.Size = New System.Drawing.Size(266, 22)
        Me.MnuPayPeriodBenefitsInKindDetailToolStripMenuItem.Text = "Benefits In Kind Detail"
        '
        'mnuPayPeriodBenefitsInKindSummaryToolStripMenuItem
        '
        Me.mnuPayPeriodBenefitsInKindSummaryToolStripMenuItem.Name = "mnuPayPeriodBenefitsInKindSummaryToolStripMenuItem"
        Me.mnuPayPeriodBenefitsInKindSummaryToolStripMenuItem.Size = New System.Drawing.Size(266, 22)
        Me.mnuPayPeriodBenefitsInKindSummaryToolStripMenuItem.Text = "Benefits In Kind Summary"
        '
        'mnuReportsPayperiodSeparator4
        '
        Me.mnuReportsPayperiodSeparator4.Name = "mnuReportsPayperiodSeparator4"
        Me.mnuReportsPayperiodSeparator4.Size = New System.Drawing.Size(263, 6)
        '
        'mnuReportsPayperiodPaymentList
        '
        Me.mnuReportsPayperiodPaymentList.Name = "mnuReportsPayperiodPaymentList"
        Me.mnuReportsPayperiodPaymentList.Size = New System.Drawing.Size(266, 22)
        Me.mnuReportsPayperiodPaymentList.Text = "Payments &List"
        '
        'mnuReportsPayperiodAbsence
        '
        Me.mnuReportsPayperiodAbsence.Name = "mnuReportsPayperiodAbsence"
        Me.mnuReportsPayperiodAbsence.Size = New System.Drawing.Size(266, 22)
    End Sub

End Class
