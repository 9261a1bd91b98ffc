<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCurrentSection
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
	Public WithEvents txtDescription As System.Windows.Forms.TextBox
	Public WithEvents cboSection As System.Windows.Forms.ComboBox
	Public WithEvents cmdSave As System.Windows.Forms.Button
	Public WithEvents cmdClose As System.Windows.Forms.Button
	Public WithEvents _lblFormLabel_12 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_11 As System.Windows.Forms.Label
	Public WithEvents lblFormLabel As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.cmdSave = New System.Windows.Forms.Button
		Me.txtDescription = New System.Windows.Forms.TextBox
		Me.cboSection = New System.Windows.Forms.ComboBox
		Me.cmdClose = New System.Windows.Forms.Button
		Me._lblFormLabel_12 = New System.Windows.Forms.Label
		Me._lblFormLabel_11 = New System.Windows.Forms.Label
		Me.lblFormLabel = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
		CType(Me.lblFormLabel, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdSave.Enabled = False
		Me.cmdSave.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSave.Location = New System.Drawing.Point(240, 64)
		Me.cmdSave.Name = "cmdSave"
		Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdSave.Size = New System.Drawing.Size(60, 33)
		Me.cmdSave.TabIndex = 1
		Me.cmdSave.Text = "&Save"
		Me.ToolTip1.SetToolTip(Me.cmdSave, "Save all changes")
		Me.cmdSave.UseVisualStyleBackColor = False
		Me.txtDescription.AcceptsReturn = True
		Me.txtDescription.BackColor = System.Drawing.SystemColors.Window
		Me.txtDescription.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtDescription.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtDescription.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtDescription.Location = New System.Drawing.Point(120, 32)
		Me.txtDescription.MaxLength = 35
		Me.txtDescription.Name = "txtDescription"
		Me.txtDescription.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtDescription.Size = New System.Drawing.Size(177, 20)
		Me.txtDescription.TabIndex = 5
		Me.cboSection.BackColor = System.Drawing.SystemColors.Window
		Me.cboSection.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboSection.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboSection.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboSection.Location = New System.Drawing.Point(8, 32)
		Me.cboSection.Name = "cboSection"
		Me.cboSection.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboSection.Size = New System.Drawing.Size(97, 22)
		Me.cboSection.TabIndex = 2
		Me.cboSection.Text = "cboSection"
		Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
		Me.cmdClose.CausesValidation = False
		Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdClose.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdClose.Location = New System.Drawing.Point(176, 64)
		Me.cmdClose.Name = "cmdClose"
		Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdClose.Size = New System.Drawing.Size(57, 33)
		Me.cmdClose.TabIndex = 0
		Me.cmdClose.Text = "&Close"
		Me.cmdClose.UseVisualStyleBackColor = False
		Me._lblFormLabel_12.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_12.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_12.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_12, CType(12, Short))
		Me._lblFormLabel_12.Location = New System.Drawing.Point(8, 8)
		Me._lblFormLabel_12.Name = "_lblFormLabel_12"
		Me._lblFormLabel_12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_12.Size = New System.Drawing.Size(76, 17)
		Me._lblFormLabel_12.TabIndex = 4
		Me._lblFormLabel_12.Text = "Section"
		Me._lblFormLabel_11.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_11.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_11.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_11, CType(11, Short))
		Me._lblFormLabel_11.Location = New System.Drawing.Point(120, 8)
		Me._lblFormLabel_11.Name = "_lblFormLabel_11"
		Me._lblFormLabel_11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_11.Size = New System.Drawing.Size(76, 17)
		Me._lblFormLabel_11.TabIndex = 3
		Me._lblFormLabel_11.Text = "Description"
		Me.AcceptButton = Me.cmdSave
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.cmdClose
		Me.ClientSize = New System.Drawing.Size(309, 108)
		Me.Controls.Add(Me.txtDescription)
		Me.Controls.Add(Me.cboSection)
		Me.Controls.Add(Me.cmdSave)
		Me.Controls.Add(Me.cmdClose)
		Me.Controls.Add(Me._lblFormLabel_12)
		Me.Controls.Add(Me._lblFormLabel_11)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.KeyPreview = True
		Me.Location = New System.Drawing.Point(3, 22)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmCurrentSection"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Current Section"
		CType(Me.lblFormLabel, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 
End Class
