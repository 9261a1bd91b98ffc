<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmProRata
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
	Public WithEvents cmdSave As System.Windows.Forms.Button
	Public WithEvents cmdClose As System.Windows.Forms.Button
	Public WithEvents txtDaysWorked As System.Windows.Forms.TextBox
	Public WithEvents _optProRata_0 As System.Windows.Forms.RadioButton
	Public WithEvents _optProRata_1 As System.Windows.Forms.RadioButton
	Public WithEvents _optProRata_2 As System.Windows.Forms.RadioButton
	Public WithEvents lblDaysWorkedthismonth As System.Windows.Forms.Label
	Public WithEvents fraProRataMethod As System.Windows.Forms.GroupBox
	Public WithEvents optProRata As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.cmdSave = New System.Windows.Forms.Button
		Me.cmdClose = New System.Windows.Forms.Button
		Me.fraProRataMethod = New System.Windows.Forms.GroupBox
		Me.txtDaysWorked = New System.Windows.Forms.TextBox
		Me._optProRata_0 = New System.Windows.Forms.RadioButton
		Me._optProRata_1 = New System.Windows.Forms.RadioButton
		Me._optProRata_2 = New System.Windows.Forms.RadioButton
		Me.lblDaysWorkedthismonth = New System.Windows.Forms.Label
		Me.optProRata = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(components)
		Me.fraProRataMethod.SuspendLayout()
		CType(Me.optProRata, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdSave.Enabled = False
		Me.cmdSave.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSave.Location = New System.Drawing.Point(144, 120)
		Me.cmdSave.Name = "cmdSave"
		Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdSave.Size = New System.Drawing.Size(65, 33)
		Me.cmdSave.TabIndex = 7
		Me.cmdSave.Text = "&Save"
		Me.cmdSave.UseVisualStyleBackColor = False
		Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
		Me.cmdClose.CausesValidation = False
		Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdClose.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdClose.Location = New System.Drawing.Point(216, 120)
		Me.cmdClose.Name = "cmdClose"
		Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdClose.Size = New System.Drawing.Size(65, 33)
		Me.cmdClose.TabIndex = 6
		Me.cmdClose.Text = "&Close"
		Me.cmdClose.UseVisualStyleBackColor = False
		Me.fraProRataMethod.BackColor = System.Drawing.SystemColors.Control
		Me.fraProRataMethod.Controls.Add(Me.txtDaysWorked)
		Me.fraProRataMethod.Controls.Add(Me._optProRata_0)
		Me.fraProRataMethod.Controls.Add(Me._optProRata_1)
		Me.fraProRataMethod.Controls.Add(Me._optProRata_2)
		Me.fraProRataMethod.Controls.Add(Me.lblDaysWorkedthismonth)
		Me.fraProRataMethod.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraProRataMethod.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraProRataMethod.Location = New System.Drawing.Point(8, 8)
		Me.fraProRataMethod.Name = "fraProRataMethod"
		Me.fraProRataMethod.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraProRataMethod.Size = New System.Drawing.Size(273, 105)
		Me.fraProRataMethod.TabIndex = 0
		Me.fraProRataMethod.TabStop = False
		Me.fraProRataMethod.Text = "Pro-Rata Method"
		Me.txtDaysWorked.AcceptsReturn = True
		Me.txtDaysWorked.BackColor = System.Drawing.SystemColors.Window
		Me.txtDaysWorked.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtDaysWorked.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtDaysWorked.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtDaysWorked.Location = New System.Drawing.Point(152, 72)
		Me.txtDaysWorked.MaxLength = 5
		Me.txtDaysWorked.Name = "txtDaysWorked"
		Me.txtDaysWorked.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtDaysWorked.Size = New System.Drawing.Size(49, 20)
		Me.txtDaysWorked.TabIndex = 4
		Me._optProRata_0.BackColor = System.Drawing.SystemColors.Control
		Me._optProRata_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._optProRata_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optProRata_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optProRata.SetIndex(Me._optProRata_0, CType(0, Short))
		Me._optProRata_0.Location = New System.Drawing.Point(8, 16)
		Me._optProRata_0.Name = "_optProRata_0"
		Me._optProRata_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optProRata_0.Size = New System.Drawing.Size(193, 17)
		Me._optProRata_0.TabIndex = 3
		Me._optProRata_0.TabStop = True
		Me._optProRata_0.Text = "Annual Salary over 365 days"
		Me._optProRata_0.UseVisualStyleBackColor = False
		Me._optProRata_1.BackColor = System.Drawing.SystemColors.Control
		Me._optProRata_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._optProRata_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optProRata_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optProRata.SetIndex(Me._optProRata_1, CType(1, Short))
		Me._optProRata_1.Location = New System.Drawing.Point(8, 32)
		Me._optProRata_1.Name = "_optProRata_1"
		Me._optProRata_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optProRata_1.Size = New System.Drawing.Size(217, 17)
		Me._optProRata_1.TabIndex = 2
		Me._optProRata_1.TabStop = True
		Me._optProRata_1.Text = "Annual Salary over working days (261)"
		Me._optProRata_1.UseVisualStyleBackColor = False
		Me._optProRata_2.BackColor = System.Drawing.SystemColors.Control
		Me._optProRata_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._optProRata_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optProRata_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optProRata.SetIndex(Me._optProRata_2, CType(2, Short))
		Me._optProRata_2.Location = New System.Drawing.Point(8, 48)
		Me._optProRata_2.Name = "_optProRata_2"
		Me._optProRata_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optProRata_2.Size = New System.Drawing.Size(241, 17)
		Me._optProRata_2.TabIndex = 1
		Me._optProRata_2.TabStop = True
		Me._optProRata_2.Text = "Working days this month"
		Me._optProRata_2.UseVisualStyleBackColor = False
		Me.lblDaysWorkedthismonth.BackColor = System.Drawing.SystemColors.Control
		Me.lblDaysWorkedthismonth.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblDaysWorkedthismonth.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblDaysWorkedthismonth.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDaysWorkedthismonth.Location = New System.Drawing.Point(27, 74)
		Me.lblDaysWorkedthismonth.Name = "lblDaysWorkedthismonth"
		Me.lblDaysWorkedthismonth.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblDaysWorkedthismonth.Size = New System.Drawing.Size(137, 17)
		Me.lblDaysWorkedthismonth.TabIndex = 5
		Me.lblDaysWorkedthismonth.Text = "Days Worked this Month"
		Me.AcceptButton = Me.cmdSave
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.cmdClose
		Me.ClientSize = New System.Drawing.Size(286, 157)
		Me.Controls.Add(Me.cmdSave)
		Me.Controls.Add(Me.cmdClose)
		Me.Controls.Add(Me.fraProRataMethod)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.KeyPreview = True
		Me.Location = New System.Drawing.Point(4, 30)
		Me.Name = mstr_MODULE_NAME
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Pro Rata"
		Me.fraProRataMethod.ResumeLayout(False)
		Me.fraProRataMethod.PerformLayout()
		CType(Me.optProRata, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
#End Region 
End Class
