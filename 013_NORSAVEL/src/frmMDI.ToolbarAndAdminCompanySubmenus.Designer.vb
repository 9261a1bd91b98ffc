Partial Class frmMDI
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMDI))
        Me.EmployeeMaintenanceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.DeleteEmployeeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.EmployeePrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CalculationAuditReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EmployeeRecordCardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EmployeeNotesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SubcontractorDetailsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.PayslipsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PayrollLabels635X381mmX21ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PayrollLabels635X466mmX18ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator()
        Me.P11DeductionSheetNICToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.P11DeductionSheetTaxToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.P11DeductionSheetComboToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.P45PlainPaperToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.P451LeaversCertificateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.P453StarterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.P46DeclarationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripSeparator()
        Me.P60CertificatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.P60HandsealToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.P60PressureSealToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ElectronicP60ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPopupPaySpreadsheet = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPopupSubmitRTI = New System.Windows.Forms.ToolStripMenuItem()
        Me.ResubmitFPSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PageSetupDialog1 = New System.Windows.Forms.PageSetupDialog()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.Cachedrptbacslist21 = New NORSAVEL.Cachedrptbacslist2()
        Me.ToolStripModern = New System.Windows.Forms.ToolStrip()
        Me.btnStart = New System.Windows.Forms.ToolStripButton()
        Me.btnPayroll = New System.Windows.Forms.ToolStripButton()
        Me.btnActivities = New System.Windows.Forms.ToolStripButton()
        Me.tbrMain.SuspendLayout()
        CType(Me.mnuAdmin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mnuAdminDataConversion, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mnuAdminPersonnelManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mnuAdminPurge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mnuBatchMaintenance, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mnuCompany, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mnuCompanyBulk, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mnuCompanyIR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mnuCompanySections, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mnuEmployeeMaintenance, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mnuFBI, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mnuFile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mnuGlobaReports, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mnuGlobalExceptionReports, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mnuHelp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mnuMessage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mnuMessageReports, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mnuPopupEmployeePrintYearEnd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mnuProExports, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mnuProReports, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mnuReportPayandBillReports, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mnuStatusReports, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainMenu1.SuspendLayout()
        Me.pnlPayrollorCalculator.SuspendLayout()
        Me.mnuPopupEmployee.SuspendLayout()
        Me.ToolStripModern.SuspendLayout()
        Me.SuspendLayout()
        '
        'tbrMain
        '
        Me.tbrMain.CanOverflow = False
        Me.tbrMain.ImageList = Me.ImageList1
        Me.tbrMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tbrMain_Exit, Me.tbrMain_LoadEmployee, Me.tbrMain_OpenandPayEmployee, Me.tbrMain_CloseEmployee, Me.tbrMain_EmployeeMaintenance, Me.tbrMain_AbsenceRecording, Me.tbrMain_Payslips, Me.tbrMain_Section})
        Me.tbrMain.Location = New System.Drawing.Point(0, 24)
        Me.tbrMain.Name = "tbrMain"
        Me.tbrMain.Size = New System.Drawing.Size(989, 25)
        Me.tbrMain.TabIndex = 0
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ImageList1.Images.SetKeyName(0, "Exit")
        Me.ImageList1.Images.SetKeyName(1, "Open")
        Me.ImageList1.Images.SetKeyName(2, "OpenPay")
        Me.ImageList1.Images.SetKeyName(3, "Tick")
        Me.ImageList1.Images.SetKeyName(4, "Employee")
        Me.ImageList1.Images.SetKeyName(5, "AbsenceRecording")
        Me.ImageList1.Images.SetKeyName(6, "Payslips")
        Me.ImageList1.Images.SetKeyName(7, "Section")
        '
        'tbrMain_Exit
        '
        Me.tbrMain_Exit.AutoSize = False
        Me.tbrMain_Exit.ImageIndex = 0
        Me.tbrMain_Exit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tbrMain_Exit.Name = "tbrMain_Exit"
        Me.tbrMain_Exit.Size = New System.Drawing.Size(24, 22)
        Me.tbrMain_Exit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tbrMain_Exit.ToolTipText = "Exit "
        '
        'tbrMain_LoadEmployee
        '
        Me.tbrMain_LoadEmployee.AutoSize = False
        Me.tbrMain_LoadEmployee.Image = CType(resources.GetObject("tbrMain_LoadEmployee.Image"), System.Drawing.Image)
        Me.tbrMain_LoadEmployee.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tbrMain_LoadEmployee.Name = "tbrMain_LoadEmployee"
        Me.tbrMain_LoadEmployee.Size = New System.Drawing.Size(24, 22)
        Me.tbrMain_LoadEmployee.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tbrMain_LoadEmployee.ToolTipText = "Load Employee"
        '
        'tbrMain_OpenandPayEmployee
        '
        Me.tbrMain_OpenandPayEmployee.AutoSize = False
        Me.tbrMain_OpenandPayEmployee.Image = CType(resources.GetObject("tbrMain_OpenandPayEmployee.Image"), System.Drawing.Image)
        Me.tbrMain_OpenandPayEmployee.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tbrMain_OpenandPayEmployee.Name = "tbrMain_OpenandPayEmployee"
        Me.tbrMain_OpenandPayEmployee.Size = New System.Drawing.Size(24, 22)
        Me.tbrMain_OpenandPayEmployee.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tbrMain_OpenandPayEmployee.ToolTipText = "Open and Pay Employee"
        '
        'tbrMain_CloseEmployee
        '
        Me.tbrMain_CloseEmployee.AutoSize = False
        Me.tbrMain_CloseEmployee.ImageIndex = 3
        Me.tbrMain_CloseEmployee.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tbrMain_CloseEmployee.Name = "tbrMain_CloseEmployee"
        Me.tbrMain_CloseEmployee.Size = New System.Drawing.Size(24, 22)
        Me.tbrMain_CloseEmployee.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tbrMain_CloseEmployee.ToolTipText = "Close Employee"
        '
        'tbrMain_EmployeeMaintenance
        '
        Me.tbrMain_EmployeeMaintenance.AutoSize = False
        Me.tbrMain_EmployeeMaintenance.Image = CType(resources.GetObject("tbrMain_EmployeeMaintenance.Image"), System.Drawing.Image)
        Me.tbrMain_EmployeeMaintenance.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tbrMain_EmployeeMaintenance.Name = "tbrMain_EmployeeMaintenance"
        Me.tbrMain_EmployeeMaintenance.Size = New System.Drawing.Size(24, 22)
        Me.tbrMain_EmployeeMaintenance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tbrMain_EmployeeMaintenance.ToolTipText = "Employee Maintenance"
        '
        'tbrMain_AbsenceRecording
        '
        Me.tbrMain_AbsenceRecording.AutoSize = False
        Me.tbrMain_AbsenceRecording.Image = CType(resources.GetObject("tbrMain_AbsenceRecording.Image"), System.Drawing.Image)
        Me.tbrMain_AbsenceRecording.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tbrMain_AbsenceRecording.Name = "tbrMain_AbsenceRecording"
        Me.tbrMain_AbsenceRecording.Size = New System.Drawing.Size(24, 22)
        Me.tbrMain_AbsenceRecording.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tbrMain_AbsenceRecording.ToolTipText = "Absence Recording"
        '
        'tbrMain_Payslips
        '
        Me.tbrMain_Payslips.AutoSize = False
        Me.tbrMain_Payslips.Image = CType(resources.GetObject("tbrMain_Payslips.Image"), System.Drawing.Image)
        Me.tbrMain_Payslips.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tbrMain_Payslips.Name = "tbrMain_Payslips"
        Me.tbrMain_Payslips.Size = New System.Drawing.Size(24, 22)
        Me.tbrMain_Payslips.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tbrMain_Payslips.ToolTipText = "Print Payslips"
        '
        'tbrMain_Section
        '
        Me.tbrMain_Section.AutoSize = False
        Me.tbrMain_Section.ImageIndex = 7
        Me.tbrMain_Section.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tbrMain_Section.Name = "tbrMain_Section"
        Me.tbrMain_Section.Size = New System.Drawing.Size(24, 22)
        Me.tbrMain_Section.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tbrMain_Section.ToolTipText = "Sections"
        '
        'mnuAdmin.Items(_mnuAdmin_1)
        '
        Me.mnuAdmin.SetIndex(Me._mnuAdmin_1, CType(1, Short))
        Me._mnuAdmin_1.Name = "_mnuAdmin_1"
        Me._mnuAdmin_1.Size = New System.Drawing.Size(266, 22)
        Me._mnuAdmin_1.Text = "&Registration..."
        '
        'mnuAdmin.Items(_mnuAdmin_2)
        '
        Me.mnuAdmin.SetIndex(Me._mnuAdmin_2, CType(2, Short))
        Me._mnuAdmin_2.Name = "_mnuAdmin_2"
        Me._mnuAdmin_2.Size = New System.Drawing.Size(266, 22)
        Me._mnuAdmin_2.Text = "&License Renewal..."
        '
        'mnuAdmin.Items(_mnuAdmin_3)
        '
        Me.mnuAdmin.SetIndex(Me._mnuAdmin_3, CType(3, Short))
        Me._mnuAdmin_3.Name = "_mnuAdmin_3"
        Me._mnuAdmin_3.Size = New System.Drawing.Size(266, 22)
        Me._mnuAdmin_3.Text = "&System Options..."
        '
        'mnuAdmin.Items(_mnuAdmin_4)
        '
        Me.mnuAdmin.SetIndex(Me._mnuAdmin_4, CType(4, Short))
        Me._mnuAdmin_4.Name = "_mnuAdmin_4"
        Me._mnuAdmin_4.Size = New System.Drawing.Size(266, 22)
        Me._mnuAdmin_4.Text = "&User Management..."
        '
        'mnuAdmin.Items(_mnuAdmin_5)
        '
        Me.mnuAdmin.SetIndex(Me._mnuAdmin_5, CType(5, Short))
        Me._mnuAdmin_5.Name = "_mnuAdmin_5"
        Me._mnuAdmin_5.Size = New System.Drawing.Size(266, 22)
        Me._mnuAdmin_5.Text = "&Default User Management Settings..."
        '
        'mnuAdmin.Items(_mnuAdmin_6)
        '
        Me.mnuAdmin.SetIndex(Me._mnuAdmin_6, CType(6, Short))
        Me._mnuAdmin_6.Name = "_mnuAdmin_6"
        Me._mnuAdmin_6.Size = New System.Drawing.Size(266, 22)
        Me._mnuAdmin_6.Text = "Default &Company..."
        '
        'mnuAdmin.Items(_mnuAdmin_7)
        '
        Me.mnuAdmin.SetIndex(Me._mnuAdmin_7, CType(7, Short))
        Me._mnuAdmin_7.Name = "_mnuAdmin_7"
        Me._mnuAdmin_7.Size = New System.Drawing.Size(266, 22)
        Me._mnuAdmin_7.Text = "&Unlock all Records"
        '
        'mnuAdmin.Items(_mnuAdmin_9)
        '
        Me.mnuAdmin.SetIndex(Me._mnuAdmin_9, CType(9, Short))
        Me._mnuAdmin_9.Name = "_mnuAdmin_9"
        Me._mnuAdmin_9.Size = New System.Drawing.Size(266, 22)
        Me._mnuAdmin_9.Text = "Change &Password..."
        '
        'mnuAdmin.Items(_mnuAdmin_11)
        '
        Me.mnuAdmin.SetIndex(Me._mnuAdmin_11, CType(11, Short))
        Me._mnuAdmin_11.Name = "_mnuAdmin_11"
        Me._mnuAdmin_11.Size = New System.Drawing.Size(266, 22)
        Me._mnuAdmin_11.Text = "Payroll &Status Report"
        '
        'mnuAdmin.Items(_mnuAdmin_12)
        '
        Me.mnuAdmin.SetIndex(Me._mnuAdmin_12, CType(12, Short))
        Me._mnuAdmin_12.Name = "_mnuAdmin_12"
        Me._mnuAdmin_12.Size = New System.Drawing.Size(266, 22)
        Me._mnuAdmin_12.Text = "&Company List"
        '
        'mnuAdmin.Items(_mnuAdmin_14)
        '
        Me._mnuAdmin_14.Enabled = False
        Me.mnuAdmin.SetIndex(Me._mnuAdmin_14, CType(14, Short))
        Me._mnuAdmin_14.Name = "_mnuAdmin_14"
        Me._mnuAdmin_14.Size = New System.Drawing.Size(266, 22)
        Me._mnuAdmin_14.Text = "Post &Budget Tax Codes Uplift"
        '
        'mnuAdmin.Items(_mnuAdmin_16)
        '
        Me.mnuAdmin.SetIndex(Me._mnuAdmin_16, CType(16, Short))
        Me._mnuAdmin_16.Name = "_mnuAdmin_16"
        Me._mnuAdmin_16.Size = New System.Drawing.Size(266, 22)
        Me._mnuAdmin_16.Text = "&Archive and Restore Data..."
        '
        '_mnuAdmin_20
        '
        Me._mnuAdmin_20.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._mnuAdminPersonnelManager_1, Me._mnuAdminPersonnelManager_2, Me._mnuAdminPersonnelManager_3})
        'mnuAdmin.Items(_mnuAdmin_20)
        '
        Me.mnuAdmin.SetIndex(Me._mnuAdmin_20, CType(20, Short))
        Me._mnuAdmin_20.Name = "_mnuAdmin_20"
        Me._mnuAdmin_20.Size = New System.Drawing.Size(266, 22)
        Me._mnuAdmin_20.Text = "Personnel &Manager"
        '
        'mnuAdminPersonnelManager.Items(_mnuAdminPersonnelManager_1)
        '
        Me.mnuAdminPersonnelManager.SetIndex(Me._mnuAdminPersonnelManager_1, CType(1, Short))
        Me._mnuAdminPersonnelManager_1.Name = "_mnuAdminPersonnelManager_1"
        Me._mnuAdminPersonnelManager_1.Size = New System.Drawing.Size(160, 22)
        Me._mnuAdminPersonnelManager_1.Text = "&Link Status"
        '
        'mnuAdminPersonnelManager.Items(_mnuAdminPersonnelManager_2)
        '
        Me.mnuAdminPersonnelManager.SetIndex(Me._mnuAdminPersonnelManager_2, CType(2, Short))
        Me._mnuAdminPersonnelManager_2.Name = "_mnuAdminPersonnelManager_2"
        Me._mnuAdminPersonnelManager_2.Size = New System.Drawing.Size(160, 22)
        Me._mnuAdminPersonnelManager_2.Text = "&Refresh Data..."
        '
        'mnuAdminPersonnelManager.Items(_mnuAdminPersonnelManager_3)
        '
        Me.mnuAdminPersonnelManager.SetIndex(Me._mnuAdminPersonnelManager_3, CType(3, Short))
        Me._mnuAdminPersonnelManager_3.Name = "_mnuAdminPersonnelManager_3"
        Me._mnuAdminPersonnelManager_3.Size = New System.Drawing.Size(160, 22)
        Me._mnuAdminPersonnelManager_3.Text = "&Export All Data..."
        '
        '_mnuAdmin_22
        '
        Me._mnuAdmin_22.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._mnuAdminDataConversion_1, Me._mnuAdminDataConversion_2, Me._mnuAdminDataConversion_3, Me._mnuAdminDataConversion_5, Me.mnuAdminExportHRToolkit, Me.CompanyImportFromFPSXMLToolStripMenuItem, Me.CompanyImportFromFPSXMLToolStripMenuItem1, Me.CreatedLiabilitySpreadsheetFromFPSToolStripMenuItem, Me.PastelMigrationToolStripMenuItem, Me.ImportFromFPSToolStripMenuItem})
        'mnuAdmin.Items(_mnuAdmin_22)
        '
        Me.mnuAdmin.SetIndex(Me._mnuAdmin_22, CType(22, Short))
        Me._mnuAdmin_22.Name = "_mnuAdmin_22"
        Me._mnuAdmin_22.Size = New System.Drawing.Size(266, 22)
        Me._mnuAdmin_22.Text = "&Data Conversion"
        '
        'mnuAdminDataConversion.Items(_mnuAdminDataConversion_1)
        '
        Me.mnuAdminDataConversion.SetIndex(Me._mnuAdminDataConversion_1, CType(1, Short))
        Me._mnuAdminDataConversion_1.Name = "_mnuAdminDataConversion_1"
        Me._mnuAdminDataConversion_1.Size = New System.Drawing.Size(286, 22)
        Me._mnuAdminDataConversion_1.Text = "&Convert 1011 to 1112..."
        '
        'mnuAdminDataConversion.Items(_mnuAdminDataConversion_2)
        '
        Me.mnuAdminDataConversion.SetIndex(Me._mnuAdminDataConversion_2, CType(2, Short))
        Me._mnuAdminDataConversion_2.Name = "_mnuAdminDataConversion_2"
        Me._mnuAdminDataConversion_2.Size = New System.Drawing.Size(286, 22)
        Me._mnuAdminDataConversion_2.Text = "Company &Import from .csv"
        '
        'mnuAdminDataConversion.Items(_mnuAdminDataConversion_3)
        '
        Me.mnuAdminDataConversion.SetIndex(Me._mnuAdminDataConversion_3, CType(3, Short))
        Me._mnuAdminDataConversion_3.Name = "_mnuAdminDataConversion_3"
        Me._mnuAdminDataConversion_3.Size = New System.Drawing.Size(286, 22)
        Me._mnuAdminDataConversion_3.Text = "Company CS&V Export..."
        '
        'mnuAdminDataConversion.Items(_mnuAdminDataConversion_5)
        '
        Me.mnuAdminDataConversion.SetIndex(Me._mnuAdminDataConversion_5, CType(5, Short))
        Me._mnuAdminDataConversion_5.Name = "_mnuAdminDataConversion_5"
        Me._mnuAdminDataConversion_5.Size = New System.Drawing.Size(286, 22)
        Me._mnuAdminDataConversion_5.Text = "Migrate from MYOB Accounting Plus..."
        '
        'mnuAdminExportHRToolkit
        '
        Me.mnuAdminExportHRToolkit.Name = "mnuAdminExportHRToolkit"
        Me.mnuAdminExportHRToolkit.Size = New System.Drawing.Size(286, 22)
        Me.mnuAdminExportHRToolkit.Text = "&Export to MyHRToolKit"
        '
        'CompanyImportFromFPSXMLToolStripMenuItem
        '
        Me.CompanyImportFromFPSXMLToolStripMenuItem.Name = "CompanyImportFromFPSXMLToolStripMenuItem"
        Me.CompanyImportFromFPSXMLToolStripMenuItem.Size = New System.Drawing.Size(286, 22)
        Me.CompanyImportFromFPSXMLToolStripMenuItem.Text = "Company Import from FPS XML"
        Me.CompanyImportFromFPSXMLToolStripMenuItem.Visible = False
        '
        'CompanyImportFromFPSXMLToolStripMenuItem1
        '
        Me.CompanyImportFromFPSXMLToolStripMenuItem1.Name = "CompanyImportFromFPSXMLToolStripMenuItem1"
        Me.CompanyImportFromFPSXMLToolStripMenuItem1.Size = New System.Drawing.Size(286, 22)
        Me.CompanyImportFromFPSXMLToolStripMenuItem1.Text = "Import EPS Statutory Recovery YTD XML"
        '
        'CreatedLiabilitySpreadsheetFromFPSToolStripMenuItem
        '
        Me.CreatedLiabilitySpreadsheetFromFPSToolStripMenuItem.Name = "CreatedLiabilitySpreadsheetFromFPSToolStripMenuItem"
        Me.CreatedLiabilitySpreadsheetFromFPSToolStripMenuItem.Size = New System.Drawing.Size(286, 22)
        Me.CreatedLiabilitySpreadsheetFromFPSToolStripMenuItem.Text = "Create Liability Spreadsheet from FPS"
        '
        'PastelMigrationToolStripMenuItem
        '
        Me.PastelMigrationToolStripMenuItem.Name = "PastelMigrationToolStripMenuItem"
        Me.PastelMigrationToolStripMenuItem.Size = New System.Drawing.Size(286, 22)
        Me.PastelMigrationToolStripMenuItem.Text = "Pastel Migration..."
        Me.PastelMigrationToolStripMenuItem.Visible = False
        '
        'ImportFromFPSToolStripMenuItem
        '
        Me.ImportFromFPSToolStripMenuItem.Name = "ImportFromFPSToolStripMenuItem"
        Me.ImportFromFPSToolStripMenuItem.Size = New System.Drawing.Size(286, 22)
        Me.ImportFromFPSToolStripMenuItem.Text = "Import from FPS"
        '
        'mnuAdmin.Items(_mnuAdmin_23)
        '
        Me.mnuAdmin.SetIndex(Me._mnuAdmin_23, CType(23, Short))
        Me._mnuAdmin_23.Name = "_mnuAdmin_23"
        Me._mnuAdmin_23.Size = New System.Drawing.Size(266, 22)
        Me._mnuAdmin_23.Text = "Compact And Repair"
        Me._mnuAdmin_23.Visible = False
        '
        'mnuAdmin.Items(_mnuAdmin_25)
        '
        Me.mnuAdmin.SetIndex(Me._mnuAdmin_25, CType(25, Short))
        Me._mnuAdmin_25.Name = "_mnuAdmin_25"
        Me._mnuAdmin_25.Size = New System.Drawing.Size(266, 22)
        Me._mnuAdmin_25.Text = "B&ank Maintenance..."
        '
        'mnuAdmin.Items(_mnuAdmin_27)
        '
        Me.mnuAdmin.SetIndex(Me._mnuAdmin_27, CType(27, Short))
        Me._mnuAdmin_27.Name = "_mnuAdmin_27"
        Me._mnuAdmin_27.Size = New System.Drawing.Size(266, 22)
        Me._mnuAdmin_27.Text = "&Audit Trail..."
        '
        'mnuAdmin.Items(_mnuAdmin_28)
        '
        Me.mnuAdmin.SetIndex(Me._mnuAdmin_28, CType(28, Short))
        Me._mnuAdmin_28.Name = "_mnuAdmin_28"
        Me._mnuAdmin_28.Size = New System.Drawing.Size(266, 22)
        Me._mnuAdmin_28.Text = "Clear Employee &B/F Values"
        Me._mnuAdmin_28.Visible = False
        '
        'mnuAdmin.Items(_mnuAdmin_33)
        '
        Me.mnuAdmin.SetIndex(Me._mnuAdmin_33, CType(33, Short))
        Me._mnuAdmin_33.Name = "_mnuAdmin_33"
        Me._mnuAdmin_33.Size = New System.Drawing.Size(266, 22)
        Me._mnuAdmin_33.Text = "Clear EOY Validation"
        '
        'mnuAdmin.Items(_mnuAdmin_35)
        '
        Me.mnuAdmin.SetIndex(Me._mnuAdmin_35, CType(35, Short))
        Me._mnuAdmin_35.Name = "_mnuAdmin_35"
        Me._mnuAdmin_35.Size = New System.Drawing.Size(266, 22)
        Me._mnuAdmin_35.Text = "&Reindex and Shrink Database"
        '
        'mnuAdmin.Items(_mnuAdmin_37)
        '
        Me.mnuAdmin.SetIndex(Me._mnuAdmin_37, CType(37, Short))
        Me._mnuAdmin_37.Name = "_mnuAdmin_37"
        Me._mnuAdmin_37.Size = New System.Drawing.Size(266, 22)
        Me._mnuAdmin_37.Text = "&Hardware Report..."
        Me._mnuAdmin_37.Visible = False
        '
        'mnuAdmin.Items(_mnuAdmin_39)
        '
        Me.mnuAdmin.SetIndex(Me._mnuAdmin_39, CType(39, Short))
        Me._mnuAdmin_39.Name = "_mnuAdmin_39"
        Me._mnuAdmin_39.Size = New System.Drawing.Size(266, 22)
        Me._mnuAdmin_39.Text = "Update Statistics"
        '
        'mnuAdmin.Items(_mnuAdmin_40)
        '
        Me.mnuAdmin.SetIndex(Me._mnuAdmin_40, CType(40, Short))
        Me._mnuAdmin_40.Name = "_mnuAdmin_40"
        Me._mnuAdmin_40.Size = New System.Drawing.Size(266, 22)
        Me._mnuAdmin_40.Text = "Install Latest Update"
        '
        'mnuBatchMaintenance.Items(_mnuBatchMaintenance_1)
        '
        Me.mnuBatchMaintenance.SetIndex(Me._mnuBatchMaintenance_1, CType(1, Short))
        Me._mnuBatchMaintenance_1.Name = "_mnuBatchMaintenance_1"
        Me._mnuBatchMaintenance_1.Size = New System.Drawing.Size(224, 22)
        Me._mnuBatchMaintenance_1.Text = "&Create Import File"
        '
        'mnuBatchMaintenance.Items(_mnuBatchMaintenance_2)
        '
        Me.mnuBatchMaintenance.SetIndex(Me._mnuBatchMaintenance_2, CType(2, Short))
        Me._mnuBatchMaintenance_2.Name = "_mnuBatchMaintenance_2"
        Me._mnuBatchMaintenance_2.Size = New System.Drawing.Size(224, 22)
        Me._mnuBatchMaintenance_2.Text = "&Import"
        '
        'mnuBatchMaintenance.Items(_mnuBatchMaintenance_3)
        '
        Me.mnuBatchMaintenance.SetIndex(Me._mnuBatchMaintenance_3, CType(3, Short))
        Me._mnuBatchMaintenance_3.Name = "_mnuBatchMaintenance_3"
        Me._mnuBatchMaintenance_3.Size = New System.Drawing.Size(224, 22)
        Me._mnuBatchMaintenance_3.Text = "Batch &Maintenance"
        '
        'mnuBatchMaintenance.Items(_mnuBatchMaintenance_4)
        '
        Me.mnuBatchMaintenance.SetIndex(Me._mnuBatchMaintenance_4, CType(4, Short))
        Me._mnuBatchMaintenance_4.Name = "_mnuBatchMaintenance_4"
        Me._mnuBatchMaintenance_4.Size = New System.Drawing.Size(224, 22)
        Me._mnuBatchMaintenance_4.Text = "&Add New Batch"
        '
        'mnuBatchMaintenance.Items(_mnuBatchMaintenance_5)
        '
        Me.mnuBatchMaintenance.SetIndex(Me._mnuBatchMaintenance_5, CType(5, Short))
        Me._mnuBatchMaintenance_5.Name = "_mnuBatchMaintenance_5"
        Me._mnuBatchMaintenance_5.Size = New System.Drawing.Size(224, 22)
        Me._mnuBatchMaintenance_5.Text = "Bulk &Process"
        '
        'mnuBatchMaintenance.Items(_mnuBatchMaintenance_6)
        '
        Me.mnuBatchMaintenance.SetIndex(Me._mnuBatchMaintenance_6, CType(6, Short))
        Me._mnuBatchMaintenance_6.Name = "_mnuBatchMaintenance_6"
        Me._mnuBatchMaintenance_6.Size = New System.Drawing.Size(224, 22)
        Me._mnuBatchMaintenance_6.Text = "&Extra Input Types"
        '
        'mnuBatchMaintenance.Items(_mnuBatchMaintenance_7)
        '
        Me.mnuBatchMaintenance.SetIndex(Me._mnuBatchMaintenance_7, CType(7, Short))
        Me._mnuBatchMaintenance_7.Name = "_mnuBatchMaintenance_7"
        Me._mnuBatchMaintenance_7.Size = New System.Drawing.Size(224, 22)
        Me._mnuBatchMaintenance_7.Text = "Employee &Update"
        '
        'mnuBatchMaintenance.Items(_mnuBatchMaintenance_8)
        '
        Me.mnuBatchMaintenance.SetIndex(Me._mnuBatchMaintenance_8, CType(8, Short))
        Me._mnuBatchMaintenance_8.Name = "_mnuBatchMaintenance_8"
        Me._mnuBatchMaintenance_8.Size = New System.Drawing.Size(224, 22)
        Me._mnuBatchMaintenance_8.Text = "&Delete All Processed Batches"
        '
        'mnuBatchMaintenance.Items(_mnuBatchMaintenance_9)
        '
        Me.mnuBatchMaintenance.SetIndex(Me._mnuBatchMaintenance_9, CType(9, Short))
        Me._mnuBatchMaintenance_9.Name = "_mnuBatchMaintenance_9"
        Me._mnuBatchMaintenance_9.Size = New System.Drawing.Size(224, 22)
        Me._mnuBatchMaintenance_9.Text = "C&ompany Update"
        '
        'mnuCompany.Items(_mnuCompany_1)
        '
        Me.mnuCompany.SetIndex(Me._mnuCompany_1, CType(1, Short))
        Me._mnuCompany_1.Name = "_mnuCompany_1"
        Me._mnuCompany_1.Size = New System.Drawing.Size(314, 22)
        Me._mnuCompany_1.Text = "&Company Maintenance..."
        '
        'mnuCompany.Items(_mnuCompany_3)
        '
        Me.mnuCompany.SetIndex(Me._mnuCompany_3, CType(3, Short))
        Me._mnuCompany_3.Name = "_mnuCompany_3"
        Me._mnuCompany_3.Size = New System.Drawing.Size(314, 22)
        Me._mnuCompany_3.Text = "&Divisions/Departments/Locations/GL Codes..."
        '
        'mnuCompany.Items(_mnuCompany_5)
        '
        Me.mnuCompany.SetIndex(Me._mnuCompany_5, CType(5, Short))
        Me._mnuCompany_5.Name = "_mnuCompany_5"
        Me._mnuCompany_5.Size = New System.Drawing.Size(314, 22)
        Me._mnuCompany_5.Text = "&Standard G/L Codes..."
        '
        'mnuCompany.Items(_mnuCompany_6)
        '
        Me.mnuCompany.SetIndex(Me._mnuCompany_6, CType(6, Short))
        Me._mnuCompany_6.Name = "_mnuCompany_6"
        Me._mnuCompany_6.Size = New System.Drawing.Size(314, 22)
        Me._mnuCompany_6.Text = "&Additions and Deductions..."
        '
        'mnuCompany.Items(_mnuCompany_7)
        '
        Me.mnuCompany.SetIndex(Me._mnuCompany_7, CType(7, Short))
        Me._mnuCompany_7.Name = "_mnuCompany_7"
        Me._mnuCompany_7.Size = New System.Drawing.Size(314, 22)
        Me._mnuCompany_7.Text = "Pe&nsions..."
        '
        '_mnuCompany_9
        '
        Me._mnuCompany_9.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._mnuCompanyBulk_1, Me._mnuCompanyBulk_2, Me._mnuCompanyBulkPassword, Me._mnuCompanyBulk_4, Me._mnuCompanyBulk_5, Me._mnuCompanyBulk_6, Me.SetIrregularPaymentToolStripMenuItem, Me.SetCompaniesToRTIEnabledToolStripMenuItem, Me.SetNumberOfNormalHoursWorkedToolStripMenuItem, Me.SetHMRCPaymentFrequencyToolStripMenuItem, Me.mnuHMRCPayrollIDToStaffNumber, Me.SetEmploymentAllowanceToolStripMenuItem, Me.SetOldPayrollIDFlagToolStripMenuItem, Me.SuppressEOYDeclarationsToolStripMenuItem})
        'mnuCompany.Items(_mnuCompany_9)
        '
        Me.mnuCompany.SetIndex(Me._mnuCompany_9, CType(9, Short))
        Me._mnuCompany_9.Name = "_mnuCompany_9"
        Me._mnuCompany_9.Size = New System.Drawing.Size(314, 22)
        Me._mnuCompany_9.Text = "&Bulk Amendments"
        '
        'mnuCompanyBulk.Items(_mnuCompanyBulk_1)
        '
        Me.mnuCompanyBulk.SetIndex(Me._mnuCompanyBulk_1, CType(1, Short))
        Me._mnuCompanyBulk_1.Name = "_mnuCompanyBulk_1"
        Me._mnuCompanyBulk_1.Size = New System.Drawing.Size(282, 22)
        Me._mnuCompanyBulk_1.Text = "&Holiday Maintenance"
        '
        'mnuCompanyBulk.Items(_mnuCompanyBulk_2)
        '
        Me.mnuCompanyBulk.SetIndex(Me._mnuCompanyBulk_2, CType(2, Short))
        Me._mnuCompanyBulk_2.Name = "_mnuCompanyBulk_2"
        Me._mnuCompanyBulk_2.Size = New System.Drawing.Size(282, 22)
        Me._mnuCompanyBulk_2.Text = "&Bulk Pay Amendments"
        '
        'mnuCompanyBulk.Items(_mnuCompanyBulkPassword)
        '
        Me.mnuCompanyBulk.SetIndex(Me._mnuCompanyBulkPassword, CType(3, Short))
        Me._mnuCompanyBulkPassword.Name = "_mnuCompanyBulkPassword"
        Me._mnuCompanyBulkPassword.Size = New System.Drawing.Size(282, 22)
        Me._mnuCompanyBulkPassword.Text = "Set Employee payslip email passwords"
        '
        'mnuCompanyBulk.Items(_mnuCompanyBulk_4)
        '
        Me.mnuCompanyBulk.SetIndex(Me._mnuCompanyBulk_4, CType(4, Short))
        Me._mnuCompanyBulk_4.Name = "_mnuCompanyBulk_4"
        Me._mnuCompanyBulk_4.Size = New System.Drawing.Size(282, 22)
        Me._mnuCompanyBulk_4.Text = "&Create Employee Additions/Deductions"
        '
        'mnuCompanyBulk.Items(_mnuCompanyBulk_5)
        '
        Me.mnuCompanyBulk.SetIndex(Me._mnuCompanyBulk_5, CType(5, Short))
        Me._mnuCompanyBulk_5.Name = "_mnuCompanyBulk_5"
        Me._mnuCompanyBulk_5.Size = New System.Drawing.Size(282, 22)
        Me._mnuCompanyBulk_5.Text = "&Update Additions/Deductions"
        '
        'mnuCompanyBulk.Items(_mnuCompanyBulk_6)
        '
        Me.mnuCompanyBulk.SetIndex(Me._mnuCompanyBulk_6, CType(6, Short))
        Me._mnuCompanyBulk_6.Name = "_mnuCompanyBulk_6"
        Me._mnuCompanyBulk_6.Size = New System.Drawing.Size(282, 22)
        Me._mnuCompanyBulk_6.Text = "&Reset Holiday Credit Accrual"
        '
        'SetIrregularPaymentToolStripMenuItem
        '
        Me.SetIrregularPaymentToolStripMenuItem.Name = "SetIrregularPaymentToolStripMenuItem"
        Me.SetIrregularPaymentToolStripMenuItem.Size = New System.Drawing.Size(282, 22)
        Me.SetIrregularPaymentToolStripMenuItem.Text = "Set Irregular Payment "
        '
        'SetCompaniesToRTIEnabledToolStripMenuItem
        '
        Me.SetCompaniesToRTIEnabledToolStripMenuItem.Name = "SetCompaniesToRTIEnabledToolStripMenuItem"
        Me.SetCompaniesToRTIEnabledToolStripMenuItem.Size = New System.Drawing.Size(282, 22)
        Me.SetCompaniesToRTIEnabledToolStripMenuItem.Text = "Set Companies To RTI Enabled"
        '
        'SetNumberOfNormalHoursWorkedToolStripMenuItem
        '
        Me.SetNumberOfNormalHoursWorkedToolStripMenuItem.Name = "SetNumberOfNormalHoursWorkedToolStripMenuItem"
        Me.SetNumberOfNormalHoursWorkedToolStripMenuItem.Size = New System.Drawing.Size(282, 22)
        Me.SetNumberOfNormalHoursWorkedToolStripMenuItem.Text = "Set Number Of Normal Hours Worked"
        '
        'SetHMRCPaymentFrequencyToolStripMenuItem
        '
        Me.SetHMRCPaymentFrequencyToolStripMenuItem.Name = "SetHMRCPaymentFrequencyToolStripMenuItem"
        Me.SetHMRCPaymentFrequencyToolStripMenuItem.Size = New System.Drawing.Size(282, 22)
        Me.SetHMRCPaymentFrequencyToolStripMenuItem.Text = "Set HMRC Payment Frequency "
        '
        'mnuHMRCPayrollIDToStaffNumber
        '
        Me.mnuHMRCPayrollIDToStaffNumber.Name = "mnuHMRCPayrollIDToStaffNumber"
        Me.mnuHMRCPayrollIDToStaffNumber.Size = New System.Drawing.Size(282, 22)
        Me.mnuHMRCPayrollIDToStaffNumber.Text = "HMRC Payroll ID to Staff Number"
        '
        'SetEmploymentAllowanceToolStripMenuItem
        '
        Me.SetEmploymentAllowanceToolStripMenuItem.Name = "SetEmploymentAllowanceToolStripMenuItem"
        Me.SetEmploymentAllowanceToolStripMenuItem.Size = New System.Drawing.Size(282, 22)
        Me.SetEmploymentAllowanceToolStripMenuItem.Text = "Set Employment Allowance"
        '
        'SetOldPayrollIDFlagToolStripMenuItem
        '
        Me.SetOldPayrollIDFlagToolStripMenuItem.Name = "SetOldPayrollIDFlagToolStripMenuItem"
        Me.SetOldPayrollIDFlagToolStripMenuItem.Size = New System.Drawing.Size(282, 22)
        Me.SetOldPayrollIDFlagToolStripMenuItem.Text = "Set Old Payroll ID Flag"
        '
        'SuppressEOYDeclarationsToolStripMenuItem
        '
        Me.SuppressEOYDeclarationsToolStripMenuItem.Name = "SuppressEOYDeclarationsToolStripMenuItem"
        Me.SuppressEOYDeclarationsToolStripMenuItem.Size = New System.Drawing.Size(282, 22)
        Me.SuppressEOYDeclarationsToolStripMenuItem.Text = "Suppress EOY Declarations"
        '
        'mnuCompany.Items(_mnuCompany_11)
        '
        Me.mnuCompany.SetIndex(Me._mnuCompany_11, CType(11, Short))
        Me._mnuCompany_11.Name = "_mnuCompany_11"
        Me._mnuCompany_11.Size = New System.Drawing.Size(314, 22)
        Me._mnuCompany_11.Text = "Display P&references..."
        '
        'mnuCompany.Items(_mnuCompany_13)
        '
        Me.mnuCompany.SetIndex(Me._mnuCompany_13, CType(13, Short))
        Me._mnuCompany_13.Name = "_mnuCompany_13"
        Me._mnuCompany_13.Size = New System.Drawing.Size(314, 22)
        Me._mnuCompany_13.Text = "&Transfer Employees..."
        '
        'mnuCompany.Items(_mnuCompany_14)
        '
        Me.mnuCompany.SetIndex(Me._mnuCompany_14, CType(14, Short))
        Me._mnuCompany_14.Name = "_mnuCompany_14"
        Me._mnuCompany_14.Size = New System.Drawing.Size(314, 22)
        Me._mnuCompany_14.Text = "&Duplicate Company"
        '
        '_mnuCompany_16
        '
        Me._mnuCompany_16.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._mnuCompanyIR_17, Me._mnuCompanyIR_18, Me._mnuCompanyIR_20, Me.NotifyNullReturnToolStripMenuItem, Me.PayHMRCByCreditCardToolStripMenuItem})
        'mnuCompany.Items(_mnuCompany_16)
        '
        Me.mnuCompany.SetIndex(Me._mnuCompany_16, CType(16, Short))
        Me._mnuCompany_16.Name = "_mnuCompany_16"
        Me._mnuCompany_16.Size = New System.Drawing.Size(314, 22)
        Me._mnuCompany_16.Text = "HMRC Payment"
        '
        'mnuCompanyIR.Items(_mnuCompanyIR_17)
        '
        Me.mnuCompanyIR.SetIndex(Me._mnuCompanyIR_17, CType(17, Short))
        Me._mnuCompanyIR_17.Name = "_mnuCompanyIR_17"
        Me._mnuCompanyIR_17.Size = New System.Drawing.Size(252, 22)
        Me._mnuCompanyIR_17.Text = "Information on Making Payments"
        '
        'mnuCompanyIR.Items(_mnuCompanyIR_18)
        '
        Me.mnuCompanyIR.SetIndex(Me._mnuCompanyIR_18, CType(18, Short))
        Me._mnuCompanyIR_18.Name = "_mnuCompanyIR_18"
        Me._mnuCompanyIR_18.Size = New System.Drawing.Size(252, 22)
        Me._mnuCompanyIR_18.Text = "Information on Payment of PAYE"
        '
        'mnuCompanyIR.Items(_mnuCompanyIR_20)
        '
        Me.mnuCompanyIR.SetIndex(Me._mnuCompanyIR_20, CType(20, Short))
        Me._mnuCompanyIR_20.Name = "_mnuCompanyIR_20"
        Me._mnuCompanyIR_20.Size = New System.Drawing.Size(252, 22)
        Me._mnuCompanyIR_20.Text = "&Pay HMRC by BACS"
        '
        'NotifyNullReturnToolStripMenuItem
        '
        Me.NotifyNullReturnToolStripMenuItem.Name = "NotifyNullReturnToolStripMenuItem"
        Me.NotifyNullReturnToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.NotifyNullReturnToolStripMenuItem.Text = "Notify Nil Return"
        '
        'PayHMRCByCreditCardToolStripMenuItem
        '
        Me.PayHMRCByCreditCardToolStripMenuItem.Name = "PayHMRCByCreditCardToolStripMenuItem"
        Me.PayHMRCByCreditCardToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.PayHMRCByCreditCardToolStripMenuItem.Text = "Pay HMRC by Credit Card"
        '
        'mnuCompany.Items(_mnuCompany_24)
        '
        Me.mnuCompany.SetIndex(Me._mnuCompany_24, CType(24, Short))
        Me._mnuCompany_24.Name = "_mnuCompany_24"
        Me._mnuCompany_24.Size = New System.Drawing.Size(314, 22)
        Me._mnuCompany_24.Text = "Pay Selected Companies"
        '
        '_mnuCompany_25
        '
        Me._mnuCompany_25.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._mnuCompanySections_1, Me._mnuCompanySections_2, Me._mnuCompanySections_3, Me._mnuCompanySections_4})
        'mnuCompany.Items(_mnuCompany_25)
        '
        Me.mnuCompany.SetIndex(Me._mnuCompany_25, CType(25, Short))
        Me._mnuCompany_25.Name = "_mnuCompany_25"
        Me._mnuCompany_25.Size = New System.Drawing.Size(314, 22)
        Me._mnuCompany_25.Text = "Company Sections"
        '
        'mnuCompanySections.Items(_mnuCompanySections_1)
        '
        Me.mnuCompanySections.SetIndex(Me._mnuCompanySections_1, CType(1, Short))
        Me._mnuCompanySections_1.Name = "_mnuCompanySections_1"
        Me._mnuCompanySections_1.Size = New System.Drawing.Size(197, 22)
        Me._mnuCompanySections_1.Text = "Section Maintenance"
        '
        'mnuCompanySections.Items(_mnuCompanySections_2)
        '
        Me.mnuCompanySections.SetIndex(Me._mnuCompanySections_2, CType(2, Short))
        Me._mnuCompanySections_2.Name = "_mnuCompanySections_2"
        Me._mnuCompanySections_2.Size = New System.Drawing.Size(197, 22)
        Me._mnuCompanySections_2.Text = "Company Sections"
        '
        'mnuCompanySections.Items(_mnuCompanySections_3)
        '
        Me.mnuCompanySections.SetIndex(Me._mnuCompanySections_3, CType(3, Short))
        Me._mnuCompanySections_3.Name = "_mnuCompanySections_3"
        Me._mnuCompanySections_3.Size = New System.Drawing.Size(197, 22)
        Me._mnuCompanySections_3.Text = "Current Section"
        '
        'mnuCompanySections.Items(_mnuCompanySections_4)
        '
        Me.mnuCompanySections.SetIndex(Me._mnuCompanySections_4, CType(4, Short))
        Me._mnuCompanySections_4.Name = "_mnuCompanySections_4"
        Me._mnuCompanySections_4.Size = New System.Drawing.Size(197, 22)
        Me._mnuCompanySections_4.Text = "Delete Unused Sections"
        '
        'mnuCompany.Items(_mnuCompany_27)
        '
        Me.mnuCompany.SetIndex(Me._mnuCompany_27, CType(27, Short))
        Me._mnuCompany_27.Name = "_mnuCompany_27"
        Me._mnuCompany_27.Size = New System.Drawing.Size(314, 22)
        Me._mnuCompany_27.Text = "EOY Totals"
        '
        'mnuCompany.Items(_mnuCompany_29)
        '
        Me.mnuCompany.SetIndex(Me._mnuCompany_29, CType(29, Short))
        Me._mnuCompany_29.Name = "_mnuCompany_29"
        Me._mnuCompany_29.Size = New System.Drawing.Size(314, 22)
        Me._mnuCompany_29.Text = "&Pay and Bill Customer"
        Me._mnuCompany_29.Visible = False
        '
        'mnuCompany.Items(_mnuCompany_30)
        '
        Me.mnuCompany.SetIndex(Me._mnuCompany_30, CType(30, Short))
        Me._mnuCompany_30.Name = "_mnuCompany_30"
        Me._mnuCompany_30.Size = New System.Drawing.Size(314, 22)
        Me._mnuCompany_30.Text = "&Manual Invoice"
        Me._mnuCompany_30.Visible = False
        '
        'mnuEmployeeMaintenance.Items(_mnuEmployeeMaintenance_1)
        '
        Me.mnuEmployeeMaintenance.SetIndex(Me._mnuEmployeeMaintenance_1, CType(1, Short))
        Me._mnuEmployeeMaintenance_1.Name = "_mnuEmployeeMaintenance_1"
        Me._mnuEmployeeMaintenance_1.Size = New System.Drawing.Size(316, 22)
        Me._mnuEmployeeMaintenance_1.Text = "&Employee Maintenance..."
        '
        'mnuEmployeeMaintenance.Items(_mnuEmployeeMaintenance_2)
        '
        Me.mnuEmployeeMaintenance.SetIndex(Me._mnuEmployeeMaintenance_2, CType(2, Short))
        Me._mnuEmployeeMaintenance_2.Name = "_mnuEmployeeMaintenance_2"
        Me._mnuEmployeeMaintenance_2.Size = New System.Drawing.Size(316, 22)
        Me._mnuEmployeeMaintenance_2.Text = "Employee &Brought Forward..."
        '
        'mnuEmployeeMaintenance.Items(_mnuEmployeeMaintenance_3)
        '
        Me.mnuEmployeeMaintenance.SetIndex(Me._mnuEmployeeMaintenance_3, CType(3, Short))
        Me._mnuEmployeeMaintenance_3.Name = "_mnuEmployeeMaintenance_3"
        Me._mnuEmployeeMaintenance_3.Size = New System.Drawing.Size(316, 22)
        Me._mnuEmployeeMaintenance_3.Text = "&Subcontractor Details"
        '
        'mnuEmployeeMaintenance.Items(_mnuEmployeeMaintenance_5)
        '
        Me.mnuEmployeeMaintenance.SetIndex(Me._mnuEmployeeMaintenance_5, CType(5, Short))
        Me._mnuEmployeeMaintenance_5.Name = "_mnuEmployeeMaintenance_5"
        Me._mnuEmployeeMaintenance_5.Size = New System.Drawing.Size(316, 22)
        Me._mnuEmployeeMaintenance_5.Text = "&Absence Recording"
        '
        'mnuEmployeeMaintenance.Items(_mnuEmployeeMaintenance_7)
        '
        Me.mnuEmployeeMaintenance.SetIndex(Me._mnuEmployeeMaintenance_7, CType(7, Short))
        Me._mnuEmployeeMaintenance_7.Name = "_mnuEmployeeMaintenance_7"
        Me._mnuEmployeeMaintenance_7.Size = New System.Drawing.Size(316, 22)
        Me._mnuEmployeeMaintenance_7.Text = "&Load Employee"
        '
        'mnuEmployeeMaintenance.Items(_mnuEmployeeMaintenance_8)
        '
        Me.mnuEmployeeMaintenance.SetIndex(Me._mnuEmployeeMaintenance_8, CType(8, Short))
        Me._mnuEmployeeMaintenance_8.Name = "_mnuEmployeeMaintenance_8"
        Me._mnuEmployeeMaintenance_8.Size = New System.Drawing.Size(316, 22)
        Me._mnuEmployeeMaintenance_8.Text = "&Open and Pay Employee"
        '
        'mnuEmployeeMaintenance.Items(_mnuEmployeeMaintenance_9)
        '
        Me.mnuEmployeeMaintenance.SetIndex(Me._mnuEmployeeMaintenance_9, CType(9, Short))
        Me._mnuEmployeeMaintenance_9.Name = "_mnuEmployeeMaintenance_9"
        Me._mnuEmployeeMaintenance_9.Size = New System.Drawing.Size(316, 22)
        Me._mnuEmployeeMaintenance_9.Text = "&Close Pay Period"
        '
        'mnuEmployeeMaintenance.Items(_mnuEmployeeMaintenance_10)
        '
        Me.mnuEmployeeMaintenance.SetIndex(Me._mnuEmployeeMaintenance_10, CType(10, Short))
        Me._mnuEmployeeMaintenance_10.Name = "_mnuEmployeeMaintenance_10"
        Me._mnuEmployeeMaintenance_10.Size = New System.Drawing.Size(316, 22)
        Me._mnuEmployeeMaintenance_10.Text = "&Back-process..."
        '
        'mnuEmployeeMaintenance.Items(_mnuEmployeeMaintenance_11)
        '
        Me.mnuEmployeeMaintenance.SetIndex(Me._mnuEmployeeMaintenance_11, CType(11, Short))
        Me._mnuEmployeeMaintenance_11.Name = "_mnuEmployeeMaintenance_11"
        Me._mnuEmployeeMaintenance_11.Size = New System.Drawing.Size(316, 22)
        Me._mnuEmployeeMaintenance_11.Text = "&Second Payment..."
        '
        'mnuEmployeeMaintenance.Items(_mnuEmployeeMaintenance_13)
        '
        Me.mnuEmployeeMaintenance.SetIndex(Me._mnuEmployeeMaintenance_13, CType(13, Short))
        Me._mnuEmployeeMaintenance_13.Name = "_mnuEmployeeMaintenance_13"
        Me._mnuEmployeeMaintenance_13.Size = New System.Drawing.Size(316, 22)
        Me._mnuEmployeeMaintenance_13.Text = "&Delete..."
        '
        'mnuEmployeeMaintenance.Items(_mnuEmployeeMaintenance_14)
        '
        Me.mnuEmployeeMaintenance.SetIndex(Me._mnuEmployeeMaintenance_14, CType(14, Short))
        Me._mnuEmployeeMaintenance_14.Name = "_mnuEmployeeMaintenance_14"
        Me._mnuEmployeeMaintenance_14.Size = New System.Drawing.Size(316, 22)
        Me._mnuEmployeeMaintenance_14.Text = "D&uplicate Employee"
        '
        'mnuFBI.Items(_mnuFBI_1)
        '
        Me.mnuFBI.SetIndex(Me._mnuFBI_1, CType(1, Short))
        Me._mnuFBI_1.Name = "_mnuFBI_1"
        Me._mnuFBI_1.Size = New System.Drawing.Size(240, 22)
        Me._mnuFBI_1.Text = "&Agent Setup"
        '
        'mnuFBI.Items(_mnuFBI_3)
        '
        Me.mnuFBI.SetIndex(Me._mnuFBI_3, CType(3, Short))
        Me._mnuFBI_3.Name = "_mnuFBI_3"
        Me._mnuFBI_3.Size = New System.Drawing.Size(240, 22)
        Me._mnuFBI_3.Text = "EOY &Totals"
        '
        'mnuFBI.Items(_mnuFBI_4)
        '
        Me.mnuFBI.SetIndex(Me._mnuFBI_4, CType(4, Short))
        Me._mnuFBI_4.Name = "_mnuFBI_4"
        Me._mnuFBI_4.Size = New System.Drawing.Size(240, 22)
        Me._mnuFBI_4.Text = "&EOY Validation"
        Me._mnuFBI_4.Visible = False
        '
        'mnuFBI.Items(_mnuFBI_5)
        '
        Me.mnuFBI.SetIndex(Me._mnuFBI_5, CType(5, Short))
        Me._mnuFBI_5.Name = "_mnuFBI_5"
        Me._mnuFBI_5.Size = New System.Drawing.Size(240, 22)
        Me._mnuFBI_5.Text = "Enter &P38A's"
        '
        'mnuFBI.Items(_mnuFBI_6)
        '
        Me._mnuFBI_6.Enabled = False
        Me.mnuFBI.SetIndex(Me._mnuFBI_6, CType(6, Short))
        Me._mnuFBI_6.Name = "_mnuFBI_6"
        Me._mnuFBI_6.Size = New System.Drawing.Size(240, 22)
        Me._mnuFBI_6.Text = "&Submit to HMRC "
        '
        'mnuFBI.Items(_mnuFBI_7)
        '
        Me.mnuFBI.SetIndex(Me._mnuFBI_7, CType(7, Short))
        Me._mnuFBI_7.Name = "_mnuFBI_7"
        Me._mnuFBI_7.Size = New System.Drawing.Size(240, 22)
        Me._mnuFBI_7.Text = "S&chedule Submission"
        '
        '_mnuFBI_9
        '
        Me._mnuFBI_9.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._mnuStatusReports_1, Me._mnuStatusReports_2, Me._mnuStatusReports_3, Me._mnuStatusReports_4, Me._mnuStatusReports_5, Me._mnuStatusReports_6, Me._mnuStatusReports_7, Me._mnuStatusReports_8, Me._mnuStatusReports_9, Me._mnuStatusReports_10, Me.mnuStatusRTIFullPaymentSubmissionsFPS, Me.mnuStatusRTIEmployerPaymentSubmissionsEPS, Me.RTILogReportToolStripMenuItem, Me.mnuRTIDeclarationsStatus})
        'mnuFBI.Items(_mnuFBI_9)
        '
        Me.mnuFBI.SetIndex(Me._mnuFBI_9, CType(9, Short))
        Me._mnuFBI_9.Name = "_mnuFBI_9"
        Me._mnuFBI_9.Size = New System.Drawing.Size(240, 22)
        Me._mnuFBI_9.Text = "Status &Reports"
        '
        'mnuStatusReports.Items(_mnuStatusReports_1)
        '
        Me.mnuStatusReports.SetIndex(Me._mnuStatusReports_1, CType(1, Short))
        Me._mnuStatusReports_1.Name = "_mnuStatusReports_1"
        Me._mnuStatusReports_1.Size = New System.Drawing.Size(293, 22)
        Me._mnuStatusReports_1.Text = "&EOY Status"
        Me._mnuStatusReports_1.Visible = False
        '
        'mnuStatusReports.Items(_mnuStatusReports_2)
        '
        Me.mnuStatusReports.SetIndex(Me._mnuStatusReports_2, CType(2, Short))
        Me._mnuStatusReports_2.Name = "_mnuStatusReports_2"
        Me._mnuStatusReports_2.Size = New System.Drawing.Size(293, 22)
        Me._mnuStatusReports_2.Text = "&P38A Status"
        Me._mnuStatusReports_2.Visible = False
        '
        'mnuStatusReports.Items(_mnuStatusReports_3)
        '
        Me.mnuStatusReports.SetIndex(Me._mnuStatusReports_3, CType(3, Short))
        Me._mnuStatusReports_3.Name = "_mnuStatusReports_3"
        Me._mnuStatusReports_3.Size = New System.Drawing.Size(293, 22)
        Me._mnuStatusReports_3.Text = "P45(1) &Leaver Status"
        Me._mnuStatusReports_3.Visible = False
        '
        'mnuStatusReports.Items(_mnuStatusReports_4)
        '
        Me.mnuStatusReports.SetIndex(Me._mnuStatusReports_4, CType(4, Short))
        Me._mnuStatusReports_4.Name = "_mnuStatusReports_4"
        Me._mnuStatusReports_4.Size = New System.Drawing.Size(293, 22)
        Me._mnuStatusReports_4.Text = "&P45 Part (3) Starter Status"
        Me._mnuStatusReports_4.Visible = False
        '
        'mnuStatusReports.Items(_mnuStatusReports_5)
        '
        Me.mnuStatusReports.SetIndex(Me._mnuStatusReports_5, CType(5, Short))
        Me._mnuStatusReports_5.Name = "_mnuStatusReports_5"
        Me._mnuStatusReports_5.Size = New System.Drawing.Size(293, 22)
        Me._mnuStatusReports_5.Text = "&P46 Starter Status"
        Me._mnuStatusReports_5.Visible = False
        '
        'mnuStatusReports.Items(_mnuStatusReports_6)
        '
        Me.mnuStatusReports.SetIndex(Me._mnuStatusReports_6, CType(6, Short))
        Me._mnuStatusReports_6.Name = "_mnuStatusReports_6"
        Me._mnuStatusReports_6.Size = New System.Drawing.Size(293, 22)
        Me._mnuStatusReports_6.Text = "&P46 Ex-pat Status"
        Me._mnuStatusReports_6.Visible = False
        '
        'mnuStatusReports.Items(_mnuStatusReports_7)
        '
        Me.mnuStatusReports.SetIndex(Me._mnuStatusReports_7, CType(7, Short))
        Me._mnuStatusReports_7.Name = "_mnuStatusReports_7"
        Me._mnuStatusReports_7.Size = New System.Drawing.Size(293, 22)
        Me._mnuStatusReports_7.Text = "&P46 Pension Status"
        Me._mnuStatusReports_7.Visible = False
        '
        'mnuStatusReports.Items(_mnuStatusReports_8)
        '
        Me.mnuStatusReports.SetIndex(Me._mnuStatusReports_8, CType(8, Short))
        Me._mnuStatusReports_8.Name = "_mnuStatusReports_8"
        Me._mnuStatusReports_8.Size = New System.Drawing.Size(293, 22)
        Me._mnuStatusReports_8.Text = "&WNU Status"
        '
        'mnuStatusReports.Items(_mnuStatusReports_9)
        '
        Me.mnuStatusReports.SetIndex(Me._mnuStatusReports_9, CType(9, Short))
        Me._mnuStatusReports_9.Name = "_mnuStatusReports_9"
        Me._mnuStatusReports_9.Size = New System.Drawing.Size(293, 22)
        Me._mnuStatusReports_9.Text = "&CIS Monthly Return Status"
        '
        'mnuStatusReports.Items(_mnuStatusReports_10)
        '
        Me.mnuStatusReports.SetIndex(Me._mnuStatusReports_10, CType(10, Short))
        Me._mnuStatusReports_10.Name = "_mnuStatusReports_10"
        Me._mnuStatusReports_10.Size = New System.Drawing.Size(293, 22)
        Me._mnuStatusReports_10.Text = "&CIS Verification Status"
        '
        'mnuStatusRTIFullPaymentSubmissionsFPS
        '
        Me.mnuStatusRTIFullPaymentSubmissionsFPS.Name = "mnuStatusRTIFullPaymentSubmissionsFPS"
        Me.mnuStatusRTIFullPaymentSubmissionsFPS.Size = New System.Drawing.Size(293, 22)
        Me.mnuStatusRTIFullPaymentSubmissionsFPS.Text = "RTI Full Payment Submissions (FPS)"
        '
        'mnuStatusRTIEmployerPaymentSubmissionsEPS
        '
        Me.mnuStatusRTIEmployerPaymentSubmissionsEPS.Name = "mnuStatusRTIEmployerPaymentSubmissionsEPS"
        Me.mnuStatusRTIEmployerPaymentSubmissionsEPS.Size = New System.Drawing.Size(293, 22)
        Me.mnuStatusRTIEmployerPaymentSubmissionsEPS.Text = "RTI Employer Payment Submissions (EPS)"
        '
        'RTILogReportToolStripMenuItem
        '
        Me.RTILogReportToolStripMenuItem.Name = "RTILogReportToolStripMenuItem"
        Me.RTILogReportToolStripMenuItem.Size = New System.Drawing.Size(293, 22)
        Me.RTILogReportToolStripMenuItem.Text = "RTI Log report"
        '
        'mnuRTIDeclarationsStatus
        '
        Me.mnuRTIDeclarationsStatus.Name = "mnuRTIDeclarationsStatus"
        Me.mnuRTIDeclarationsStatus.Size = New System.Drawing.Size(293, 22)
        Me.mnuRTIDeclarationsStatus.Text = "EOY Declarations Status"
        Me.mnuRTIDeclarationsStatus.Visible = False
        '
        'mnuFBI.Items(_mnuFBI_10)
        '
        Me.mnuFBI.SetIndex(Me._mnuFBI_10, CType(10, Short))
        Me._mnuFBI_10.Name = "_mnuFBI_10"
        Me._mnuFBI_10.Size = New System.Drawing.Size(240, 22)
        Me._mnuFBI_10.Text = "&Query Submissions Status"
        '
        'mnuFBI.Items(_mnuFBI_11)
        '
        Me.mnuFBI.SetIndex(Me._mnuFBI_11, CType(11, Short))
        Me._mnuFBI_11.Name = "_mnuFBI_11"
        Me._mnuFBI_11.Size = New System.Drawing.Size(240, 22)
        Me._mnuFBI_11.Text = "&View Responses"
        '
        'mnuFBI.Items(_mnuFBI_12)
        '
        Me.mnuFBI.SetIndex(Me._mnuFBI_12, CType(12, Short))
        Me._mnuFBI_12.Name = "_mnuFBI_12"
        Me._mnuFBI_12.Size = New System.Drawing.Size(240, 22)
        Me._mnuFBI_12.Text = "&Reprint P35 Declarations Report"
        '
        '_mnuGlobaReports_1
        '
        Me._mnuGlobaReports_1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PayslipsToolStripMenuItem1, Me.PayslipsNotYetEmailedToolStripMenuItem, Me.FPSSubmissionsDueToolStripMenuItem, Me.ToolStripSeparator4, Me.PayrollSummaryToolStripMenuItem, Me.CompanyDivDepLocTotalsToolStripMenuItem, Me.PayslipSummaryToolStripMenuItem, Me.BACSListToolStripMenuItem, Me.PaySpreadsheetToolStripMenuItem, Me.EmployerLiabilityToolStripMenuItem1, Me.HMRCRemittanceAdviceToolStripMenuItem1, Me.HMRCPaymentsToolStripMenuItem, Me.QuarterlyTaxReportToolStripMenuItem, Me.HMRCPaymentsExportToolStripMenuItem, Me.ToolStripSeparator1, Me.mnuGlobalAutomatedReports})
        'mnuGlobaReports.Items(_mnuGlobaReports_1)
        '
        Me.mnuGlobaReports.SetIndex(Me._mnuGlobaReports_1, CType(1, Short))
        Me._mnuGlobaReports_1.Name = "_mnuGlobaReports_1"
        Me._mnuGlobaReports_1.Size = New System.Drawing.Size(215, 22)
        Me._mnuGlobaReports_1.Text = "Pay Period"
        '
        'PayslipsToolStripMenuItem1
        '
        Me.PayslipsToolStripMenuItem1.Name = "PayslipsToolStripMenuItem1"
        Me.PayslipsToolStripMenuItem1.Size = New System.Drawing.Size(231, 22)
        Me.PayslipsToolStripMenuItem1.Text = "P&ayslips"
        '
        'PayslipsNotYetEmailedToolStripMenuItem
        '
        Me.PayslipsNotYetEmailedToolStripMenuItem.Name = "PayslipsNotYetEmailedToolStripMenuItem"
        Me.PayslipsNotYetEmailedToolStripMenuItem.Size = New System.Drawing.Size(231, 22)
        Me.PayslipsNotYetEmailedToolStripMenuItem.Text = "Payslips not yet emailed"
        Me.PayslipsNotYetEmailedToolStripMenuItem.Visible = False
        '
        'FPSSubmissionsDueToolStripMenuItem
        '
        Me.FPSSubmissionsDueToolStripMenuItem.Name = "FPSSubmissionsDueToolStripMenuItem"
        Me.FPSSubmissionsDueToolStripMenuItem.Size = New System.Drawing.Size(231, 22)
        Me.FPSSubmissionsDueToolStripMenuItem.Text = "FPS submissions due"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(228, 6)
        '
        'PayrollSummaryToolStripMenuItem
        '
        Me.PayrollSummaryToolStripMenuItem.Name = "PayrollSummaryToolStripMenuItem"
        Me.PayrollSummaryToolStripMenuItem.Size = New System.Drawing.Size(231, 22)
        Me.PayrollSummaryToolStripMenuItem.Text = "Payroll Summary"
        '
        'CompanyDivDepLocTotalsToolStripMenuItem
        '
        Me.CompanyDivDepLocTotalsToolStripMenuItem.Name = "CompanyDivDepLocTotalsToolStripMenuItem"
        Me.CompanyDivDepLocTotalsToolStripMenuItem.Size = New System.Drawing.Size(231, 22)
        Me.CompanyDivDepLocTotalsToolStripMenuItem.Text = "Company Div/Dep/Loc Totals"
        '
        'PayslipSummaryToolStripMenuItem
        '
        Me.PayslipSummaryToolStripMenuItem.Name = "PayslipSummaryToolStripMenuItem"
        Me.PayslipSummaryToolStripMenuItem.Size = New System.Drawing.Size(231, 22)
        Me.PayslipSummaryToolStripMenuItem.Text = "Payslip Summary"
        '
        'BACSListToolStripMenuItem
        '
        Me.BACSListToolStripMenuItem.Name = "BACSListToolStripMenuItem"
        Me.BACSListToolStripMenuItem.Size = New System.Drawing.Size(231, 22)
        Me.BACSListToolStripMenuItem.Text = "BACS List "
        '
        'PaySpreadsheetToolStripMenuItem
        '
        Me.PaySpreadsheetToolStripMenuItem.Name = "PaySpreadsheetToolStripMenuItem"
    End Sub

End Class
