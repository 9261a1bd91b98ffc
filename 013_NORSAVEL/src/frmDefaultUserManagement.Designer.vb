<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDefaultUserManagement
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents chkHideBulletins As System.Windows.Forms.CheckBox
	Public WithEvents chkBackupAllowed As System.Windows.Forms.CheckBox
	Public WithEvents chkFBI As System.Windows.Forms.CheckBox
	Public WithEvents chkSupervisor As System.Windows.Forms.CheckBox
	Public WithEvents chkQPayAllowed As System.Windows.Forms.CheckBox
	Public WithEvents chkShowReportSelection As System.Windows.Forms.CheckBox
	Public WithEvents chkCreateCompanies As System.Windows.Forms.CheckBox
	Public WithEvents _lblFormLabel_6 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_5 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_4 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_9 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_1 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_2 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_3 As System.Windows.Forms.Label
	Public WithEvents Frame3 As System.Windows.Forms.GroupBox
	Public WithEvents cmdSave As System.Windows.Forms.Button
	Public WithEvents cmdClose As System.Windows.Forms.Button
	Public WithEvents chkChgComp As System.Windows.Forms.CheckBox
	Public WithEvents chkViewComp As System.Windows.Forms.CheckBox
	Public WithEvents _lblFormLabel_10 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_0 As System.Windows.Forms.Label
	Public WithEvents fraCompany As System.Windows.Forms.GroupBox
	Public WithEvents chkChgEmp As System.Windows.Forms.CheckBox
	Public WithEvents chkDelEmp As System.Windows.Forms.CheckBox
	Public WithEvents chkBackProEmp As System.Windows.Forms.CheckBox
	Public WithEvents chkViewEmp As System.Windows.Forms.CheckBox
	Public WithEvents _lblFormLabel_11 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_12 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_13 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_14 As System.Windows.Forms.Label
	Public WithEvents fraEmployee As System.Windows.Forms.GroupBox
	Public WithEvents lblFormLabel As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.Frame3 = New System.Windows.Forms.GroupBox
        Me.chkProcessPortalUpdates = New System.Windows.Forms.CheckBox
        Me.lblProcessRecordsFromPortal = New System.Windows.Forms.Label
        Me.chkHideBulletins = New System.Windows.Forms.CheckBox
        Me.chkBackupAllowed = New System.Windows.Forms.CheckBox
        Me.chkFBI = New System.Windows.Forms.CheckBox
        Me.chkSupervisor = New System.Windows.Forms.CheckBox
        Me.chkQPayAllowed = New System.Windows.Forms.CheckBox
        Me.chkShowReportSelection = New System.Windows.Forms.CheckBox
        Me.chkCreateCompanies = New System.Windows.Forms.CheckBox
        Me._lblFormLabel_6 = New System.Windows.Forms.Label
        Me._lblFormLabel_5 = New System.Windows.Forms.Label
        Me._lblFormLabel_4 = New System.Windows.Forms.Label
        Me._lblFormLabel_9 = New System.Windows.Forms.Label
        Me._lblFormLabel_1 = New System.Windows.Forms.Label
        Me._lblFormLabel_2 = New System.Windows.Forms.Label
        Me._lblFormLabel_3 = New System.Windows.Forms.Label
        Me.cmdSave = New System.Windows.Forms.Button
        Me.cmdClose = New System.Windows.Forms.Button
        Me.fraCompany = New System.Windows.Forms.GroupBox
        Me.chkChgComp = New System.Windows.Forms.CheckBox
        Me.chkViewComp = New System.Windows.Forms.CheckBox
        Me._lblFormLabel_10 = New System.Windows.Forms.Label
        Me._lblFormLabel_0 = New System.Windows.Forms.Label
        Me.fraEmployee = New System.Windows.Forms.GroupBox
        Me.chkChgEmp = New System.Windows.Forms.CheckBox
        Me.chkDelEmp = New System.Windows.Forms.CheckBox
        Me.chkBackProEmp = New System.Windows.Forms.CheckBox
        Me.chkViewEmp = New System.Windows.Forms.CheckBox
        Me._lblFormLabel_11 = New System.Windows.Forms.Label
        Me._lblFormLabel_12 = New System.Windows.Forms.Label
        Me._lblFormLabel_13 = New System.Windows.Forms.Label
        Me._lblFormLabel_14 = New System.Windows.Forms.Label
        Me.lblFormLabel = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.Frame3.SuspendLayout()
        Me.fraCompany.SuspendLayout()
        Me.fraEmployee.SuspendLayout()
        CType(Me.lblFormLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.chkProcessPortalUpdates)
        Me.Frame3.Controls.Add(Me.lblProcessRecordsFromPortal)
        Me.Frame3.Controls.Add(Me.chkHideBulletins)
        Me.Frame3.Controls.Add(Me.chkBackupAllowed)
        Me.Frame3.Controls.Add(Me.chkFBI)
        Me.Frame3.Controls.Add(Me.chkSupervisor)
        Me.Frame3.Controls.Add(Me.chkQPayAllowed)
        Me.Frame3.Controls.Add(Me.chkShowReportSelection)
        Me.Frame3.Controls.Add(Me.chkCreateCompanies)
        Me.Frame3.Controls.Add(Me._lblFormLabel_6)
        Me.Frame3.Controls.Add(Me._lblFormLabel_5)
        Me.Frame3.Controls.Add(Me._lblFormLabel_4)
        Me.Frame3.Controls.Add(Me._lblFormLabel_9)
        Me.Frame3.Controls.Add(Me._lblFormLabel_1)
        Me.Frame3.Controls.Add(Me._lblFormLabel_2)
        Me.Frame3.Controls.Add(Me._lblFormLabel_3)
        Me.Frame3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(8, 120)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(482, 90)
        Me.Frame3.TabIndex = 16
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Global Settings"
        '
        'chkProcessPortalUpdates
        '
        Me.chkProcessPortalUpdates.BackColor = System.Drawing.SystemColors.Control
        Me.chkProcessPortalUpdates.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkProcessPortalUpdates.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkProcessPortalUpdates.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkProcessPortalUpdates.Location = New System.Drawing.Point(420, 60)
        Me.chkProcessPortalUpdates.Name = "chkProcessPortalUpdates"
        Me.chkProcessPortalUpdates.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkProcessPortalUpdates.Size = New System.Drawing.Size(17, 17)
        Me.chkProcessPortalUpdates.TabIndex = 54
        Me.chkProcessPortalUpdates.UseVisualStyleBackColor = False
        '
        'lblProcessRecordsFromPortal
        '
        Me.lblProcessRecordsFromPortal.BackColor = System.Drawing.SystemColors.Control
        Me.lblProcessRecordsFromPortal.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblProcessRecordsFromPortal.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProcessRecordsFromPortal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblProcessRecordsFromPortal.Location = New System.Drawing.Point(405, 16)
        Me.lblProcessRecordsFromPortal.Name = "lblProcessRecordsFromPortal"
        Me.lblProcessRecordsFromPortal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblProcessRecordsFromPortal.Size = New System.Drawing.Size(71, 43)
        Me.lblProcessRecordsFromPortal.TabIndex = 53
        Me.lblProcessRecordsFromPortal.Text = "Process Records from Portal"
        '
        'chkHideBulletins
        '
        Me.chkHideBulletins.BackColor = System.Drawing.SystemColors.Control
        Me.chkHideBulletins.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkHideBulletins.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkHideBulletins.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkHideBulletins.Location = New System.Drawing.Point(361, 60)
        Me.chkHideBulletins.Name = "chkHideBulletins"
        Me.chkHideBulletins.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkHideBulletins.Size = New System.Drawing.Size(17, 17)
        Me.chkHideBulletins.TabIndex = 30
        Me.chkHideBulletins.UseVisualStyleBackColor = False
        '
        'chkBackupAllowed
        '
        Me.chkBackupAllowed.BackColor = System.Drawing.SystemColors.Control
        Me.chkBackupAllowed.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkBackupAllowed.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkBackupAllowed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkBackupAllowed.Location = New System.Drawing.Point(306, 60)
        Me.chkBackupAllowed.Name = "chkBackupAllowed"
        Me.chkBackupAllowed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkBackupAllowed.Size = New System.Drawing.Size(17, 17)
        Me.chkBackupAllowed.TabIndex = 28
        Me.chkBackupAllowed.UseVisualStyleBackColor = False
        '
        'chkFBI
        '
        Me.chkFBI.BackColor = System.Drawing.SystemColors.Control
        Me.chkFBI.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkFBI.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFBI.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkFBI.Location = New System.Drawing.Point(16, 60)
        Me.chkFBI.Name = "chkFBI"
        Me.chkFBI.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkFBI.Size = New System.Drawing.Size(17, 17)
        Me.chkFBI.TabIndex = 25
        Me.chkFBI.UseVisualStyleBackColor = False
        '
        'chkSupervisor
        '
        Me.chkSupervisor.BackColor = System.Drawing.SystemColors.Control
        Me.chkSupervisor.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSupervisor.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSupervisor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSupervisor.Location = New System.Drawing.Point(64, 60)
        Me.chkSupervisor.Name = "chkSupervisor"
        Me.chkSupervisor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSupervisor.Size = New System.Drawing.Size(17, 17)
        Me.chkSupervisor.TabIndex = 20
        Me.chkSupervisor.Text = "Check1"
        Me.chkSupervisor.UseVisualStyleBackColor = False
        '
        'chkQPayAllowed
        '
        Me.chkQPayAllowed.BackColor = System.Drawing.SystemColors.Control
        Me.chkQPayAllowed.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQPayAllowed.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkQPayAllowed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQPayAllowed.Location = New System.Drawing.Point(123, 60)
        Me.chkQPayAllowed.Name = "chkQPayAllowed"
        Me.chkQPayAllowed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQPayAllowed.Size = New System.Drawing.Size(17, 17)
        Me.chkQPayAllowed.TabIndex = 19
        Me.chkQPayAllowed.Text = "chkQPay"
        Me.chkQPayAllowed.UseVisualStyleBackColor = False
        '
        'chkShowReportSelection
        '
        Me.chkShowReportSelection.BackColor = System.Drawing.SystemColors.Control
        Me.chkShowReportSelection.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkShowReportSelection.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkShowReportSelection.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkShowReportSelection.Location = New System.Drawing.Point(193, 60)
        Me.chkShowReportSelection.Name = "chkShowReportSelection"
        Me.chkShowReportSelection.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkShowReportSelection.Size = New System.Drawing.Size(17, 17)
        Me.chkShowReportSelection.TabIndex = 18
        Me.chkShowReportSelection.UseVisualStyleBackColor = False
        '
        'chkCreateCompanies
        '
        Me.chkCreateCompanies.BackColor = System.Drawing.SystemColors.Control
        Me.chkCreateCompanies.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCreateCompanies.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCreateCompanies.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCreateCompanies.Location = New System.Drawing.Point(251, 60)
        Me.chkCreateCompanies.Name = "chkCreateCompanies"
        Me.chkCreateCompanies.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCreateCompanies.Size = New System.Drawing.Size(17, 17)
        Me.chkCreateCompanies.TabIndex = 17
        Me.chkCreateCompanies.UseVisualStyleBackColor = False
        '
        '_lblFormLabel_6
        '
        Me._lblFormLabel_6.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_6, CType(6, Short))
        Me._lblFormLabel_6.Location = New System.Drawing.Point(347, 16)
        Me._lblFormLabel_6.Name = "_lblFormLabel_6"
        Me._lblFormLabel_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_6.Size = New System.Drawing.Size(50, 33)
        Me._lblFormLabel_6.TabIndex = 29
        Me._lblFormLabel_6.Text = "Hide Bulletins"
        '
        '_lblFormLabel_5
        '
        Me._lblFormLabel_5.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_5, CType(5, Short))
        Me._lblFormLabel_5.Location = New System.Drawing.Point(293, 16)
        Me._lblFormLabel_5.Name = "_lblFormLabel_5"
        Me._lblFormLabel_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_5.Size = New System.Drawing.Size(48, 33)
        Me._lblFormLabel_5.TabIndex = 27
        Me._lblFormLabel_5.Text = "Backup Allowed"
        '
        '_lblFormLabel_4
        '
        Me._lblFormLabel_4.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_4, CType(4, Short))
        Me._lblFormLabel_4.Location = New System.Drawing.Point(13, 16)
        Me._lblFormLabel_4.Name = "_lblFormLabel_4"
        Me._lblFormLabel_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_4.Size = New System.Drawing.Size(25, 17)
        Me._lblFormLabel_4.TabIndex = 26
        Me._lblFormLabel_4.Text = "FBI"
        '
        '_lblFormLabel_9
        '
        Me._lblFormLabel_9.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_9, CType(9, Short))
        Me._lblFormLabel_9.Location = New System.Drawing.Point(47, 16)
        Me._lblFormLabel_9.Name = "_lblFormLabel_9"
        Me._lblFormLabel_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_9.Size = New System.Drawing.Size(61, 29)
        Me._lblFormLabel_9.TabIndex = 24
        Me._lblFormLabel_9.Text = "Supervisor"
        '
        '_lblFormLabel_1
        '
        Me._lblFormLabel_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_1, CType(1, Short))
        Me._lblFormLabel_1.Location = New System.Drawing.Point(105, 16)
        Me._lblFormLabel_1.Name = "_lblFormLabel_1"
        Me._lblFormLabel_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_1.Size = New System.Drawing.Size(71, 33)
        Me._lblFormLabel_1.TabIndex = 23
        Me._lblFormLabel_1.Text = "Allow Payroll Mode"
        '
        '_lblFormLabel_2
        '
        Me._lblFormLabel_2.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_2, CType(2, Short))
        Me._lblFormLabel_2.Location = New System.Drawing.Point(178, 16)
        Me._lblFormLabel_2.Name = "_lblFormLabel_2"
        Me._lblFormLabel_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_2.Size = New System.Drawing.Size(48, 41)
        Me._lblFormLabel_2.TabIndex = 22
        Me._lblFormLabel_2.Text = "Show Report Selection"
        '
        '_lblFormLabel_3
        '
        Me._lblFormLabel_3.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_3, CType(3, Short))
        Me._lblFormLabel_3.Location = New System.Drawing.Point(231, 16)
        Me._lblFormLabel_3.Name = "_lblFormLabel_3"
        Me._lblFormLabel_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_3.Size = New System.Drawing.Size(63, 41)
        Me._lblFormLabel_3.TabIndex = 21
        Me._lblFormLabel_3.Text = "Create Companies"
        '
        'cmdSave
        '
        Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSave.Enabled = False
        Me.cmdSave.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSave.Location = New System.Drawing.Point(426, 216)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSave.Size = New System.Drawing.Size(64, 33)
        Me.cmdSave.TabIndex = 15
        Me.cmdSave.Text = "&Save"
        Me.cmdSave.UseVisualStyleBackColor = False
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClose.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClose.Location = New System.Drawing.Point(352, 216)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClose.Size = New System.Drawing.Size(64, 33)
        Me.cmdClose.TabIndex = 14
        Me.cmdClose.Text = "&Close"
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'fraCompany
        '
        Me.fraCompany.BackColor = System.Drawing.SystemColors.Control
        Me.fraCompany.Controls.Add(Me.chkChgComp)
        Me.fraCompany.Controls.Add(Me.chkViewComp)
        Me.fraCompany.Controls.Add(Me._lblFormLabel_10)
        Me.fraCompany.Controls.Add(Me._lblFormLabel_0)
        Me.fraCompany.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraCompany.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraCompany.Location = New System.Drawing.Point(259, 8)
        Me.fraCompany.Name = "fraCompany"
        Me.fraCompany.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraCompany.Size = New System.Drawing.Size(231, 97)
        Me.fraCompany.TabIndex = 9
        Me.fraCompany.TabStop = False
        Me.fraCompany.Text = "Company"
        '
        'chkChgComp
        '
        Me.chkChgComp.BackColor = System.Drawing.SystemColors.Control
        Me.chkChgComp.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkChgComp.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkChgComp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkChgComp.Location = New System.Drawing.Point(92, 72)
        Me.chkChgComp.Name = "chkChgComp"
        Me.chkChgComp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkChgComp.Size = New System.Drawing.Size(17, 17)
        Me.chkChgComp.TabIndex = 11
        Me.chkChgComp.Text = "Check2"
        Me.chkChgComp.UseVisualStyleBackColor = False
        '
        'chkViewComp
        '
        Me.chkViewComp.BackColor = System.Drawing.SystemColors.Control
        Me.chkViewComp.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkViewComp.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkViewComp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkViewComp.Location = New System.Drawing.Point(19, 72)
        Me.chkViewComp.Name = "chkViewComp"
        Me.chkViewComp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkViewComp.Size = New System.Drawing.Size(17, 17)
        Me.chkViewComp.TabIndex = 10
        Me.chkViewComp.Text = "chkViewComp"
        Me.chkViewComp.UseVisualStyleBackColor = False
        '
        '_lblFormLabel_10
        '
        Me._lblFormLabel_10.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_10.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_10, CType(10, Short))
        Me._lblFormLabel_10.Location = New System.Drawing.Point(89, 20)
        Me._lblFormLabel_10.Name = "_lblFormLabel_10"
        Me._lblFormLabel_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_10.Size = New System.Drawing.Size(55, 33)
        Me._lblFormLabel_10.TabIndex = 13
        Me._lblFormLabel_10.Text = "Change Company "
        '
        '_lblFormLabel_0
        '
        Me._lblFormLabel_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_0, CType(0, Short))
        Me._lblFormLabel_0.Location = New System.Drawing.Point(16, 20)
        Me._lblFormLabel_0.Name = "_lblFormLabel_0"
        Me._lblFormLabel_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_0.Size = New System.Drawing.Size(56, 33)
        Me._lblFormLabel_0.TabIndex = 12
        Me._lblFormLabel_0.Text = "View Company"
        '
        'fraEmployee
        '
        Me.fraEmployee.BackColor = System.Drawing.SystemColors.Control
        Me.fraEmployee.Controls.Add(Me.chkChgEmp)
        Me.fraEmployee.Controls.Add(Me.chkDelEmp)
        Me.fraEmployee.Controls.Add(Me.chkBackProEmp)
        Me.fraEmployee.Controls.Add(Me.chkViewEmp)
        Me.fraEmployee.Controls.Add(Me._lblFormLabel_11)
        Me.fraEmployee.Controls.Add(Me._lblFormLabel_12)
        Me.fraEmployee.Controls.Add(Me._lblFormLabel_13)
        Me.fraEmployee.Controls.Add(Me._lblFormLabel_14)
        Me.fraEmployee.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraEmployee.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraEmployee.Location = New System.Drawing.Point(8, 8)
        Me.fraEmployee.Name = "fraEmployee"
        Me.fraEmployee.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraEmployee.Size = New System.Drawing.Size(245, 97)
        Me.fraEmployee.TabIndex = 0
        Me.fraEmployee.TabStop = False
        Me.fraEmployee.Text = "Employee"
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
        Me.chkChgEmp.TabIndex = 4
        Me.chkChgEmp.Text = "Check3"
        Me.chkChgEmp.UseVisualStyleBackColor = False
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
        Me.chkBackProEmp.TabIndex = 2
        Me.chkBackProEmp.Text = "Check5"
        Me.chkBackProEmp.UseVisualStyleBackColor = False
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
        Me.chkViewEmp.TabIndex = 1
        Me.chkViewEmp.Text = "Check6"
        Me.chkViewEmp.UseVisualStyleBackColor = False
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
        Me._lblFormLabel_11.Size = New System.Drawing.Size(56, 33)
        Me._lblFormLabel_11.TabIndex = 8
        Me._lblFormLabel_11.Text = "Change Employee "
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
        Me._lblFormLabel_12.Size = New System.Drawing.Size(57, 33)
        Me._lblFormLabel_12.TabIndex = 7
        Me._lblFormLabel_12.Text = "Delete Employee "
        '
        '_lblFormLabel_13
        '
        Me._lblFormLabel_13.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_13.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_13.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_13, CType(13, Short))
        Me._lblFormLabel_13.Location = New System.Drawing.Point(176, 20)
        Me._lblFormLabel_13.Name = "_lblFormLabel_13"
        Me._lblFormLabel_13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_13.Size = New System.Drawing.Size(63, 43)
        Me._lblFormLabel_13.TabIndex = 6
        Me._lblFormLabel_13.Text = "Back Process Employee "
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
        Me._lblFormLabel_14.Size = New System.Drawing.Size(65, 33)
        Me._lblFormLabel_14.TabIndex = 5
        Me._lblFormLabel_14.Text = "View Employee"
        '
        'frmDefaultUserManagement
        '
        Me.AcceptButton = Me.cmdSave
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(502, 263)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.fraCompany)
        Me.Controls.Add(Me.fraEmployee)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(4, 30)
        Me.Name = "frmDefaultUserManagement"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Default User Management"
        Me.Frame3.ResumeLayout(False)
        Me.fraCompany.ResumeLayout(False)
        Me.fraEmployee.ResumeLayout(False)
        CType(Me.lblFormLabel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents chkProcessPortalUpdates As System.Windows.Forms.CheckBox
    Public WithEvents lblProcessRecordsFromPortal As System.Windows.Forms.Label
#End Region
End Class
