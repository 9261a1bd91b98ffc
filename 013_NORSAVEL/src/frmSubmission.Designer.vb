<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmSubmission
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
	Public WithEvents cmdInverseSelection As System.Windows.Forms.Button
	Public WithEvents cmdSelectAll As System.Windows.Forms.Button
	Public WithEvents prgSubmission As System.Windows.Forms.ProgressBar
	Public WithEvents cmdTPVS As System.Windows.Forms.Button
	Public WithEvents cmdVSIPS As System.Windows.Forms.Button
	Public WithEvents tmrSchedule As System.Windows.Forms.Timer
	Public WithEvents tmrTime As System.Windows.Forms.Timer
	Public WithEvents cmdDelete As System.Windows.Forms.Button
	Public WithEvents mecScheduledDate As System.Windows.Forms.MaskedTextBox
	Public WithEvents mecScheduledTime As System.Windows.Forms.MaskedTextBox
	Public WithEvents Frame4 As System.Windows.Forms.GroupBox
	Public WithEvents mecCurrentDate As System.Windows.Forms.MaskedTextBox
	Public WithEvents mecCurrentTime As System.Windows.Forms.MaskedTextBox
	Public WithEvents Frame3 As System.Windows.Forms.GroupBox
	Public WithEvents cmdSave As System.Windows.Forms.Button
	Public WithEvents cmdDeactivate As System.Windows.Forms.Button
	Public WithEvents cmdActivate As System.Windows.Forms.Button
	Public WithEvents lvwSubmissions As System.Windows.Forms.ListView
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents filSelection As Microsoft.VisualBasic.Compatibility.VB6.FileListBox
	Public WithEvents lstCompany As System.Windows.Forms.ListBox
	Public WithEvents fraCompany As System.Windows.Forms.GroupBox
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents cmdUpdate As System.Windows.Forms.Button
	Public WithEvents mecEditDate As System.Windows.Forms.MaskedTextBox
	Public WithEvents mecEditTime As System.Windows.Forms.MaskedTextBox
	Public WithEvents lblInfo As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdDeselectAll As System.Windows.Forms.Button
    Friend WithEvents chkNoDelay As System.Windows.Forms.CheckBox
    Public WithEvents cmdDeleteSelection As System.Windows.Forms.Button
    Friend WithEvents lblActivateMsg As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdInverseSelection = New System.Windows.Forms.Button()
        Me.cmdSelectAll = New System.Windows.Forms.Button()
        Me.cmdTPVS = New System.Windows.Forms.Button()
        Me.cmdVSIPS = New System.Windows.Forms.Button()
        Me.cmdDeleteSelection = New System.Windows.Forms.Button()
        Me.prgSubmission = New System.Windows.Forms.ProgressBar()
        Me.tmrSchedule = New System.Windows.Forms.Timer(Me.components)
        Me.tmrTime = New System.Windows.Forms.Timer(Me.components)
        Me.cmdDelete = New System.Windows.Forms.Button()
        Me.Frame4 = New System.Windows.Forms.GroupBox()
        Me.mecScheduledDate = New System.Windows.Forms.MaskedTextBox()
        Me.mecScheduledTime = New System.Windows.Forms.MaskedTextBox()
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me.mecCurrentDate = New System.Windows.Forms.MaskedTextBox()
        Me.mecCurrentTime = New System.Windows.Forms.MaskedTextBox()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.cmdDeactivate = New System.Windows.Forms.Button()
        Me.cmdActivate = New System.Windows.Forms.Button()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.lvwSubmissions = New System.Windows.Forms.ListView()
        Me.fraCompany = New System.Windows.Forms.GroupBox()
        Me.filSelection = New Microsoft.VisualBasic.Compatibility.VB6.FileListBox()
        Me.lstCompany = New System.Windows.Forms.ListBox()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdUpdate = New System.Windows.Forms.Button()
        Me.mecEditDate = New System.Windows.Forms.MaskedTextBox()
        Me.mecEditTime = New System.Windows.Forms.MaskedTextBox()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdDeselectAll = New System.Windows.Forms.Button()
        Me.chkNoDelay = New System.Windows.Forms.CheckBox()
        Me.lblActivateMsg = New System.Windows.Forms.Label()
        Me.Frame4.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.fraCompany.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdInverseSelection
        '
        Me.cmdInverseSelection.BackColor = System.Drawing.SystemColors.Control
        Me.cmdInverseSelection.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdInverseSelection.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdInverseSelection.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdInverseSelection.Location = New System.Drawing.Point(168, 383)
        Me.cmdInverseSelection.Name = "cmdInverseSelection"
        Me.cmdInverseSelection.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdInverseSelection.Size = New System.Drawing.Size(73, 50)
        Me.cmdInverseSelection.TabIndex = 0
        Me.cmdInverseSelection.Text = "&Inverse Selection"
        Me.ToolTip1.SetToolTip(Me.cmdInverseSelection, "Click to exit without making any changes")
        Me.cmdInverseSelection.UseVisualStyleBackColor = False
        '
        'cmdSelectAll
        '
        Me.cmdSelectAll.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSelectAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSelectAll.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSelectAll.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSelectAll.Location = New System.Drawing.Point(8, 383)
        Me.cmdSelectAll.Name = "cmdSelectAll"
        Me.cmdSelectAll.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSelectAll.Size = New System.Drawing.Size(73, 50)
        Me.cmdSelectAll.TabIndex = 0
        Me.cmdSelectAll.Text = "&SelectAll"
        Me.ToolTip1.SetToolTip(Me.cmdSelectAll, "Click to exit without making any changes")
        Me.cmdSelectAll.UseVisualStyleBackColor = False
        '
        'cmdTPVS
        '
        Me.cmdTPVS.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTPVS.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdTPVS.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTPVS.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTPVS.Location = New System.Drawing.Point(333, 288)
        Me.cmdTPVS.Name = "cmdTPVS"
        Me.cmdTPVS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdTPVS.Size = New System.Drawing.Size(60, 37)
        Me.cmdTPVS.TabIndex = 0
        Me.cmdTPVS.Text = "&TPVS Activte"
        Me.ToolTip1.SetToolTip(Me.cmdTPVS, "Transmit XML")
        Me.cmdTPVS.UseVisualStyleBackColor = False
        '
        'cmdVSIPS
        '
        Me.cmdVSIPS.BackColor = System.Drawing.SystemColors.Control
        Me.cmdVSIPS.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdVSIPS.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdVSIPS.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdVSIPS.Location = New System.Drawing.Point(262, 288)
        Me.cmdVSIPS.Name = "cmdVSIPS"
        Me.cmdVSIPS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdVSIPS.Size = New System.Drawing.Size(60, 37)
        Me.cmdVSIPS.TabIndex = 0
        Me.cmdVSIPS.Text = "&VSIPS Activate"
        Me.ToolTip1.SetToolTip(Me.cmdVSIPS, "Transmit XML")
        Me.cmdVSIPS.UseVisualStyleBackColor = False
        '
        'cmdDeleteSelection
        '
        Me.cmdDeleteSelection.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDeleteSelection.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDeleteSelection.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDeleteSelection.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDeleteSelection.Location = New System.Drawing.Point(249, 383)
        Me.cmdDeleteSelection.Name = "cmdDeleteSelection"
        Me.cmdDeleteSelection.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDeleteSelection.Size = New System.Drawing.Size(73, 50)
        Me.cmdDeleteSelection.TabIndex = 28
        Me.cmdDeleteSelection.Text = "&Delete Selection"
        Me.ToolTip1.SetToolTip(Me.cmdDeleteSelection, "Click to exit without making any changes")
        Me.cmdDeleteSelection.UseVisualStyleBackColor = False
        '
        'prgSubmission
        '
        Me.prgSubmission.Location = New System.Drawing.Point(264, 352)
        Me.prgSubmission.Name = "prgSubmission"
        Me.prgSubmission.Size = New System.Drawing.Size(129, 17)
        Me.prgSubmission.TabIndex = 0
        '
        'tmrSchedule
        '
        Me.tmrSchedule.Enabled = True
        Me.tmrSchedule.Interval = 60000
        '
        'tmrTime
        '
        Me.tmrTime.Enabled = True
        Me.tmrTime.Interval = 2000
        '
        'cmdDelete
        '
        Me.cmdDelete.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDelete.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDelete.Enabled = False
        Me.cmdDelete.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDelete.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDelete.Location = New System.Drawing.Point(480, 400)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDelete.Size = New System.Drawing.Size(73, 33)
        Me.cmdDelete.TabIndex = 0
        Me.cmdDelete.Text = "&Delete"
        Me.cmdDelete.UseVisualStyleBackColor = False
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.mecScheduledDate)
        Me.Frame4.Controls.Add(Me.mecScheduledTime)
        Me.Frame4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(256, 87)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame4.Size = New System.Drawing.Size(145, 57)
        Me.Frame4.TabIndex = 25
        Me.Frame4.TabStop = False
        Me.Frame4.Text = "Scheduled Date Time"
        '
        'mecScheduledDate
        '
        Me.mecScheduledDate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mecScheduledDate.Location = New System.Drawing.Point(8, 24)
        Me.mecScheduledDate.Mask = "##/##/####"
        Me.mecScheduledDate.Name = "mecScheduledDate"
        Me.mecScheduledDate.Size = New System.Drawing.Size(81, 20)
        Me.mecScheduledDate.TabIndex = 0
        Me.mecScheduledDate.Tag = "DOB|1"
        '
        'mecScheduledTime
        '
        Me.mecScheduledTime.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mecScheduledTime.Location = New System.Drawing.Point(96, 24)
        Me.mecScheduledTime.Mask = "##:##"
        Me.mecScheduledTime.Name = "mecScheduledTime"
        Me.mecScheduledTime.Size = New System.Drawing.Size(41, 20)
        Me.mecScheduledTime.TabIndex = 0
        Me.mecScheduledTime.Tag = "DOB|1"
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.mecCurrentDate)
        Me.Frame3.Controls.Add(Me.mecCurrentTime)
        Me.Frame3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(256, 24)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(145, 57)
        Me.Frame3.TabIndex = 24
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Current Date Time"
        '
        'mecCurrentDate
        '
        Me.mecCurrentDate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mecCurrentDate.Location = New System.Drawing.Point(8, 24)
        Me.mecCurrentDate.Mask = "##/##/####"
        Me.mecCurrentDate.Name = "mecCurrentDate"
        Me.mecCurrentDate.Size = New System.Drawing.Size(81, 20)
        Me.mecCurrentDate.TabIndex = 0
        Me.mecCurrentDate.Tag = "DOB|1"
        '
        'mecCurrentTime
        '
        Me.mecCurrentTime.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mecCurrentTime.Location = New System.Drawing.Point(96, 24)
        Me.mecCurrentTime.Mask = "##:##"
        Me.mecCurrentTime.Name = "mecCurrentTime"
        Me.mecCurrentTime.Size = New System.Drawing.Size(41, 20)
        Me.mecCurrentTime.TabIndex = 0
        Me.mecCurrentTime.Tag = "DOB|1"
        '
        'cmdSave
        '
        Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSave.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSave.Location = New System.Drawing.Point(296, 167)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSave.Size = New System.Drawing.Size(81, 33)
        Me.cmdSave.TabIndex = 0
        Me.cmdSave.Text = ">>>>>>"
        Me.cmdSave.UseVisualStyleBackColor = False
        '
        'cmdDeactivate
        '
        Me.cmdDeactivate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDeactivate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDeactivate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDeactivate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDeactivate.Location = New System.Drawing.Point(296, 256)
        Me.cmdDeactivate.Name = "cmdDeactivate"
        Me.cmdDeactivate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDeactivate.Size = New System.Drawing.Size(81, 45)
        Me.cmdDeactivate.TabIndex = 0
        Me.cmdDeactivate.Text = "&Deactivate Timer"
        Me.cmdDeactivate.UseVisualStyleBackColor = False
        '
        'cmdActivate
        '
        Me.cmdActivate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdActivate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdActivate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdActivate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdActivate.Location = New System.Drawing.Point(296, 206)
        Me.cmdActivate.Name = "cmdActivate"
        Me.cmdActivate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdActivate.Size = New System.Drawing.Size(81, 44)
        Me.cmdActivate.TabIndex = 0
        Me.cmdActivate.Text = "&Activate Timer"
        Me.cmdActivate.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.lvwSubmissions)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(408, 16)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(305, 353)
        Me.Frame1.TabIndex = 23
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Submissions Scheduled"
        '
        'lvwSubmissions
        '
        Me.lvwSubmissions.BackColor = System.Drawing.SystemColors.Window
        Me.lvwSubmissions.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvwSubmissions.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lvwSubmissions.HideSelection = False
        Me.lvwSubmissions.Location = New System.Drawing.Point(8, 16)
        Me.lvwSubmissions.Name = "lvwSubmissions"
        Me.lvwSubmissions.Size = New System.Drawing.Size(289, 323)
        Me.lvwSubmissions.TabIndex = 0
        Me.lvwSubmissions.UseCompatibleStateImageBehavior = False
        '
        'fraCompany
        '
        Me.fraCompany.BackColor = System.Drawing.SystemColors.Control
        Me.fraCompany.Controls.Add(Me.filSelection)
        Me.fraCompany.Controls.Add(Me.lstCompany)
        Me.fraCompany.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraCompany.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraCompany.Location = New System.Drawing.Point(0, 16)
        Me.fraCompany.Name = "fraCompany"
        Me.fraCompany.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraCompany.Size = New System.Drawing.Size(249, 361)
        Me.fraCompany.TabIndex = 20
        Me.fraCompany.TabStop = False
        Me.fraCompany.Text = "Submissions available to schedule"
        '
        'filSelection
        '
        Me.filSelection.BackColor = System.Drawing.SystemColors.Window
        Me.filSelection.Cursor = System.Windows.Forms.Cursors.Default
        Me.filSelection.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.filSelection.ForeColor = System.Drawing.SystemColors.WindowText
        Me.filSelection.FormattingEnabled = True
        Me.filSelection.Location = New System.Drawing.Point(8, 16)
        Me.filSelection.Name = "filSelection"
        Me.filSelection.Pattern = "EOY*.xml"
        Me.filSelection.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.filSelection.Size = New System.Drawing.Size(229, 326)
        Me.filSelection.TabIndex = 0
        '
        'lstCompany
        '
        Me.lstCompany.BackColor = System.Drawing.SystemColors.Window
        Me.lstCompany.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstCompany.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstCompany.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstCompany.ItemHeight = 14
        Me.lstCompany.Location = New System.Drawing.Point(8, 328)
        Me.lstCompany.Name = "lstCompany"
        Me.lstCompany.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstCompany.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstCompany.Size = New System.Drawing.Size(217, 18)
        Me.lstCompany.TabIndex = 21
        Me.lstCompany.Visible = False
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(640, 400)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(73, 33)
        Me.cmdCancel.TabIndex = 0
        Me.cmdCancel.Text = "&Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'cmdUpdate
        '
        Me.cmdUpdate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdUpdate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdUpdate.Enabled = False
        Me.cmdUpdate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdUpdate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdUpdate.Location = New System.Drawing.Point(560, 400)
        Me.cmdUpdate.Name = "cmdUpdate"
        Me.cmdUpdate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdUpdate.Size = New System.Drawing.Size(73, 33)
        Me.cmdUpdate.TabIndex = 0
        Me.cmdUpdate.Text = "&Update"
        Me.cmdUpdate.UseVisualStyleBackColor = False
        '
        'mecEditDate
        '
        Me.mecEditDate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mecEditDate.Location = New System.Drawing.Point(576, 376)
        Me.mecEditDate.Mask = "##/##/####"
        Me.mecEditDate.Name = "mecEditDate"
        Me.mecEditDate.Size = New System.Drawing.Size(81, 20)
        Me.mecEditDate.TabIndex = 0
        Me.mecEditDate.Tag = "DOB|1"
        '
        'mecEditTime
        '
        Me.mecEditTime.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mecEditTime.Location = New System.Drawing.Point(664, 376)
        Me.mecEditTime.Mask = "##:##"
        Me.mecEditTime.Name = "mecEditTime"
        Me.mecEditTime.Size = New System.Drawing.Size(41, 20)
        Me.mecEditTime.TabIndex = 0
        Me.mecEditTime.Tag = "DOB|1"
        '
        'lblInfo
        '
        Me.lblInfo.BackColor = System.Drawing.SystemColors.Control
        Me.lblInfo.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblInfo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblInfo.Location = New System.Drawing.Point(256, 328)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblInfo.Size = New System.Drawing.Size(145, 49)
        Me.lblInfo.TabIndex = 26
        Me.lblInfo.Text = "Submisson Schedule Active"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(201, 17)
        Me.Label1.TabIndex = 22
        '
        'cmdDeselectAll
        '
        Me.cmdDeselectAll.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdDeselectAll.Location = New System.Drawing.Point(87, 383)
        Me.cmdDeselectAll.Name = "cmdDeselectAll"
        Me.cmdDeselectAll.Size = New System.Drawing.Size(75, 50)
        Me.cmdDeselectAll.TabIndex = 0
        Me.cmdDeselectAll.Text = "&Deselect All"
        Me.cmdDeselectAll.UseVisualStyleBackColor = False
        '
        'chkNoDelay
        '
        Me.chkNoDelay.AutoSize = True
        Me.chkNoDelay.Location = New System.Drawing.Point(366, 400)
        Me.chkNoDelay.Name = "chkNoDelay"
        Me.chkNoDelay.Size = New System.Drawing.Size(69, 18)
        Me.chkNoDelay.TabIndex = 27
        Me.chkNoDelay.Text = "No Delay"
        Me.chkNoDelay.UseVisualStyleBackColor = True
        '
        'lblActivateMsg
        '
        Me.lblActivateMsg.AutoSize = True
        Me.lblActivateMsg.ForeColor = System.Drawing.Color.Red
        Me.lblActivateMsg.Location = New System.Drawing.Point(253, 150)
        Me.lblActivateMsg.Name = "lblActivateMsg"
        Me.lblActivateMsg.Size = New System.Drawing.Size(153, 14)
        Me.lblActivateMsg.TabIndex = 30
        Me.lblActivateMsg.Text = "Enter time to activate selection"
        '
        'frmSubmission
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(719, 438)
        Me.Controls.Add(Me.lblActivateMsg)
        Me.Controls.Add(Me.cmdDeleteSelection)
        Me.Controls.Add(Me.chkNoDelay)
        Me.Controls.Add(Me.cmdDeselectAll)
        Me.Controls.Add(Me.cmdInverseSelection)
        Me.Controls.Add(Me.cmdSelectAll)
        Me.Controls.Add(Me.prgSubmission)
        Me.Controls.Add(Me.cmdTPVS)
        Me.Controls.Add(Me.cmdVSIPS)
        Me.Controls.Add(Me.cmdDelete)
        Me.Controls.Add(Me.Frame4)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.cmdDeactivate)
        Me.Controls.Add(Me.cmdActivate)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.fraCompany)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdUpdate)
        Me.Controls.Add(Me.mecEditDate)
        Me.Controls.Add(Me.mecEditTime)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSubmission"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Schedule FBI Submissions"
        Me.Frame4.ResumeLayout(False)
        Me.Frame4.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.fraCompany.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
