<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmP46Selection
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
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents cmdClose As System.Windows.Forms.Button
	Public WithEvents _optP46_2 As System.Windows.Forms.RadioButton
	Public WithEvents _optP46_1 As System.Windows.Forms.RadioButton
	Public WithEvents _optP46_0 As System.Windows.Forms.RadioButton
	Public WithEvents optP46 As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
Me.components = New System.ComponentModel.Container
Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
Me.cmdOK = New System.Windows.Forms.Button
Me.cmdClose = New System.Windows.Forms.Button
Me._optP46_2 = New System.Windows.Forms.RadioButton
Me._optP46_1 = New System.Windows.Forms.RadioButton
Me._optP46_0 = New System.Windows.Forms.RadioButton
Me.optP46 = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
Me.GroupBox4 = New System.Windows.Forms.GroupBox
Me.radCasualBeater = New System.Windows.Forms.RadioButton
Me.radHarvestCasual = New System.Windows.Forms.RadioButton
CType(Me.optP46, System.ComponentModel.ISupportInitialize).BeginInit()
Me.GroupBox4.SuspendLayout()
Me.SuspendLayout()
Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
Me.cmdOK.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
Me.cmdOK.Location = New System.Drawing.Point(302, 139)
Me.cmdOK.Name = "cmdOK"
Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cmdOK.Size = New System.Drawing.Size(60, 41)
Me.cmdOK.TabIndex = 3
Me.cmdOK.Text = "&OK"
Me.ToolTip1.SetToolTip(Me.cmdOK, "Save Details")
Me.cmdOK.UseVisualStyleBackColor = False
Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
Me.cmdClose.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
Me.cmdClose.Location = New System.Drawing.Point(365, 139)
Me.cmdClose.Name = "cmdClose"
Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cmdClose.Size = New System.Drawing.Size(60, 41)
Me.cmdClose.TabIndex = 4
Me.cmdClose.Text = "&Close"
Me.ToolTip1.SetToolTip(Me.cmdClose, "Save Details")
Me.cmdClose.UseVisualStyleBackColor = False
Me._optP46_2.BackColor = System.Drawing.SystemColors.Control
Me._optP46_2.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
Me._optP46_2.Cursor = System.Windows.Forms.Cursors.Default
Me._optP46_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me._optP46_2.ForeColor = System.Drawing.SystemColors.ControlText
Me.optP46.SetIndex(Me._optP46_2, CType(2, Short))
Me._optP46_2.Location = New System.Drawing.Point(56, 96)
Me._optP46_2.Name = "_optP46_2"
Me._optP46_2.RightToLeft = System.Windows.Forms.RightToLeft.No
Me._optP46_2.Size = New System.Drawing.Size(153, 25)
Me._optP46_2.TabIndex = 2
Me._optP46_2.TabStop = True
Me._optP46_2.Text = "P46 Pension"
Me._optP46_2.UseVisualStyleBackColor = False
Me._optP46_1.BackColor = System.Drawing.SystemColors.Control
Me._optP46_1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
Me._optP46_1.Cursor = System.Windows.Forms.Cursors.Default
Me._optP46_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me._optP46_1.ForeColor = System.Drawing.SystemColors.ControlText
Me.optP46.SetIndex(Me._optP46_1, CType(1, Short))
Me._optP46_1.Location = New System.Drawing.Point(56, 64)
Me._optP46_1.Name = "_optP46_1"
Me._optP46_1.RightToLeft = System.Windows.Forms.RightToLeft.No
Me._optP46_1.Size = New System.Drawing.Size(153, 25)
Me._optP46_1.TabIndex = 1
Me._optP46_1.TabStop = True
Me._optP46_1.Text = "P46 Expat"
Me._optP46_1.UseVisualStyleBackColor = False
Me._optP46_0.BackColor = System.Drawing.SystemColors.Control
Me._optP46_0.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
Me._optP46_0.Checked = True
Me._optP46_0.Cursor = System.Windows.Forms.Cursors.Default
Me._optP46_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me._optP46_0.ForeColor = System.Drawing.SystemColors.ControlText
Me.optP46.SetIndex(Me._optP46_0, CType(0, Short))
Me._optP46_0.Location = New System.Drawing.Point(56, 32)
Me._optP46_0.Name = "_optP46_0"
Me._optP46_0.RightToLeft = System.Windows.Forms.RightToLeft.No
Me._optP46_0.Size = New System.Drawing.Size(153, 25)
Me._optP46_0.TabIndex = 0
Me._optP46_0.TabStop = True
Me._optP46_0.Text = "P46"
Me._optP46_0.UseVisualStyleBackColor = False
Me.GroupBox4.BackColor = System.Drawing.SystemColors.Control
Me.GroupBox4.Controls.Add(Me.radHarvestCasual)
Me.GroupBox4.Controls.Add(Me.radCasualBeater)
Me.GroupBox4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.GroupBox4.ForeColor = System.Drawing.SystemColors.ControlText
Me.GroupBox4.Location = New System.Drawing.Point(255, 32)
Me.GroupBox4.Name = "GroupBox4"
Me.GroupBox4.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.GroupBox4.Size = New System.Drawing.Size(170, 89)
Me.GroupBox4.TabIndex = 385
Me.GroupBox4.TabStop = False
Me.GroupBox4.Text = "Casual Worker"
Me.radCasualBeater.AutoSize = True
Me.radCasualBeater.Location = New System.Drawing.Point(16, 43)
Me.radCasualBeater.Name = "radCasualBeater"
Me.radCasualBeater.Size = New System.Drawing.Size(93, 18)
Me.radCasualBeater.TabIndex = 223
Me.radCasualBeater.TabStop = True
Me.radCasualBeater.Text = "Casual Beater"
Me.radCasualBeater.UseVisualStyleBackColor = True
Me.radHarvestCasual.AutoSize = True
Me.radHarvestCasual.Location = New System.Drawing.Point(16, 19)
Me.radHarvestCasual.Name = "radHarvestCasual"
Me.radHarvestCasual.Size = New System.Drawing.Size(99, 18)
Me.radHarvestCasual.TabIndex = 224
Me.radHarvestCasual.TabStop = True
Me.radHarvestCasual.Text = "Harvest Casual"
Me.radHarvestCasual.UseVisualStyleBackColor = True
Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 14!)
Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
Me.BackColor = System.Drawing.SystemColors.Control
Me.ClientSize = New System.Drawing.Size(457, 194)
Me.Controls.Add(Me.GroupBox4)
Me.Controls.Add(Me.cmdOK)
Me.Controls.Add(Me.cmdClose)
Me.Controls.Add(Me._optP46_2)
Me.Controls.Add(Me._optP46_1)
Me.Controls.Add(Me._optP46_0)
Me.Cursor = System.Windows.Forms.Cursors.Default
Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
Me.KeyPreview = True
Me.Location = New System.Drawing.Point(3, 29)
Me.MaximizeBox = False
Me.MinimizeBox = False
Me.Name = "frmP46Selection"
Me.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
Me.Text = "P46 Selection"
CType(Me.optP46, System.ComponentModel.ISupportInitialize).EndInit()
Me.GroupBox4.ResumeLayout(False)
Me.GroupBox4.PerformLayout()
Me.ResumeLayout(False)

End Sub
    Public WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents radHarvestCasual As System.Windows.Forms.RadioButton
    Friend WithEvents radCasualBeater As System.Windows.Forms.RadioButton
#End Region 
End Class
