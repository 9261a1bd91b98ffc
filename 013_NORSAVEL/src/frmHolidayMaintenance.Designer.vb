<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmHolidayMaintenance
#Region "Windows Form Designer generated code "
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
	Public WithEvents prgHoliday As System.Windows.Forms.ProgressBar
	Public WithEvents chkClearHols As System.Windows.Forms.CheckBox
	Public WithEvents cboPayFrequency As System.Windows.Forms.ComboBox
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents _optDaysHours_1 As System.Windows.Forms.RadioButton
	Public WithEvents _optDaysHours_0 As System.Windows.Forms.RadioButton
	Public WithEvents fraDaysHours As System.Windows.Forms.GroupBox
	Public WithEvents txtMaxCFEntitlement As System.Windows.Forms.TextBox
	Public WithEvents txtSetEntitlement As System.Windows.Forms.TextBox
	Public WithEvents chkCFEntitlement As System.Windows.Forms.CheckBox
	Public WithEvents _lblFormLabel_3 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_2 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_1 As System.Windows.Forms.Label
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents cmdProcess As System.Windows.Forms.Button
	Public WithEvents cmdClose As System.Windows.Forms.Button
	Public WithEvents _lblFormLabel_4 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_0 As System.Windows.Forms.Label
	Public WithEvents lblFormLabel As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents optDaysHours As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.prgHoliday = New System.Windows.Forms.ProgressBar()
        Me.chkClearHols = New System.Windows.Forms.CheckBox()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.cboPayFrequency = New System.Windows.Forms.ComboBox()
        Me.fraDaysHours = New System.Windows.Forms.GroupBox()
        Me._optDaysHours_1 = New System.Windows.Forms.RadioButton()
        Me._optDaysHours_0 = New System.Windows.Forms.RadioButton()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.txtMaxCFEntitlement = New System.Windows.Forms.TextBox()
        Me.txtSetEntitlement = New System.Windows.Forms.TextBox()
        Me.chkCFEntitlement = New System.Windows.Forms.CheckBox()
        Me._lblFormLabel_3 = New System.Windows.Forms.Label()
        Me._lblFormLabel_2 = New System.Windows.Forms.Label()
        Me._lblFormLabel_1 = New System.Windows.Forms.Label()
        Me.cmdProcess = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me._lblFormLabel_4 = New System.Windows.Forms.Label()
        Me._lblFormLabel_0 = New System.Windows.Forms.Label()
        Me.lblFormLabel = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.optDaysHours = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me.Frame1.SuspendLayout()
        Me.fraDaysHours.SuspendLayout()
        Me.Frame2.SuspendLayout()
        CType(Me.lblFormLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optDaysHours, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'prgHoliday
        '
        Me.prgHoliday.Location = New System.Drawing.Point(0, 294)
        Me.prgHoliday.Name = "prgHoliday"
        Me.prgHoliday.Size = New System.Drawing.Size(321, 20)
        Me.prgHoliday.TabIndex = 17
        '
        'chkClearHols
        '
        Me.chkClearHols.BackColor = System.Drawing.SystemColors.Control
        Me.chkClearHols.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkClearHols.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkClearHols.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkClearHols.Location = New System.Drawing.Point(280, 232)
        Me.chkClearHols.Name = "chkClearHols"
        Me.chkClearHols.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkClearHols.Size = New System.Drawing.Size(17, 17)
        Me.chkClearHols.TabIndex = 6
        Me.chkClearHols.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.cboPayFrequency)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(8, 40)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(153, 49)
        Me.Frame1.TabIndex = 13
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Pay Frequency"
        '
        'cboPayFrequency
        '
        Me.cboPayFrequency.BackColor = System.Drawing.SystemColors.Window
        Me.cboPayFrequency.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboPayFrequency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPayFrequency.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPayFrequency.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboPayFrequency.Location = New System.Drawing.Point(16, 16)
        Me.cboPayFrequency.Name = "cboPayFrequency"
        Me.cboPayFrequency.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboPayFrequency.Size = New System.Drawing.Size(121, 22)
        Me.cboPayFrequency.TabIndex = 0
        '
        'fraDaysHours
        '
        Me.fraDaysHours.BackColor = System.Drawing.SystemColors.Control
        Me.fraDaysHours.Controls.Add(Me._optDaysHours_1)
        Me.fraDaysHours.Controls.Add(Me._optDaysHours_0)
        Me.fraDaysHours.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraDaysHours.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraDaysHours.Location = New System.Drawing.Point(168, 40)
        Me.fraDaysHours.Name = "fraDaysHours"
        Me.fraDaysHours.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraDaysHours.Size = New System.Drawing.Size(145, 49)
        Me.fraDaysHours.TabIndex = 12
        Me.fraDaysHours.TabStop = False
        Me.fraDaysHours.Text = "Holiday Units"
        '
        '_optDaysHours_1
        '
        Me._optDaysHours_1.BackColor = System.Drawing.SystemColors.Control
        Me._optDaysHours_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optDaysHours_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optDaysHours_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optDaysHours.SetIndex(Me._optDaysHours_1, CType(1, Short))
        Me._optDaysHours_1.Location = New System.Drawing.Point(80, 16)
        Me._optDaysHours_1.Name = "_optDaysHours_1"
        Me._optDaysHours_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optDaysHours_1.Size = New System.Drawing.Size(57, 25)
        Me._optDaysHours_1.TabIndex = 2
        Me._optDaysHours_1.TabStop = True
        Me._optDaysHours_1.Text = "Hours"
        Me._optDaysHours_1.UseVisualStyleBackColor = False
        '
        '_optDaysHours_0
        '
        Me._optDaysHours_0.BackColor = System.Drawing.SystemColors.Control
        Me._optDaysHours_0.Checked = True
        Me._optDaysHours_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optDaysHours_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optDaysHours_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optDaysHours.SetIndex(Me._optDaysHours_0, CType(0, Short))
        Me._optDaysHours_0.Location = New System.Drawing.Point(16, 16)
        Me._optDaysHours_0.Name = "_optDaysHours_0"
        Me._optDaysHours_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optDaysHours_0.Size = New System.Drawing.Size(57, 25)
        Me._optDaysHours_0.TabIndex = 1
        Me._optDaysHours_0.TabStop = True
        Me._optDaysHours_0.Text = "Days"
        Me._optDaysHours_0.UseVisualStyleBackColor = False
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.txtMaxCFEntitlement)
        Me.Frame2.Controls.Add(Me.txtSetEntitlement)
        Me.Frame2.Controls.Add(Me.chkCFEntitlement)
        Me.Frame2.Controls.Add(Me._lblFormLabel_3)
        Me.Frame2.Controls.Add(Me._lblFormLabel_2)
        Me.Frame2.Controls.Add(Me._lblFormLabel_1)
        Me.Frame2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(8, 96)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(305, 121)
        Me.Frame2.TabIndex = 10
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Entitlement"
        '
        'txtMaxCFEntitlement
        '
        Me.txtMaxCFEntitlement.AcceptsReturn = True
        Me.txtMaxCFEntitlement.BackColor = System.Drawing.SystemColors.Window
        Me.txtMaxCFEntitlement.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMaxCFEntitlement.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMaxCFEntitlement.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMaxCFEntitlement.Location = New System.Drawing.Point(216, 88)
        Me.txtMaxCFEntitlement.MaxLength = 6
        Me.txtMaxCFEntitlement.Name = "txtMaxCFEntitlement"
        Me.txtMaxCFEntitlement.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMaxCFEntitlement.Size = New System.Drawing.Size(73, 20)
        Me.txtMaxCFEntitlement.TabIndex = 5
        Me.txtMaxCFEntitlement.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSetEntitlement
        '
        Me.txtSetEntitlement.AcceptsReturn = True
        Me.txtSetEntitlement.BackColor = System.Drawing.SystemColors.Window
        Me.txtSetEntitlement.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSetEntitlement.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSetEntitlement.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSetEntitlement.Location = New System.Drawing.Point(216, 24)
        Me.txtSetEntitlement.MaxLength = 6
        Me.txtSetEntitlement.Name = "txtSetEntitlement"
        Me.txtSetEntitlement.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSetEntitlement.Size = New System.Drawing.Size(73, 20)
        Me.txtSetEntitlement.TabIndex = 3
        Me.txtSetEntitlement.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'chkCFEntitlement
        '
        Me.chkCFEntitlement.BackColor = System.Drawing.SystemColors.Control
        Me.chkCFEntitlement.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCFEntitlement.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCFEntitlement.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCFEntitlement.Location = New System.Drawing.Point(272, 56)
        Me.chkCFEntitlement.Name = "chkCFEntitlement"
        Me.chkCFEntitlement.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCFEntitlement.Size = New System.Drawing.Size(25, 17)
        Me.chkCFEntitlement.TabIndex = 4
        Me.chkCFEntitlement.UseVisualStyleBackColor = False
        '
        '_lblFormLabel_3
        '
        Me._lblFormLabel_3.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_3, CType(3, Short))
        Me._lblFormLabel_3.Location = New System.Drawing.Point(6, 88)
        Me._lblFormLabel_3.Name = "_lblFormLabel_3"
        Me._lblFormLabel_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_3.Size = New System.Drawing.Size(203, 17)
        Me._lblFormLabel_3.TabIndex = 15
        Me._lblFormLabel_3.Text = "Maximum Carry Forward Entitlement"
        '
        '_lblFormLabel_2
        '
        Me._lblFormLabel_2.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_2, CType(2, Short))
        Me._lblFormLabel_2.Location = New System.Drawing.Point(6, 56)
        Me._lblFormLabel_2.Name = "_lblFormLabel_2"
        Me._lblFormLabel_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_2.Size = New System.Drawing.Size(203, 17)
        Me._lblFormLabel_2.TabIndex = 14
        Me._lblFormLabel_2.Text = "Carry Forward Unused Entitlement"
        '
        '_lblFormLabel_1
        '
        Me._lblFormLabel_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_1, CType(1, Short))
        Me._lblFormLabel_1.Location = New System.Drawing.Point(89, 24)
        Me._lblFormLabel_1.Name = "_lblFormLabel_1"
        Me._lblFormLabel_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_1.Size = New System.Drawing.Size(112, 17)
        Me._lblFormLabel_1.TabIndex = 11
        Me._lblFormLabel_1.Text = "Set Entitlement to"
        '
        'cmdProcess
        '
        Me.cmdProcess.BackColor = System.Drawing.SystemColors.Control
        Me.cmdProcess.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdProcess.Enabled = False
        Me.cmdProcess.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdProcess.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdProcess.Location = New System.Drawing.Point(248, 256)
        Me.cmdProcess.Name = "cmdProcess"
        Me.cmdProcess.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdProcess.Size = New System.Drawing.Size(65, 33)
        Me.cmdProcess.TabIndex = 8
        Me.cmdProcess.Text = "&Process"
        Me.cmdProcess.UseVisualStyleBackColor = False
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClose.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClose.Location = New System.Drawing.Point(168, 256)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClose.Size = New System.Drawing.Size(73, 33)
        Me.cmdClose.TabIndex = 7
        Me.cmdClose.Text = "&Close"
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        '_lblFormLabel_4
        '
        Me._lblFormLabel_4.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_4, CType(4, Short))
        Me._lblFormLabel_4.Location = New System.Drawing.Point(112, 232)
        Me._lblFormLabel_4.Name = "_lblFormLabel_4"
        Me._lblFormLabel_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_4.Size = New System.Drawing.Size(145, 17)
        Me._lblFormLabel_4.TabIndex = 16
        Me._lblFormLabel_4.Text = "Clear Holiday Taken"
        '
        '_lblFormLabel_0
        '
        Me._lblFormLabel_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_0.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_0.ForeColor = System.Drawing.Color.Red
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_0, CType(0, Short))
        Me._lblFormLabel_0.Location = New System.Drawing.Point(8, 0)
        Me._lblFormLabel_0.Name = "_lblFormLabel_0"
        Me._lblFormLabel_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_0.Size = New System.Drawing.Size(297, 33)
        Me._lblFormLabel_0.TabIndex = 9
        Me._lblFormLabel_0.Text = "Ensure you have the correct employees selected before processing"
        '
        'frmHolidayMaintenance
        '
        Me.AcceptButton = Me.cmdProcess
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(322, 315)
        Me.Controls.Add(Me.prgHoliday)
        Me.Controls.Add(Me.chkClearHols)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.fraDaysHours)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.cmdProcess)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me._lblFormLabel_4)
        Me.Controls.Add(Me._lblFormLabel_0)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmHolidayMaintenance"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Holiday Maintenance"
        Me.Frame1.ResumeLayout(False)
        Me.fraDaysHours.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        CType(Me.lblFormLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optDaysHours, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
