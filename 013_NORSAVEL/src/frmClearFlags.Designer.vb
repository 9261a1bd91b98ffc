<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmClearFlags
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
	Public WithEvents cmdClearFlags As System.Windows.Forms.Button
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents cboReports As System.Windows.Forms.ComboBox
	Public WithEvents fraPayFrequency As System.Windows.Forms.GroupBox
	Public WithEvents cboEnd As System.Windows.Forms.ComboBox
	Public WithEvents cboStart As System.Windows.Forms.ComboBox
	Public WithEvents _lblTaxPeriod_1 As System.Windows.Forms.Label
	Public WithEvents _lblTaxPeriod_0 As System.Windows.Forms.Label
	Public WithEvents fraTaxPeriods As System.Windows.Forms.GroupBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	Public WithEvents lblTaxPeriod As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	'------------------------------------------------------------------------------
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.cmdClearFlags = New System.Windows.Forms.Button
		Me.cmdCancel = New System.Windows.Forms.Button
		Me.fraTaxPeriods = New System.Windows.Forms.GroupBox
		Me.cboEnd = New System.Windows.Forms.ComboBox
		Me.cboStart = New System.Windows.Forms.ComboBox
		Me._lblTaxPeriod_1 = New System.Windows.Forms.Label
		Me._lblTaxPeriod_0 = New System.Windows.Forms.Label
		Me.cboReports = New System.Windows.Forms.ComboBox
		Me.fraPayFrequency = New System.Windows.Forms.GroupBox
		Me.optPayFrequencyMonthly = New System.Windows.Forms.RadioButton
		Me.optPayFrequency4Weekly = New System.Windows.Forms.RadioButton
		Me.optPayFrequency2Weekly = New System.Windows.Forms.RadioButton
		Me.optPayFrequencyWeekly = New System.Windows.Forms.RadioButton
		Me.lblTaxPeriod = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(components)
		Me.chkAllPayFreq = New System.Windows.Forms.CheckBox
		Me.chkIncLeavers = New System.Windows.Forms.CheckBox
		Me.fraTaxPeriods.SuspendLayout()
		Me.fraPayFrequency.SuspendLayout()
		CType(Me.lblTaxPeriod, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'cmdClearFlags
		'
		Me.cmdClearFlags.BackColor = System.Drawing.SystemColors.Control
		Me.cmdClearFlags.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdClearFlags.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdClearFlags.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdClearFlags.Location = New System.Drawing.Point(124, 213)
		Me.cmdClearFlags.Name = "cmdClearFlags"
		Me.cmdClearFlags.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdClearFlags.Size = New System.Drawing.Size(78, 33)
		Me.cmdClearFlags.TabIndex = 13
		Me.cmdClearFlags.Text = "&Clear Flags"
		Me.ToolTip1.SetToolTip(Me.cmdClearFlags, "Save all changes")
		Me.cmdClearFlags.UseVisualStyleBackColor = False
		'
		'cmdCancel
		'
		Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.Location = New System.Drawing.Point(208, 213)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancel.Size = New System.Drawing.Size(60, 33)
		Me.cmdCancel.TabIndex = 12
		Me.cmdCancel.Text = "&Cancel"
		Me.ToolTip1.SetToolTip(Me.cmdCancel, "Save all changes")
		Me.cmdCancel.UseVisualStyleBackColor = False
		'
		'fraTaxPeriods
		'
		Me.fraTaxPeriods.BackColor = System.Drawing.SystemColors.Control
		Me.fraTaxPeriods.Controls.Add(Me.cboEnd)
		Me.fraTaxPeriods.Controls.Add(Me.cboStart)
		Me.fraTaxPeriods.Controls.Add(Me._lblTaxPeriod_1)
		Me.fraTaxPeriods.Controls.Add(Me._lblTaxPeriod_0)
		Me.fraTaxPeriods.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraTaxPeriods.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraTaxPeriods.Location = New System.Drawing.Point(136, 40)
		Me.fraTaxPeriods.Name = "fraTaxPeriods"
		Me.fraTaxPeriods.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraTaxPeriods.Size = New System.Drawing.Size(129, 105)
		Me.fraTaxPeriods.TabIndex = 0
		Me.fraTaxPeriods.TabStop = False
		Me.fraTaxPeriods.Text = "Pay Periods"
		Me.ToolTip1.SetToolTip(Me.fraTaxPeriods, "Range of tax periods to be included")
		'
		'cboEnd
		'
		Me.cboEnd.BackColor = System.Drawing.SystemColors.Window
		Me.cboEnd.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboEnd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboEnd.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboEnd.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboEnd.Location = New System.Drawing.Point(48, 64)
		Me.cboEnd.Name = "cboEnd"
		Me.cboEnd.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboEnd.Size = New System.Drawing.Size(42, 22)
		Me.cboEnd.TabIndex = 2
		'
		'cboStart
		'
		Me.cboStart.BackColor = System.Drawing.SystemColors.Window
		Me.cboStart.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboStart.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboStart.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboStart.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboStart.Location = New System.Drawing.Point(48, 32)
		Me.cboStart.Name = "cboStart"
		Me.cboStart.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboStart.Size = New System.Drawing.Size(42, 22)
		Me.cboStart.TabIndex = 1
		'
		'_lblTaxPeriod_1
		'
		Me._lblTaxPeriod_1.BackColor = System.Drawing.SystemColors.Control
		Me._lblTaxPeriod_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblTaxPeriod_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblTaxPeriod_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTaxPeriod.SetIndex(Me._lblTaxPeriod_1, CType(1, Short))
		Me._lblTaxPeriod_1.Location = New System.Drawing.Point(8, 64)
		Me._lblTaxPeriod_1.Name = "_lblTaxPeriod_1"
		Me._lblTaxPeriod_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblTaxPeriod_1.Size = New System.Drawing.Size(33, 17)
		Me._lblTaxPeriod_1.TabIndex = 4
		Me._lblTaxPeriod_1.Text = "End"
		'
		'_lblTaxPeriod_0
		'
		Me._lblTaxPeriod_0.BackColor = System.Drawing.SystemColors.Control
		Me._lblTaxPeriod_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblTaxPeriod_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblTaxPeriod_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTaxPeriod.SetIndex(Me._lblTaxPeriod_0, CType(0, Short))
		Me._lblTaxPeriod_0.Location = New System.Drawing.Point(8, 32)
		Me._lblTaxPeriod_0.Name = "_lblTaxPeriod_0"
		Me._lblTaxPeriod_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblTaxPeriod_0.Size = New System.Drawing.Size(33, 17)
		Me._lblTaxPeriod_0.TabIndex = 3
		Me._lblTaxPeriod_0.Text = "Start"
		'
		'cboReports
		'
		Me.cboReports.BackColor = System.Drawing.SystemColors.Window
		Me.cboReports.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboReports.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboReports.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboReports.Location = New System.Drawing.Point(8, 8)
		Me.cboReports.Name = "cboReports"
		Me.cboReports.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboReports.Size = New System.Drawing.Size(257, 22)
		Me.cboReports.TabIndex = 11
		Me.cboReports.Text = "Combo1"
		'
		'fraPayFrequency
		'
		Me.fraPayFrequency.BackColor = System.Drawing.SystemColors.Control
		Me.fraPayFrequency.Controls.Add(Me.optPayFrequencyMonthly)
		Me.fraPayFrequency.Controls.Add(Me.optPayFrequency4Weekly)
		Me.fraPayFrequency.Controls.Add(Me.optPayFrequency2Weekly)
		Me.fraPayFrequency.Controls.Add(Me.optPayFrequencyWeekly)
		Me.fraPayFrequency.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraPayFrequency.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraPayFrequency.Location = New System.Drawing.Point(8, 40)
		Me.fraPayFrequency.Name = "fraPayFrequency"
		Me.fraPayFrequency.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraPayFrequency.Size = New System.Drawing.Size(121, 105)
		Me.fraPayFrequency.TabIndex = 6
		Me.fraPayFrequency.TabStop = False
		Me.fraPayFrequency.Text = "Pay Frequency"
		'
		'optPayFrequencyMonthly
		'
		Me.optPayFrequencyMonthly.AutoSize = True
		Me.optPayFrequencyMonthly.Location = New System.Drawing.Point(15, 79)
		Me.optPayFrequencyMonthly.Name = "optPayFrequencyMonthly"
		Me.optPayFrequencyMonthly.Size = New System.Drawing.Size(62, 18)
		Me.optPayFrequencyMonthly.TabIndex = 3
		Me.optPayFrequencyMonthly.TabStop = True
		Me.optPayFrequencyMonthly.Text = "Monthly"
		Me.optPayFrequencyMonthly.UseVisualStyleBackColor = True
		'
		'optPayFrequency4Weekly
		'
		Me.optPayFrequency4Weekly.AutoSize = True
		Me.optPayFrequency4Weekly.Location = New System.Drawing.Point(15, 59)
		Me.optPayFrequency4Weekly.Name = "optPayFrequency4Weekly"
		Me.optPayFrequency4Weekly.Size = New System.Drawing.Size(69, 18)
		Me.optPayFrequency4Weekly.TabIndex = 2
		Me.optPayFrequency4Weekly.TabStop = True
		Me.optPayFrequency4Weekly.Text = "4 Weekly"
		Me.optPayFrequency4Weekly.UseVisualStyleBackColor = True
		'
		'optPayFrequency2Weekly
		'
		Me.optPayFrequency2Weekly.AutoSize = True
		Me.optPayFrequency2Weekly.Location = New System.Drawing.Point(15, 39)
		Me.optPayFrequency2Weekly.Name = "optPayFrequency2Weekly"
		Me.optPayFrequency2Weekly.Size = New System.Drawing.Size(69, 18)
		Me.optPayFrequency2Weekly.TabIndex = 1
		Me.optPayFrequency2Weekly.TabStop = True
		Me.optPayFrequency2Weekly.Text = "2 Weekly"
		Me.optPayFrequency2Weekly.UseVisualStyleBackColor = True
		'
		'optPayFrequencyWeekly
		'
		Me.optPayFrequencyWeekly.AutoSize = True
		Me.optPayFrequencyWeekly.Location = New System.Drawing.Point(15, 19)
		Me.optPayFrequencyWeekly.Name = "optPayFrequencyWeekly"
		Me.optPayFrequencyWeekly.Size = New System.Drawing.Size(60, 18)
		Me.optPayFrequencyWeekly.TabIndex = 0
		Me.optPayFrequencyWeekly.TabStop = True
		Me.optPayFrequencyWeekly.Text = "Weekly"
		Me.optPayFrequencyWeekly.UseVisualStyleBackColor = True
		'
		'chkAllPayFreq
		'
		Me.chkAllPayFreq.AutoSize = True
		Me.chkAllPayFreq.Location = New System.Drawing.Point(15, 154)
		Me.chkAllPayFreq.Name = "chkAllPayFreq"
		Me.chkAllPayFreq.Size = New System.Drawing.Size(165, 18)
		Me.chkAllPayFreq.TabIndex = 14
		Me.chkAllPayFreq.Text = "&Include All Pay Frequencies?"
		Me.chkAllPayFreq.UseVisualStyleBackColor = True
		'
		'chkIncLeavers
		'
		Me.chkIncLeavers.AutoSize = True
		Me.chkIncLeavers.Location = New System.Drawing.Point(15, 178)
		Me.chkIncLeavers.Name = "chkIncLeavers"
		Me.chkIncLeavers.Size = New System.Drawing.Size(109, 18)
		Me.chkIncLeavers.TabIndex = 15
		Me.chkIncLeavers.Text = "Include &Leavers?"
		Me.chkIncLeavers.UseVisualStyleBackColor = True
		'
		'frmClearFlags
		'
		Me.AcceptButton = Me.cmdClearFlags
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(275, 258)
		Me.Controls.Add(Me.chkIncLeavers)
		Me.Controls.Add(Me.chkAllPayFreq)
		Me.Controls.Add(Me.cmdClearFlags)
		Me.Controls.Add(Me.cmdCancel)
		Me.Controls.Add(Me.cboReports)
		Me.Controls.Add(Me.fraPayFrequency)
		Me.Controls.Add(Me.fraTaxPeriods)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.KeyPreview = True
		Me.Location = New System.Drawing.Point(3, 29)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmClearFlags"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Clear Already Printed Flags"
		Me.fraTaxPeriods.ResumeLayout(False)
		Me.fraPayFrequency.ResumeLayout(False)
		Me.fraPayFrequency.PerformLayout()
		CType(Me.lblTaxPeriod, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents chkAllPayFreq As System.Windows.Forms.CheckBox
	Friend WithEvents chkIncLeavers As System.Windows.Forms.CheckBox
	Friend WithEvents optPayFrequencyWeekly As System.Windows.Forms.RadioButton
	Friend WithEvents optPayFrequencyMonthly As System.Windows.Forms.RadioButton
	Friend WithEvents optPayFrequency4Weekly As System.Windows.Forms.RadioButton
	Friend WithEvents optPayFrequency2Weekly As System.Windows.Forms.RadioButton
#End Region 
End Class
