Partial Class frmUserManagement
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUserManagement))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.fraApplyCompanies = New System.Windows.Forms.GroupBox
        Me.optCurrentSection = New System.Windows.Forms.RadioButton
        Me.optApplyonly = New System.Windows.Forms.RadioButton
        Me.optAllCompanies = New System.Windows.Forms.RadioButton
        Me.cmdDeleteUser = New System.Windows.Forms.Button
        Me.fraGlobalSettings = New System.Windows.Forms.GroupBox
        Me.chkProcessPortalUpdates = New System.Windows.Forms.CheckBox
        Me.lblProcessRecordsFromPortal = New System.Windows.Forms.Label
        Me.chkHideBulletins = New System.Windows.Forms.CheckBox
        Me.chkBackupAllowed = New System.Windows.Forms.CheckBox
        Me.chkFBIAllowed = New System.Windows.Forms.CheckBox
        Me.chkCreateCompanies = New System.Windows.Forms.CheckBox
        Me.chkShowReportSelection = New System.Windows.Forms.CheckBox
        Me.chkQPayAllowed = New System.Windows.Forms.CheckBox
        Me.chkSupervisor = New System.Windows.Forms.CheckBox
        Me.chkLocked = New System.Windows.Forms.CheckBox
        Me.chkLoggedOn = New System.Windows.Forms.CheckBox
        Me._lblFormLabel_6 = New System.Windows.Forms.Label
        Me._lblFormLabel_5 = New System.Windows.Forms.Label
        Me._lblFormLabel_4 = New System.Windows.Forms.Label
        Me._lblFormLabel_3 = New System.Windows.Forms.Label
        Me._lblFormLabel_2 = New System.Windows.Forms.Label
        Me._lblFormLabel_1 = New System.Windows.Forms.Label
        Me._lblFormLabel_9 = New System.Windows.Forms.Label
        Me._lblFormLabel_16 = New System.Windows.Forms.Label
        Me._lblFormLabel_15 = New System.Windows.Forms.Label
        Me.cmdAddNewUser = New System.Windows.Forms.Button
        Me.fraEmployee = New System.Windows.Forms.GroupBox
        Me.chkViewEmp = New System.Windows.Forms.CheckBox
        Me.chkBackProEmp = New System.Windows.Forms.CheckBox
        Me.chkDelEmp = New System.Windows.Forms.CheckBox
        Me.chkChgEmp = New System.Windows.Forms.CheckBox
        Me._lblFormLabel_14 = New System.Windows.Forms.Label
        Me._lblFormLabel_13 = New System.Windows.Forms.Label
        Me._lblFormLabel_12 = New System.Windows.Forms.Label
        Me._lblFormLabel_11 = New System.Windows.Forms.Label
        Me.fraCompany = New System.Windows.Forms.GroupBox
        Me.chkViewComp = New System.Windows.Forms.CheckBox
        Me.chkChgComp = New System.Windows.Forms.CheckBox
        Me._lblFormLabel_0 = New System.Windows.Forms.Label
        Me._lblFormLabel_10 = New System.Windows.Forms.Label
        Me.ilsTreeview = New System.Windows.Forms.ImageList(Me.components)
        Me.cmdPrint = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdSave = New System.Windows.Forms.Button
        Me.lstCompany = New System.Windows.Forms.ListBox
        Me.txtUsername = New System.Windows.Forms.TextBox
        Me.txtPassword = New System.Windows.Forms.TextBox
        Me.cmdLocking = New System.Windows.Forms.Button
        Me.tvwUsers = New System.Windows.Forms.TreeView
        Me._lblFormLabel_17 = New System.Windows.Forms.Label
        Me._lblFormLabel_18 = New System.Windows.Forms.Label
        Me.lblFormLabel = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip
        Me.file = New System.Windows.Forms.ToolStripMenuItem
        Me.txtDisplayname = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.fraApplyCompanies.SuspendLayout()
        Me.fraGlobalSettings.SuspendLayout()
        Me.fraEmployee.SuspendLayout()
        Me.fraCompany.SuspendLayout()
        CType(Me.lblFormLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainMenu1.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraApplyCompanies
        '
        Me.fraApplyCompanies.BackColor = System.Drawing.SystemColors.Control
        Me.fraApplyCompanies.Controls.Add(Me.optCurrentSection)
        Me.fraApplyCompanies.Controls.Add(Me.optApplyonly)
        Me.fraApplyCompanies.Controls.Add(Me.optAllCompanies)
        Me.fraApplyCompanies.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraApplyCompanies.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraApplyCompanies.Location = New System.Drawing.Point(424, 176)
        Me.fraApplyCompanies.Name = "fraApplyCompanies"
        Me.fraApplyCompanies.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraApplyCompanies.Size = New System.Drawing.Size(328, 97)
        Me.fraApplyCompanies.TabIndex = 39
        Me.fraApplyCompanies.TabStop = False
        '
        'optCurrentSection
        '
        Me.optCurrentSection.BackColor = System.Drawing.SystemColors.Control
        Me.optCurrentSection.Cursor = System.Windows.Forms.Cursors.Default
        Me.optCurrentSection.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optCurrentSection.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optCurrentSection.Location = New System.Drawing.Point(8, 40)
        Me.optCurrentSection.Name = "optCurrentSection"
        Me.optCurrentSection.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optCurrentSection.Size = New System.Drawing.Size(180, 17)
        Me.optCurrentSection.TabIndex = 41
        Me.optCurrentSection.TabStop = True
        Me.optCurrentSection.Text = "Apply to CURRENT SECTION"
        Me.optCurrentSection.UseVisualStyleBackColor = False
        '
        'optApplyonly
        '
        Me.optApplyonly.BackColor = System.Drawing.SystemColors.Control
        Me.optApplyonly.Cursor = System.Windows.Forms.Cursors.Default
        Me.optApplyonly.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optApplyonly.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optApplyonly.Location = New System.Drawing.Point(8, 56)
        Me.optApplyonly.Name = "optApplyonly"
        Me.optApplyonly.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optApplyonly.Size = New System.Drawing.Size(204, 33)
        Me.optApplyonly.TabIndex = 42
        Me.optApplyonly.TabStop = True
        Me.optApplyonly.Text = "Apply to only"
        Me.optApplyonly.UseVisualStyleBackColor = False
        '
        'optAllCompanies
        '
        Me.optAllCompanies.BackColor = System.Drawing.SystemColors.Control
        Me.optAllCompanies.Cursor = System.Windows.Forms.Cursors.Default
        Me.optAllCompanies.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optAllCompanies.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optAllCompanies.Location = New System.Drawing.Point(8, 16)
        Me.optAllCompanies.Name = "optAllCompanies"
        Me.optAllCompanies.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optAllCompanies.Size = New System.Drawing.Size(164, 17)
        Me.optAllCompanies.TabIndex = 40
        Me.optAllCompanies.TabStop = True
        Me.optAllCompanies.Text = "Apply to ALL COMPANIES"
        Me.optAllCompanies.UseVisualStyleBackColor = False
        '
        'cmdDeleteUser
        '
        Me.cmdDeleteUser.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDeleteUser.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDeleteUser.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDeleteUser.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDeleteUser.Location = New System.Drawing.Point(463, 367)
        Me.cmdDeleteUser.Name = "cmdDeleteUser"
        Me.cmdDeleteUser.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDeleteUser.Size = New System.Drawing.Size(64, 45)
        Me.cmdDeleteUser.TabIndex = 16
        Me.cmdDeleteUser.Text = "&Delete User"
        Me.cmdDeleteUser.UseVisualStyleBackColor = False
        '
        'fraGlobalSettings
        '
        Me.fraGlobalSettings.BackColor = System.Drawing.SystemColors.Control
        Me.fraGlobalSettings.Controls.Add(Me.chkProcessPortalUpdates)
        Me.fraGlobalSettings.Controls.Add(Me.lblProcessRecordsFromPortal)
        Me.fraGlobalSettings.Controls.Add(Me.chkHideBulletins)
        Me.fraGlobalSettings.Controls.Add(Me.chkBackupAllowed)
        Me.fraGlobalSettings.Controls.Add(Me.chkFBIAllowed)
        Me.fraGlobalSettings.Controls.Add(Me.chkCreateCompanies)
        Me.fraGlobalSettings.Controls.Add(Me.chkShowReportSelection)
        Me.fraGlobalSettings.Controls.Add(Me.chkQPayAllowed)
        Me.fraGlobalSettings.Controls.Add(Me.chkSupervisor)
        Me.fraGlobalSettings.Controls.Add(Me.chkLocked)
        Me.fraGlobalSettings.Controls.Add(Me.chkLoggedOn)
        Me.fraGlobalSettings.Controls.Add(Me._lblFormLabel_6)
        Me.fraGlobalSettings.Controls.Add(Me._lblFormLabel_5)
        Me.fraGlobalSettings.Controls.Add(Me._lblFormLabel_4)
        Me.fraGlobalSettings.Controls.Add(Me._lblFormLabel_3)
        Me.fraGlobalSettings.Controls.Add(Me._lblFormLabel_2)
        Me.fraGlobalSettings.Controls.Add(Me._lblFormLabel_1)
        Me.fraGlobalSettings.Controls.Add(Me._lblFormLabel_9)
        Me.fraGlobalSettings.Controls.Add(Me._lblFormLabel_16)
        Me.fraGlobalSettings.Controls.Add(Me._lblFormLabel_15)
        Me.fraGlobalSettings.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraGlobalSettings.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraGlobalSettings.Location = New System.Drawing.Point(248, 280)
        Me.fraGlobalSettings.Name = "fraGlobalSettings"
        Me.fraGlobalSettings.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraGlobalSettings.Size = New System.Drawing.Size(507, 81)
        Me.fraGlobalSettings.TabIndex = 22
        Me.fraGlobalSettings.TabStop = False
        Me.fraGlobalSettings.Text = "Global Settings"
        '
        'chkProcessPortalUpdates
        '
        Me.chkProcessPortalUpdates.BackColor = System.Drawing.SystemColors.Control
        Me.chkProcessPortalUpdates.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkProcessPortalUpdates.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkProcessPortalUpdates.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkProcessPortalUpdates.Location = New System.Drawing.Point(446, 58)
        Me.chkProcessPortalUpdates.Name = "chkProcessPortalUpdates"
        Me.chkProcessPortalUpdates.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkProcessPortalUpdates.Size = New System.Drawing.Size(17, 17)
        Me.chkProcessPortalUpdates.TabIndex = 52
        Me.chkProcessPortalUpdates.UseVisualStyleBackColor = False
        '
        'lblProcessRecordsFromPortal
        '
        Me.lblProcessRecordsFromPortal.BackColor = System.Drawing.SystemColors.Control
        Me.lblProcessRecordsFromPortal.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblProcessRecordsFromPortal.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProcessRecordsFromPortal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblProcessRecordsFromPortal.Location = New System.Drawing.Point(433, 16)
        Me.lblProcessRecordsFromPortal.Name = "lblProcessRecordsFromPortal"
        Me.lblProcessRecordsFromPortal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblProcessRecordsFromPortal.Size = New System.Drawing.Size(62, 43)
        Me.lblProcessRecordsFromPortal.TabIndex = 51
        Me.lblProcessRecordsFromPortal.Text = "Process Records from Portal"
        '
        'chkHideBulletins
        '
        Me.chkHideBulletins.BackColor = System.Drawing.SystemColors.Control
        Me.chkHideBulletins.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkHideBulletins.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkHideBulletins.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkHideBulletins.Location = New System.Drawing.Point(392, 58)
        Me.chkHideBulletins.Name = "chkHideBulletins"
        Me.chkHideBulletins.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkHideBulletins.Size = New System.Drawing.Size(17, 17)
        Me.chkHideBulletins.TabIndex = 46
        Me.chkHideBulletins.UseVisualStyleBackColor = False
        '
        'chkBackupAllowed
        '
        Me.chkBackupAllowed.BackColor = System.Drawing.SystemColors.Control
        Me.chkBackupAllowed.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkBackupAllowed.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkBackupAllowed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkBackupAllowed.Location = New System.Drawing.Point(345, 58)
        Me.chkBackupAllowed.Name = "chkBackupAllowed"
        Me.chkBackupAllowed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkBackupAllowed.Size = New System.Drawing.Size(17, 17)
        Me.chkBackupAllowed.TabIndex = 45
        Me.chkBackupAllowed.UseVisualStyleBackColor = False
        '
        'chkFBIAllowed
        '
        Me.chkFBIAllowed.BackColor = System.Drawing.SystemColors.Control
        Me.chkFBIAllowed.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkFBIAllowed.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFBIAllowed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkFBIAllowed.Location = New System.Drawing.Point(298, 58)
        Me.chkFBIAllowed.Name = "chkFBIAllowed"
        Me.chkFBIAllowed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkFBIAllowed.Size = New System.Drawing.Size(17, 17)
        Me.chkFBIAllowed.TabIndex = 44
        Me.chkFBIAllowed.UseVisualStyleBackColor = False
        '
        'chkCreateCompanies
        '
        Me.chkCreateCompanies.BackColor = System.Drawing.SystemColors.Control
        Me.chkCreateCompanies.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCreateCompanies.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCreateCompanies.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCreateCompanies.Location = New System.Drawing.Point(251, 58)
        Me.chkCreateCompanies.Name = "chkCreateCompanies"
        Me.chkCreateCompanies.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCreateCompanies.Size = New System.Drawing.Size(17, 17)
        Me.chkCreateCompanies.TabIndex = 38
        Me.chkCreateCompanies.UseVisualStyleBackColor = False
        '
        'chkShowReportSelection
        '
        Me.chkShowReportSelection.BackColor = System.Drawing.SystemColors.Control
        Me.chkShowReportSelection.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkShowReportSelection.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkShowReportSelection.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkShowReportSelection.Location = New System.Drawing.Point(204, 58)
        Me.chkShowReportSelection.Name = "chkShowReportSelection"
        Me.chkShowReportSelection.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkShowReportSelection.Size = New System.Drawing.Size(17, 17)
        Me.chkShowReportSelection.TabIndex = 35
        Me.chkShowReportSelection.UseVisualStyleBackColor = False
        '
        'chkQPayAllowed
        '
        Me.chkQPayAllowed.BackColor = System.Drawing.SystemColors.Control
        Me.chkQPayAllowed.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQPayAllowed.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkQPayAllowed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQPayAllowed.Location = New System.Drawing.Point(157, 58)
        Me.chkQPayAllowed.Name = "chkQPayAllowed"
        Me.chkQPayAllowed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQPayAllowed.Size = New System.Drawing.Size(17, 17)
        Me.chkQPayAllowed.TabIndex = 13
        Me.chkQPayAllowed.Text = "chkQPay"
        Me.chkQPayAllowed.UseVisualStyleBackColor = False
        '
        'chkSupervisor
        '
        Me.chkSupervisor.BackColor = System.Drawing.SystemColors.Control
        Me.chkSupervisor.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSupervisor.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSupervisor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSupervisor.Location = New System.Drawing.Point(110, 58)
        Me.chkSupervisor.Name = "chkSupervisor"
        Me.chkSupervisor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSupervisor.Size = New System.Drawing.Size(17, 17)
        Me.chkSupervisor.TabIndex = 12
        Me.chkSupervisor.Text = "Check1"
        Me.chkSupervisor.UseVisualStyleBackColor = False
        '
        'chkLocked
        '
        Me.chkLocked.BackColor = System.Drawing.SystemColors.Control
        Me.chkLocked.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkLocked.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkLocked.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkLocked.Location = New System.Drawing.Point(63, 58)
        Me.chkLocked.Name = "chkLocked"
        Me.chkLocked.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkLocked.Size = New System.Drawing.Size(17, 17)
        Me.chkLocked.TabIndex = 11
        Me.chkLocked.Text = "Check8"
        Me.chkLocked.UseVisualStyleBackColor = False
        '
        'chkLoggedOn
        '
        Me.chkLoggedOn.BackColor = System.Drawing.SystemColors.Control
        Me.chkLoggedOn.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkLoggedOn.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkLoggedOn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkLoggedOn.Location = New System.Drawing.Point(16, 58)
        Me.chkLoggedOn.Name = "chkLoggedOn"
        Me.chkLoggedOn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkLoggedOn.Size = New System.Drawing.Size(17, 17)
        Me.chkLoggedOn.TabIndex = 10
        Me.chkLoggedOn.Text = "Check7"
        Me.chkLoggedOn.UseVisualStyleBackColor = False
        '
        '_lblFormLabel_6
        '
        Me._lblFormLabel_6.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_6, CType(6, Short))
        Me._lblFormLabel_6.Location = New System.Drawing.Point(381, 16)
        Me._lblFormLabel_6.Name = "_lblFormLabel_6"
        Me._lblFormLabel_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_6.Size = New System.Drawing.Size(49, 33)
        Me._lblFormLabel_6.TabIndex = 48
        Me._lblFormLabel_6.Text = "Hide Bulletins"
        '
        '_lblFormLabel_5
        '
        Me._lblFormLabel_5.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_5, CType(5, Short))
        Me._lblFormLabel_5.Location = New System.Drawing.Point(334, 16)
        Me._lblFormLabel_5.Name = "_lblFormLabel_5"
        Me._lblFormLabel_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_5.Size = New System.Drawing.Size(51, 33)
        Me._lblFormLabel_5.TabIndex = 47
        Me._lblFormLabel_5.Text = "Backup Allowed"
        '
        '_lblFormLabel_4
        '
        Me._lblFormLabel_4.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_4, CType(4, Short))
        Me._lblFormLabel_4.Location = New System.Drawing.Point(288, 16)
        Me._lblFormLabel_4.Name = "_lblFormLabel_4"
        Me._lblFormLabel_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_4.Size = New System.Drawing.Size(48, 41)
        Me._lblFormLabel_4.TabIndex = 43
        Me._lblFormLabel_4.Text = "FBI Allowed"
        '
        '_lblFormLabel_3
        '
        Me._lblFormLabel_3.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_3, CType(3, Short))
        Me._lblFormLabel_3.Location = New System.Drawing.Point(227, 16)
        Me._lblFormLabel_3.Name = "_lblFormLabel_3"
        Me._lblFormLabel_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_3.Size = New System.Drawing.Size(60, 41)
        Me._lblFormLabel_3.TabIndex = 37
        Me._lblFormLabel_3.Text = "Create Companies"
        '
        '_lblFormLabel_2
        '
        Me._lblFormLabel_2.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_2, CType(2, Short))
        Me._lblFormLabel_2.Location = New System.Drawing.Point(176, 16)
        Me._lblFormLabel_2.Name = "_lblFormLabel_2"
        Me._lblFormLabel_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_2.Size = New System.Drawing.Size(52, 42)
        Me._lblFormLabel_2.TabIndex = 36
        Me._lblFormLabel_2.Text = "Show Report Selection"
        '
        '_lblFormLabel_1
        '
        Me._lblFormLabel_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_1, CType(1, Short))
        Me._lblFormLabel_1.Location = New System.Drawing.Point(136, 16)
        Me._lblFormLabel_1.Name = "_lblFormLabel_1"
        Me._lblFormLabel_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_1.Size = New System.Drawing.Size(41, 43)
        Me._lblFormLabel_1.TabIndex = 34
        Me._lblFormLabel_1.Text = "Allow Payroll Mode"
        '
        '_lblFormLabel_9
        '
        Me._lblFormLabel_9.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_9, CType(9, Short))
        Me._lblFormLabel_9.Location = New System.Drawing.Point(80, 16)
        Me._lblFormLabel_9.Name = "_lblFormLabel_9"
        Me._lblFormLabel_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_9.Size = New System.Drawing.Size(60, 17)
        Me._lblFormLabel_9.TabIndex = 33
        Me._lblFormLabel_9.Text = "Supervisor"
        '
        '_lblFormLabel_16
        '
        Me._lblFormLabel_16.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_16.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_16.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_16, CType(16, Short))
        Me._lblFormLabel_16.Location = New System.Drawing.Point(40, 28)
        Me._lblFormLabel_16.Name = "_lblFormLabel_16"
        Me._lblFormLabel_16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_16.Size = New System.Drawing.Size(43, 17)
        Me._lblFormLabel_16.TabIndex = 32
        Me._lblFormLabel_16.Text = "Locked"
        '
        '_lblFormLabel_15
        '
        Me._lblFormLabel_15.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_15.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_15.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_15, CType(15, Short))
        Me._lblFormLabel_15.Location = New System.Drawing.Point(8, 16)
        Me._lblFormLabel_15.Name = "_lblFormLabel_15"
        Me._lblFormLabel_15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_15.Size = New System.Drawing.Size(49, 25)
        Me._lblFormLabel_15.TabIndex = 31
        Me._lblFormLabel_15.Text = "Logged On"
        '
        'cmdAddNewUser
        '
        Me.cmdAddNewUser.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAddNewUser.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAddNewUser.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAddNewUser.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAddNewUser.Location = New System.Drawing.Point(535, 367)
        Me.cmdAddNewUser.Name = "cmdAddNewUser"
        Me.cmdAddNewUser.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAddNewUser.Size = New System.Drawing.Size(64, 45)
        Me.cmdAddNewUser.TabIndex = 17
        Me.cmdAddNewUser.Text = "&Add New User"
        Me.cmdAddNewUser.UseVisualStyleBackColor = False
        '
        'fraEmployee
        '
        Me.fraEmployee.BackColor = System.Drawing.SystemColors.Control
        Me.fraEmployee.Controls.Add(Me.chkViewEmp)
        Me.fraEmployee.Controls.Add(Me.chkBackProEmp)
        Me.fraEmployee.Controls.Add(Me.chkDelEmp)
        Me.fraEmployee.Controls.Add(Me.chkChgEmp)
        Me.fraEmployee.Controls.Add(Me._lblFormLabel_14)
        Me.fraEmployee.Controls.Add(Me._lblFormLabel_13)
        Me.fraEmployee.Controls.Add(Me._lblFormLabel_12)
        Me.fraEmployee.Controls.Add(Me._lblFormLabel_11)
        Me.fraEmployee.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraEmployee.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraEmployee.Location = New System.Drawing.Point(8, 176)
        Me.fraEmployee.Name = "fraEmployee"
        Me.fraEmployee.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraEmployee.Size = New System.Drawing.Size(233, 97)
        Me.fraEmployee.TabIndex = 20
        Me.fraEmployee.TabStop = False
        Me.fraEmployee.Text = "Company"
        '
        'chkViewEmp
        '
        Me.chkViewEmp.BackColor = System.Drawing.SystemColors.Control
        Me.chkViewEmp.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkViewEmp.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkViewEmp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkViewEmp.Location = New System.Drawing.Point(120, 72)
        Me.chkViewEmp.Name = "chkViewEmp"
        Me.chkViewEmp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkViewEmp.Size = New System.Drawing.Size(17, 17)
        Me.chkViewEmp.TabIndex = 4
        Me.chkViewEmp.Text = "Check6"
        Me.chkViewEmp.UseVisualStyleBackColor = False
        '
        'chkBackProEmp
        '
        Me.chkBackProEmp.BackColor = System.Drawing.SystemColors.Control
        Me.chkBackProEmp.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkBackProEmp.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkBackProEmp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkBackProEmp.Location = New System.Drawing.Point(176, 72)
        Me.chkBackProEmp.Name = "chkBackProEmp"
        Me.chkBackProEmp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkBackProEmp.Size = New System.Drawing.Size(17, 17)
        Me.chkBackProEmp.TabIndex = 5
        Me.chkBackProEmp.Text = "Check5"
        Me.chkBackProEmp.UseVisualStyleBackColor = False
        '
        'chkDelEmp
        '
        Me.chkDelEmp.BackColor = System.Drawing.SystemColors.Control
        Me.chkDelEmp.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkDelEmp.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDelEmp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDelEmp.Location = New System.Drawing.Point(64, 72)
        Me.chkDelEmp.Name = "chkDelEmp"
        Me.chkDelEmp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkDelEmp.Size = New System.Drawing.Size(17, 17)
        Me.chkDelEmp.TabIndex = 3
        Me.chkDelEmp.Text = "Check4"
        Me.chkDelEmp.UseVisualStyleBackColor = False
        '
        'chkChgEmp
        '
        Me.chkChgEmp.BackColor = System.Drawing.SystemColors.Control
        Me.chkChgEmp.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkChgEmp.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkChgEmp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkChgEmp.Location = New System.Drawing.Point(8, 72)
        Me.chkChgEmp.Name = "chkChgEmp"
        Me.chkChgEmp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkChgEmp.Size = New System.Drawing.Size(17, 17)
        Me.chkChgEmp.TabIndex = 2
        Me.chkChgEmp.Text = "Check3"
        Me.chkChgEmp.UseVisualStyleBackColor = False
        '
        '_lblFormLabel_14
        '
        Me._lblFormLabel_14.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_14.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_14.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_14, CType(14, Short))
        Me._lblFormLabel_14.Location = New System.Drawing.Point(120, 24)
        Me._lblFormLabel_14.Name = "_lblFormLabel_14"
        Me._lblFormLabel_14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_14.Size = New System.Drawing.Size(53, 33)
        Me._lblFormLabel_14.TabIndex = 30
        Me._lblFormLabel_14.Text = "View Employee"
        '
        '_lblFormLabel_13
        '
        Me._lblFormLabel_13.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_13.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_13.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_13, CType(13, Short))
        Me._lblFormLabel_13.Location = New System.Drawing.Point(176, 24)
        Me._lblFormLabel_13.Name = "_lblFormLabel_13"
        Me._lblFormLabel_13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_13.Size = New System.Drawing.Size(53, 43)
        Me._lblFormLabel_13.TabIndex = 29
        Me._lblFormLabel_13.Text = "Back Process Employee "
        '
        '_lblFormLabel_12
        '
        Me._lblFormLabel_12.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_12.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_12.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_12, CType(12, Short))
        Me._lblFormLabel_12.Location = New System.Drawing.Point(64, 24)
        Me._lblFormLabel_12.Name = "_lblFormLabel_12"
        Me._lblFormLabel_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_12.Size = New System.Drawing.Size(54, 33)
        Me._lblFormLabel_12.TabIndex = 28
        Me._lblFormLabel_12.Text = "Delete Employee "
        '
        '_lblFormLabel_11
        '
        Me._lblFormLabel_11.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_11.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_11, CType(11, Short))
        Me._lblFormLabel_11.Location = New System.Drawing.Point(8, 24)
        Me._lblFormLabel_11.Name = "_lblFormLabel_11"
        Me._lblFormLabel_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_11.Size = New System.Drawing.Size(54, 33)
        Me._lblFormLabel_11.TabIndex = 27
        Me._lblFormLabel_11.Text = "Change Employee "
        '
        'fraCompany
        '
        Me.fraCompany.BackColor = System.Drawing.SystemColors.Control
        Me.fraCompany.Controls.Add(Me.chkViewComp)
        Me.fraCompany.Controls.Add(Me.chkChgComp)
        Me.fraCompany.Controls.Add(Me._lblFormLabel_0)
        Me.fraCompany.Controls.Add(Me._lblFormLabel_10)
        Me.fraCompany.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraCompany.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraCompany.Location = New System.Drawing.Point(248, 176)
        Me.fraCompany.Name = "fraCompany"
        Me.fraCompany.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraCompany.Size = New System.Drawing.Size(169, 97)
        Me.fraCompany.TabIndex = 21
        Me.fraCompany.TabStop = False
        Me.fraCompany.Text = "Company"
        '
        'chkViewComp
        '
        Me.chkViewComp.BackColor = System.Drawing.SystemColors.Control
        Me.chkViewComp.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkViewComp.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkViewComp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkViewComp.Location = New System.Drawing.Point(8, 52)
        Me.chkViewComp.Name = "chkViewComp"
        Me.chkViewComp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkViewComp.Size = New System.Drawing.Size(17, 17)
        Me.chkViewComp.TabIndex = 6
        Me.chkViewComp.Text = "chkViewComp"
        Me.chkViewComp.UseVisualStyleBackColor = False
        '
        'chkChgComp
        '
        Me.chkChgComp.BackColor = System.Drawing.SystemColors.Control
        Me.chkChgComp.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkChgComp.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkChgComp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkChgComp.Location = New System.Drawing.Point(80, 52)
        Me.chkChgComp.Name = "chkChgComp"
        Me.chkChgComp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkChgComp.Size = New System.Drawing.Size(17, 17)
        Me.chkChgComp.TabIndex = 7
        Me.chkChgComp.Text = "Check2"
        Me.chkChgComp.UseVisualStyleBackColor = False
        '
        '_lblFormLabel_0
        '
        Me._lblFormLabel_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_0, CType(0, Short))
        Me._lblFormLabel_0.Location = New System.Drawing.Point(8, 20)
        Me._lblFormLabel_0.Name = "_lblFormLabel_0"
        Me._lblFormLabel_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_0.Size = New System.Drawing.Size(53, 33)
        Me._lblFormLabel_0.TabIndex = 26
        Me._lblFormLabel_0.Text = "View Company"
        '
        '_lblFormLabel_10
        '
        Me._lblFormLabel_10.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_10.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_10, CType(10, Short))
        Me._lblFormLabel_10.Location = New System.Drawing.Point(72, 20)
        Me._lblFormLabel_10.Name = "_lblFormLabel_10"
        Me._lblFormLabel_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_10.Size = New System.Drawing.Size(53, 33)
        Me._lblFormLabel_10.TabIndex = 25
        Me._lblFormLabel_10.Text = "Change Company "
        '
        'ilsTreeview
        '
        Me.ilsTreeview.ImageStream = CType(resources.GetObject("ilsTreeview.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ilsTreeview.TransparentColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ilsTreeview.Images.SetKeyName(0, "FolderClosed")
        Me.ilsTreeview.Images.SetKeyName(1, "FolderOpen")
        Me.ilsTreeview.Images.SetKeyName(2, "User")
        '
        'cmdPrint
        '
        Me.cmdPrint.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPrint.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPrint.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrint.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPrint.Location = New System.Drawing.Point(391, 367)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPrint.Size = New System.Drawing.Size(64, 45)
        Me.cmdPrint.TabIndex = 15
        Me.cmdPrint.Text = "&Print"
        Me.cmdPrint.UseVisualStyleBackColor = False
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(607, 367)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(64, 45)
        Me.cmdCancel.TabIndex = 18
        Me.cmdCancel.Text = "&Close"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'cmdSave
        '
        Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSave.Enabled = False
        Me.cmdSave.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSave.Location = New System.Drawing.Point(679, 367)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSave.Size = New System.Drawing.Size(64, 45)
        Me.cmdSave.TabIndex = 19
        Me.cmdSave.Text = "&Save"
        Me.cmdSave.UseVisualStyleBackColor = False
        '
        'lstCompany
        '
        Me.lstCompany.BackColor = System.Drawing.SystemColors.Window
        Me.lstCompany.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstCompany.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstCompany.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstCompany.ItemHeight = 14
        Me.lstCompany.Location = New System.Drawing.Point(256, 8)
        Me.lstCompany.Name = "lstCompany"
        Me.lstCompany.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstCompany.Size = New System.Drawing.Size(496, 158)
        Me.lstCompany.TabIndex = 1
        '
        'txtUsername
        '
        Me.txtUsername.AcceptsReturn = True
        Me.txtUsername.BackColor = System.Drawing.SystemColors.Window
        Me.txtUsername.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtUsername.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUsername.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtUsername.Location = New System.Drawing.Point(8, 299)
        Me.txtUsername.MaxLength = 15
        Me.txtUsername.Name = "txtUsername"
        Me.txtUsername.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtUsername.Size = New System.Drawing.Size(97, 20)
        Me.txtUsername.TabIndex = 8
        '
        'txtPassword
        '
        Me.txtPassword.AcceptsReturn = True
        Me.txtPassword.BackColor = System.Drawing.SystemColors.Window
        Me.txtPassword.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPassword.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPassword.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPassword.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtPassword.Location = New System.Drawing.Point(128, 300)
        Me.txtPassword.MaxLength = 8
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPassword.Size = New System.Drawing.Size(89, 20)
        Me.txtPassword.TabIndex = 9
        '
        'cmdLocking
        '
        Me.cmdLocking.BackColor = System.Drawing.SystemColors.Control
        Me.cmdLocking.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdLocking.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdLocking.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdLocking.Location = New System.Drawing.Point(319, 367)
        Me.cmdLocking.Name = "cmdLocking"
        Me.cmdLocking.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdLocking.Size = New System.Drawing.Size(64, 45)
        Me.cmdLocking.TabIndex = 14
        Me.cmdLocking.Text = "&Lockout All"
        Me.cmdLocking.UseVisualStyleBackColor = False
        '
        'tvwUsers
        '
        Me.tvwUsers.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tvwUsers.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tvwUsers.LabelEdit = True
        Me.tvwUsers.Location = New System.Drawing.Point(8, 8)
        Me.tvwUsers.Name = "tvwUsers"
        Me.tvwUsers.Size = New System.Drawing.Size(241, 161)
        Me.tvwUsers.TabIndex = 0
        '
        '_lblFormLabel_17
        '
        Me._lblFormLabel_17.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_17.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_17.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_17, CType(17, Short))
        Me._lblFormLabel_17.Location = New System.Drawing.Point(8, 283)
        Me._lblFormLabel_17.Name = "_lblFormLabel_17"
        Me._lblFormLabel_17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_17.Size = New System.Drawing.Size(81, 17)
        Me._lblFormLabel_17.TabIndex = 24
        Me._lblFormLabel_17.Text = "User Name"
        '
        '_lblFormLabel_18
        '
        Me._lblFormLabel_18.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_18.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_18.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_18, CType(18, Short))
        Me._lblFormLabel_18.Location = New System.Drawing.Point(125, 283)
        Me._lblFormLabel_18.Name = "_lblFormLabel_18"
        Me._lblFormLabel_18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_18.Size = New System.Drawing.Size(81, 17)
        Me._lblFormLabel_18.TabIndex = 23
        Me._lblFormLabel_18.Text = "Password"
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.file})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(764, 24)
        Me.MainMenu1.TabIndex = 40
        '
        'file
        '
        Me.file.Name = "file"
        Me.file.Size = New System.Drawing.Size(12, 20)
        '
        'txtDisplayname
        '
        Me.txtDisplayname.AcceptsReturn = True
        Me.txtDisplayname.BackColor = System.Drawing.SystemColors.Window
        Me.txtDisplayname.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDisplayname.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDisplayname.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDisplayname.Location = New System.Drawing.Point(8, 344)
        Me.txtDisplayname.MaxLength = 15
        Me.txtDisplayname.Name = "txtDisplayname"
        Me.txtDisplayname.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDisplayname.Size = New System.Drawing.Size(209, 20)
        Me.txtDisplayname.TabIndex = 41
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 327)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(81, 17)
        Me.Label1.TabIndex = 42
        Me.Label1.Text = "Display Name"
        '
        'frmUserManagement
        '
        Me.AcceptButton = Me.cmdSave
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(764, 433)
        Me.Controls.Add(Me.txtDisplayname)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.fraApplyCompanies)
        Me.Controls.Add(Me.cmdDeleteUser)
        Me.Controls.Add(Me.fraGlobalSettings)
        Me.Controls.Add(Me.cmdAddNewUser)
        Me.Controls.Add(Me.fraEmployee)
        Me.Controls.Add(Me.fraCompany)
        Me.Controls.Add(Me.cmdPrint)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.lstCompany)
        Me.Controls.Add(Me.txtUsername)
        Me.Controls.Add(Me.txtPassword)
        Me.Controls.Add(Me.cmdLocking)
        Me.Controls.Add(Me.tvwUsers)
        Me.Controls.Add(Me._lblFormLabel_17)
        Me.Controls.Add(Me._lblFormLabel_18)
        Me.Controls.Add(Me.MainMenu1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 41)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = mstr_MODULE_NAME
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "User Management"
        Me.fraApplyCompanies.ResumeLayout(False)
        Me.fraGlobalSettings.ResumeLayout(False)
        Me.fraEmployee.ResumeLayout(False)
        Me.fraCompany.ResumeLayout(False)
        CType(Me.lblFormLabel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
