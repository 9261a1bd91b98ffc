<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmVPLink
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
	Public WithEvents cmdSearch As System.Windows.Forms.Button
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents cmdSave As System.Windows.Forms.Button
	Public WithEvents chkActivate As System.Windows.Forms.CheckBox
	Public WithEvents cmdClear As System.Windows.Forms.Button
	Public WithEvents cmdClearHistory As System.Windows.Forms.Button
	Public cmndlgOpen As System.Windows.Forms.OpenFileDialog
	Public cmndlgSave As System.Windows.Forms.SaveFileDialog
	Public cmndlgFont As System.Windows.Forms.FontDialog
	Public cmndlgColor As System.Windows.Forms.ColorDialog
	Public cmndlgPrint As System.Windows.Forms.PrintDialog
	Public WithEvents lblDestination As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_0 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_3 As System.Windows.Forms.Label
	Public WithEvents lblLockStatus As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_2 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_1 As System.Windows.Forms.Label
	Public WithEvents lblFormLabel As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.cmdSearch = New System.Windows.Forms.Button()
		Me.cmdCancel = New System.Windows.Forms.Button()
		Me.cmdSave = New System.Windows.Forms.Button()
		Me.chkActivate = New System.Windows.Forms.CheckBox()
		Me.cmdClear = New System.Windows.Forms.Button()
		Me.cmdClearHistory = New System.Windows.Forms.Button()
		Me.cmndlgOpen = New System.Windows.Forms.OpenFileDialog()
		Me.cmndlgSave = New System.Windows.Forms.SaveFileDialog()
		Me.cmndlgFont = New System.Windows.Forms.FontDialog()
		Me.cmndlgColor = New System.Windows.Forms.ColorDialog()
		Me.cmndlgPrint = New System.Windows.Forms.PrintDialog()
		Me.lblDestination = New System.Windows.Forms.Label()
		Me._lblFormLabel_0 = New System.Windows.Forms.Label()
		Me._lblFormLabel_3 = New System.Windows.Forms.Label()
		Me.lblLockStatus = New System.Windows.Forms.Label()
		Me._lblFormLabel_2 = New System.Windows.Forms.Label()
		Me._lblFormLabel_1 = New System.Windows.Forms.Label()
		Me.lblFormLabel = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(components)
		Me.dtpClearLink = New System.Windows.Forms.DateTimePicker()
		CType(Me.lblFormLabel, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'cmdSearch
		'
		Me.cmdSearch.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSearch.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdSearch.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdSearch.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSearch.Location = New System.Drawing.Point(336, 80)
		Me.cmdSearch.Name = "cmdSearch"
		Me.cmdSearch.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdSearch.Size = New System.Drawing.Size(27, 20)
		Me.cmdSearch.TabIndex = 12
		Me.cmdSearch.Text = "..."
		Me.cmdSearch.UseVisualStyleBackColor = False
		'
		'cmdCancel
		'
		Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.Location = New System.Drawing.Point(240, 216)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancel.Size = New System.Drawing.Size(57, 25)
		Me.cmdCancel.TabIndex = 5
		Me.cmdCancel.Text = "&Cancel"
		Me.cmdCancel.UseVisualStyleBackColor = False
		'
		'cmdSave
		'
		Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdSave.Enabled = False
		Me.cmdSave.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSave.Location = New System.Drawing.Point(304, 216)
		Me.cmdSave.Name = "cmdSave"
		Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdSave.Size = New System.Drawing.Size(57, 25)
		Me.cmdSave.TabIndex = 6
		Me.cmdSave.Text = "&Save"
		Me.cmdSave.UseVisualStyleBackColor = False
		'
		'chkActivate
		'
		Me.chkActivate.BackColor = System.Drawing.SystemColors.Control
		Me.chkActivate.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkActivate.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkActivate.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkActivate.Location = New System.Drawing.Point(8, 8)
		Me.chkActivate.Name = "chkActivate"
		Me.chkActivate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkActivate.Size = New System.Drawing.Size(289, 25)
		Me.chkActivate.TabIndex = 0
		Me.chkActivate.Text = "Activate link to  Calnevo Personnel Manager"
		Me.chkActivate.UseVisualStyleBackColor = False
		'
		'cmdClear
		'
		Me.cmdClear.BackColor = System.Drawing.SystemColors.Control
		Me.cmdClear.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdClear.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdClear.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdClear.Location = New System.Drawing.Point(200, 176)
		Me.cmdClear.Name = "cmdClear"
		Me.cmdClear.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdClear.Size = New System.Drawing.Size(49, 20)
		Me.cmdClear.TabIndex = 4
		Me.cmdClear.Text = "Clear"
		Me.cmdClear.UseVisualStyleBackColor = False
		'
		'cmdClearHistory
		'
		Me.cmdClearHistory.BackColor = System.Drawing.SystemColors.Control
		Me.cmdClearHistory.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdClearHistory.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdClearHistory.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdClearHistory.Location = New System.Drawing.Point(312, 136)
		Me.cmdClearHistory.Name = "cmdClearHistory"
		Me.cmdClearHistory.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdClearHistory.Size = New System.Drawing.Size(49, 20)
		Me.cmdClearHistory.TabIndex = 3
		Me.cmdClearHistory.Text = "Clear"
		Me.cmdClearHistory.UseVisualStyleBackColor = False
		'
		'lblDestination
		'
		Me.lblDestination.BackColor = System.Drawing.SystemColors.Window
		Me.lblDestination.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblDestination.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblDestination.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblDestination.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDestination.Location = New System.Drawing.Point(8, 80)
		Me.lblDestination.Name = "lblDestination"
		Me.lblDestination.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblDestination.Size = New System.Drawing.Size(329, 19)
		Me.lblDestination.TabIndex = 1
		'
		'_lblFormLabel_0
		'
		Me._lblFormLabel_0.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_0, CType(0, Short))
		Me._lblFormLabel_0.Location = New System.Drawing.Point(8, 56)
		Me._lblFormLabel_0.Name = "_lblFormLabel_0"
		Me._lblFormLabel_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_0.Size = New System.Drawing.Size(281, 17)
		Me._lblFormLabel_0.TabIndex = 11
		Me._lblFormLabel_0.Text = "File Locations ..."
		'
		'_lblFormLabel_3
		'
		Me._lblFormLabel_3.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_3, CType(3, Short))
		Me._lblFormLabel_3.Location = New System.Drawing.Point(8, 176)
		Me._lblFormLabel_3.Name = "_lblFormLabel_3"
		Me._lblFormLabel_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_3.Size = New System.Drawing.Size(121, 17)
		Me._lblFormLabel_3.TabIndex = 10
		Me._lblFormLabel_3.Text = "Import Lock Status:"
		'
		'lblLockStatus
		'
		Me.lblLockStatus.BackColor = System.Drawing.SystemColors.Info
		Me.lblLockStatus.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblLockStatus.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblLockStatus.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblLockStatus.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.lblLockStatus.Location = New System.Drawing.Point(128, 176)
		Me.lblLockStatus.Name = "lblLockStatus"
		Me.lblLockStatus.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblLockStatus.Size = New System.Drawing.Size(57, 17)
		Me.lblLockStatus.TabIndex = 9
		Me.lblLockStatus.Text = "Idle"
		Me.lblLockStatus.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_lblFormLabel_2
		'
		Me._lblFormLabel_2.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_2, CType(2, Short))
		Me._lblFormLabel_2.Location = New System.Drawing.Point(8, 139)
		Me._lblFormLabel_2.Name = "_lblFormLabel_2"
		Me._lblFormLabel_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_2.Size = New System.Drawing.Size(203, 17)
		Me._lblFormLabel_2.TabIndex = 8
		Me._lblFormLabel_2.Text = "Clear out Link records processed before:"
		Me._lblFormLabel_2.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_lblFormLabel_1
		'
		Me._lblFormLabel_1.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_1, CType(1, Short))
		Me._lblFormLabel_1.Location = New System.Drawing.Point(8, 120)
		Me._lblFormLabel_1.Name = "_lblFormLabel_1"
		Me._lblFormLabel_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_1.Size = New System.Drawing.Size(161, 17)
		Me._lblFormLabel_1.TabIndex = 7
		Me._lblFormLabel_1.Text = "Clear Link History File ..."
		'
		'dtpClearLink
		'
		Me.dtpClearLink.Location = New System.Drawing.Point(217, 136)
		Me.dtpClearLink.MaxDate = System.Windows.Forms.DateTimePicker.MaximumDateTime
		Me.dtpClearLink.MinDate = New Date(1950, 1, 1, 0, 0, 0, 0)
		Me.dtpClearLink.Name = "dtpClearLink"
		Me.dtpClearLink.Size = New System.Drawing.Size(89, 20)
		Me.dtpClearLink.TabIndex = 13
		'
		'frmVPLink
		'
		Me.AcceptButton = Me.cmdSave
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.cmdCancel
		Me.ClientSize = New System.Drawing.Size(369, 252)
		Me.Controls.Add(Me.dtpClearLink)
		Me.Controls.Add(Me.cmdSearch)
		Me.Controls.Add(Me.cmdCancel)
		Me.Controls.Add(Me.cmdSave)
		Me.Controls.Add(Me.chkActivate)
		Me.Controls.Add(Me.cmdClear)
		Me.Controls.Add(Me.cmdClearHistory)
		Me.Controls.Add(Me.lblDestination)
		Me.Controls.Add(Me._lblFormLabel_0)
		Me.Controls.Add(Me._lblFormLabel_3)
		Me.Controls.Add(Me.lblLockStatus)
		Me.Controls.Add(Me._lblFormLabel_2)
		Me.Controls.Add(Me._lblFormLabel_1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.KeyPreview = True
		Me.Location = New System.Drawing.Point(3, 22)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmVPLink"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Calnevo Personnel Manager Link"
		CType(Me.lblFormLabel, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents dtpClearLink As System.Windows.Forms.DateTimePicker
#End Region 
End Class
