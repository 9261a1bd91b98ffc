<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmBulkPay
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
	Public WithEvents cboPayFrequency As System.Windows.Forms.ComboBox
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents _optPayRateIndicator_1 As System.Windows.Forms.RadioButton
	Public WithEvents _optPayRateIndicator_0 As System.Windows.Forms.RadioButton
	Public WithEvents frmPayRateIndicator As System.Windows.Forms.GroupBox
	Public WithEvents txtUplift As System.Windows.Forms.TextBox
	Public WithEvents chkPercentage As System.Windows.Forms.CheckBox
	Public WithEvents _lblFormLabel_1 As System.Windows.Forms.Label
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents cmdProcess As System.Windows.Forms.Button
	Public WithEvents cmdClose As System.Windows.Forms.Button
	Public WithEvents _optIncrease_1 As System.Windows.Forms.RadioButton
	Public WithEvents _optIncrease_0 As System.Windows.Forms.RadioButton
	Public WithEvents mecEffectiveDate As System.Windows.Forms.MaskedTextBox
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents fraIncreaseDecrease As System.Windows.Forms.GroupBox
	Public WithEvents prgBulkPay As System.Windows.Forms.ProgressBar
	Public WithEvents _lblFormLabel_0 As System.Windows.Forms.Label
	Public WithEvents lblFormLabel As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents optIncrease As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	Public WithEvents optPayRateIndicator As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.Frame1 = New System.Windows.Forms.GroupBox
		Me.cboPayFrequency = New System.Windows.Forms.ComboBox
		Me.frmPayRateIndicator = New System.Windows.Forms.GroupBox
		Me._optPayRateIndicator_1 = New System.Windows.Forms.RadioButton
		Me._optPayRateIndicator_0 = New System.Windows.Forms.RadioButton
		Me.Frame2 = New System.Windows.Forms.GroupBox
		Me.txtUplift = New System.Windows.Forms.TextBox
		Me.chkPercentage = New System.Windows.Forms.CheckBox
		Me._lblFormLabel_1 = New System.Windows.Forms.Label
		Me.cmdProcess = New System.Windows.Forms.Button
		Me.cmdClose = New System.Windows.Forms.Button
		Me.fraIncreaseDecrease = New System.Windows.Forms.GroupBox
		Me._optIncrease_1 = New System.Windows.Forms.RadioButton
		Me._optIncrease_0 = New System.Windows.Forms.RadioButton
		Me.mecEffectiveDate = New System.Windows.Forms.MaskedTextBox
		Me.Label1 = New System.Windows.Forms.Label
		Me.prgBulkPay = New System.Windows.Forms.ProgressBar
		Me._lblFormLabel_0 = New System.Windows.Forms.Label
		Me.lblFormLabel = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
		Me.optIncrease = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
		Me.optPayRateIndicator = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
		Me.Frame1.SuspendLayout()
		Me.frmPayRateIndicator.SuspendLayout()
		Me.Frame2.SuspendLayout()
		Me.fraIncreaseDecrease.SuspendLayout()
		CType(Me.lblFormLabel, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.optIncrease, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.optPayRateIndicator, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me.cboPayFrequency)
		Me.Frame1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(217, 32)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(193, 49)
		Me.Frame1.TabIndex = 14
		Me.Frame1.TabStop = False
		Me.Frame1.Text = "Pay Frequency"
		Me.cboPayFrequency.BackColor = System.Drawing.SystemColors.Window
		Me.cboPayFrequency.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboPayFrequency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboPayFrequency.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboPayFrequency.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboPayFrequency.Location = New System.Drawing.Point(16, 16)
		Me.cboPayFrequency.Name = "cboPayFrequency"
		Me.cboPayFrequency.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboPayFrequency.Size = New System.Drawing.Size(121, 22)
		Me.cboPayFrequency.TabIndex = 2
		Me.frmPayRateIndicator.BackColor = System.Drawing.SystemColors.Control
		Me.frmPayRateIndicator.Controls.Add(Me._optPayRateIndicator_1)
		Me.frmPayRateIndicator.Controls.Add(Me._optPayRateIndicator_0)
		Me.frmPayRateIndicator.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.frmPayRateIndicator.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frmPayRateIndicator.Location = New System.Drawing.Point(216, 96)
		Me.frmPayRateIndicator.Name = "frmPayRateIndicator"
		Me.frmPayRateIndicator.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.frmPayRateIndicator.Size = New System.Drawing.Size(193, 49)
		Me.frmPayRateIndicator.TabIndex = 13
		Me.frmPayRateIndicator.TabStop = False
		Me.frmPayRateIndicator.Text = "Pay Rate Indicator"
		Me._optPayRateIndicator_1.BackColor = System.Drawing.SystemColors.Control
		Me._optPayRateIndicator_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._optPayRateIndicator_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optPayRateIndicator_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optPayRateIndicator.SetIndex(Me._optPayRateIndicator_1, CType(1, Short))
		Me._optPayRateIndicator_1.Location = New System.Drawing.Point(80, 16)
		Me._optPayRateIndicator_1.Name = "_optPayRateIndicator_1"
		Me._optPayRateIndicator_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optPayRateIndicator_1.Size = New System.Drawing.Size(57, 17)
		Me._optPayRateIndicator_1.TabIndex = 4
		Me._optPayRateIndicator_1.TabStop = True
		Me._optPayRateIndicator_1.Text = "Hourly"
		Me._optPayRateIndicator_1.UseVisualStyleBackColor = False
		Me._optPayRateIndicator_0.BackColor = System.Drawing.SystemColors.Control
		Me._optPayRateIndicator_0.Checked = True
		Me._optPayRateIndicator_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._optPayRateIndicator_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optPayRateIndicator_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optPayRateIndicator.SetIndex(Me._optPayRateIndicator_0, CType(0, Short))
		Me._optPayRateIndicator_0.Location = New System.Drawing.Point(16, 16)
		Me._optPayRateIndicator_0.Name = "_optPayRateIndicator_0"
		Me._optPayRateIndicator_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optPayRateIndicator_0.Size = New System.Drawing.Size(57, 17)
		Me._optPayRateIndicator_0.TabIndex = 3
		Me._optPayRateIndicator_0.TabStop = True
		Me._optPayRateIndicator_0.Text = "Salary"
		Me._optPayRateIndicator_0.UseVisualStyleBackColor = False
		Me.Frame2.BackColor = System.Drawing.SystemColors.Control
		Me.Frame2.Controls.Add(Me.txtUplift)
		Me.Frame2.Controls.Add(Me.chkPercentage)
		Me.Frame2.Controls.Add(Me._lblFormLabel_1)
		Me.Frame2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame2.Location = New System.Drawing.Point(11, 151)
		Me.Frame2.Name = "Frame2"
		Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame2.Size = New System.Drawing.Size(398, 57)
		Me.Frame2.TabIndex = 11
		Me.Frame2.TabStop = False
		Me.Frame2.Text = "Amendment"
		Me.txtUplift.AcceptsReturn = True
		Me.txtUplift.BackColor = System.Drawing.SystemColors.Window
		Me.txtUplift.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtUplift.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtUplift.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtUplift.Location = New System.Drawing.Point(208, 32)
		Me.txtUplift.MaxLength = 20
		Me.txtUplift.Name = "txtUplift"
		Me.txtUplift.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtUplift.Size = New System.Drawing.Size(121, 20)
		Me.txtUplift.TabIndex = 6
		Me.chkPercentage.BackColor = System.Drawing.SystemColors.Control
		Me.chkPercentage.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkPercentage.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkPercentage.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkPercentage.Location = New System.Drawing.Point(8, 24)
		Me.chkPercentage.Name = "chkPercentage"
		Me.chkPercentage.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkPercentage.Size = New System.Drawing.Size(113, 17)
		Me.chkPercentage.TabIndex = 5
		Me.chkPercentage.Text = "Amend by %age?"
		Me.chkPercentage.UseVisualStyleBackColor = False
		Me._lblFormLabel_1.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_1, CType(1, Short))
		Me._lblFormLabel_1.Location = New System.Drawing.Point(208, 16)
		Me._lblFormLabel_1.Name = "_lblFormLabel_1"
		Me._lblFormLabel_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_1.Size = New System.Drawing.Size(121, 17)
		Me._lblFormLabel_1.TabIndex = 12
		Me._lblFormLabel_1.Text = "Amount"
		Me.cmdProcess.BackColor = System.Drawing.SystemColors.Control
		Me.cmdProcess.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdProcess.Enabled = False
		Me.cmdProcess.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdProcess.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdProcess.Location = New System.Drawing.Point(320, 216)
		Me.cmdProcess.Name = "cmdProcess"
		Me.cmdProcess.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdProcess.Size = New System.Drawing.Size(65, 33)
		Me.cmdProcess.TabIndex = 8
		Me.cmdProcess.Text = "&Process"
		Me.cmdProcess.UseVisualStyleBackColor = False
		Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
		Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdClose.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdClose.Location = New System.Drawing.Point(232, 216)
		Me.cmdClose.Name = "cmdClose"
		Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdClose.Size = New System.Drawing.Size(73, 33)
		Me.cmdClose.TabIndex = 7
		Me.cmdClose.Text = "&Close"
		Me.cmdClose.UseVisualStyleBackColor = False
		Me.fraIncreaseDecrease.BackColor = System.Drawing.SystemColors.Control
		Me.fraIncreaseDecrease.Controls.Add(Me._optIncrease_1)
		Me.fraIncreaseDecrease.Controls.Add(Me._optIncrease_0)
		Me.fraIncreaseDecrease.Controls.Add(Me.mecEffectiveDate)
		Me.fraIncreaseDecrease.Controls.Add(Me.Label1)
		Me.fraIncreaseDecrease.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraIncreaseDecrease.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraIncreaseDecrease.Location = New System.Drawing.Point(12, 32)
		Me.fraIncreaseDecrease.Name = "fraIncreaseDecrease"
		Me.fraIncreaseDecrease.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraIncreaseDecrease.Size = New System.Drawing.Size(197, 113)
		Me.fraIncreaseDecrease.TabIndex = 10
		Me.fraIncreaseDecrease.TabStop = False
		Me.fraIncreaseDecrease.Text = "Increase or Decrease"
		Me._optIncrease_1.BackColor = System.Drawing.SystemColors.Control
		Me._optIncrease_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._optIncrease_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optIncrease_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optIncrease.SetIndex(Me._optIncrease_1, CType(1, Short))
		Me._optIncrease_1.Location = New System.Drawing.Point(8, 40)
		Me._optIncrease_1.Name = "_optIncrease_1"
		Me._optIncrease_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optIncrease_1.Size = New System.Drawing.Size(129, 17)
		Me._optIncrease_1.TabIndex = 1
		Me._optIncrease_1.TabStop = True
		Me._optIncrease_1.Text = "Decrease"
		Me._optIncrease_1.UseVisualStyleBackColor = False
		Me._optIncrease_0.BackColor = System.Drawing.SystemColors.Control
		Me._optIncrease_0.Checked = True
		Me._optIncrease_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._optIncrease_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optIncrease_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optIncrease.SetIndex(Me._optIncrease_0, CType(0, Short))
		Me._optIncrease_0.Location = New System.Drawing.Point(8, 16)
		Me._optIncrease_0.Name = "_optIncrease_0"
		Me._optIncrease_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optIncrease_0.Size = New System.Drawing.Size(113, 17)
		Me._optIncrease_0.TabIndex = 0
		Me._optIncrease_0.TabStop = True
		Me._optIncrease_0.Text = "Increase"
		Me._optIncrease_0.UseVisualStyleBackColor = False
		Me.mecEffectiveDate.AllowPromptAsInput = False
		Me.mecEffectiveDate.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mecEffectiveDate.Location = New System.Drawing.Point(8, 88)
		Me.mecEffectiveDate.Mask = "##/##/####"
		Me.mecEffectiveDate.Name = "mecEffectiveDate"
		Me.mecEffectiveDate.Size = New System.Drawing.Size(81, 20)
		Me.mecEffectiveDate.TabIndex = 17
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(8, 64)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(137, 17)
		Me.Label1.TabIndex = 16
		Me.Label1.Text = "Effective Date"
		Me.prgBulkPay.Location = New System.Drawing.Point(8, 267)
		Me.prgBulkPay.Name = "prgBulkPay"
		Me.prgBulkPay.Size = New System.Drawing.Size(401, 20)
		Me.prgBulkPay.TabIndex = 15
		Me._lblFormLabel_0.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_0.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_0.ForeColor = System.Drawing.Color.Red
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_0, CType(0, Short))
		Me._lblFormLabel_0.Location = New System.Drawing.Point(8, 8)
		Me._lblFormLabel_0.Name = "_lblFormLabel_0"
		Me._lblFormLabel_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_0.Size = New System.Drawing.Size(402, 21)
		Me._lblFormLabel_0.TabIndex = 9
		Me._lblFormLabel_0.Text = "Ensure you have the correct employees selected before processing"
		Me.AcceptButton = Me.cmdProcess
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(422, 287)
		Me.Controls.Add(Me.Frame1)
		Me.Controls.Add(Me.frmPayRateIndicator)
		Me.Controls.Add(Me.Frame2)
		Me.Controls.Add(Me.cmdProcess)
		Me.Controls.Add(Me.cmdClose)
		Me.Controls.Add(Me.fraIncreaseDecrease)
		Me.Controls.Add(Me.prgBulkPay)
		Me.Controls.Add(Me._lblFormLabel_0)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.KeyPreview = True
		Me.Location = New System.Drawing.Point(3, 22)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmBulkPay"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Bulk Pay Adjustments"
		Me.Frame1.ResumeLayout(False)
		Me.frmPayRateIndicator.ResumeLayout(False)
		Me.Frame2.ResumeLayout(False)
		Me.Frame2.PerformLayout()
		Me.fraIncreaseDecrease.ResumeLayout(False)
		Me.fraIncreaseDecrease.PerformLayout()
		CType(Me.lblFormLabel, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.optIncrease, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.optPayRateIndicator, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
#End Region 
End Class
