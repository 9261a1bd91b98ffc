<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmP45ForDeceased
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
	Public WithEvents cmdClose As System.Windows.Forms.Button
	Public WithEvents cmdSave As System.Windows.Forms.Button
	Public WithEvents chkFurtherPaymentToBeMade As System.Windows.Forms.CheckBox
	Public WithEvents txtPostCode As System.Windows.Forms.TextBox
	Public WithEvents txtAddress4 As System.Windows.Forms.TextBox
	Public WithEvents txtAddress3 As System.Windows.Forms.TextBox
	Public WithEvents txtAddress2 As System.Windows.Forms.TextBox
	Public WithEvents txtAddress1 As System.Windows.Forms.TextBox
	Public WithEvents txtForenames As System.Windows.Forms.TextBox
	Public WithEvents txtSurname As System.Windows.Forms.TextBox
	Public WithEvents cboTitle As System.Windows.Forms.ComboBox
	Public WithEvents _lblFormLabel_9 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_8 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_4 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_3 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_2 As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents lblFormLabel As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.cmdClose = New System.Windows.Forms.Button
		Me.cmdSave = New System.Windows.Forms.Button
		Me.chkFurtherPaymentToBeMade = New System.Windows.Forms.CheckBox
		Me.Frame1 = New System.Windows.Forms.GroupBox
		Me.txtPostCode = New System.Windows.Forms.TextBox
		Me.txtAddress4 = New System.Windows.Forms.TextBox
		Me.txtAddress3 = New System.Windows.Forms.TextBox
		Me.txtAddress2 = New System.Windows.Forms.TextBox
		Me.txtAddress1 = New System.Windows.Forms.TextBox
		Me.txtForenames = New System.Windows.Forms.TextBox
		Me.txtSurname = New System.Windows.Forms.TextBox
		Me.cboTitle = New System.Windows.Forms.ComboBox
		Me._lblFormLabel_9 = New System.Windows.Forms.Label
		Me._lblFormLabel_8 = New System.Windows.Forms.Label
		Me._lblFormLabel_4 = New System.Windows.Forms.Label
		Me._lblFormLabel_3 = New System.Windows.Forms.Label
		Me._lblFormLabel_2 = New System.Windows.Forms.Label
		Me.lblFormLabel = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(components)
		Me.Frame1.SuspendLayout()
		CType(Me.lblFormLabel, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
		Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdClose.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdClose.Location = New System.Drawing.Point(224, 392)
		Me.cmdClose.Name = "cmdClose"
		Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdClose.Size = New System.Drawing.Size(64, 33)
		Me.cmdClose.TabIndex = 16
		Me.cmdClose.Text = "&Close"
		Me.cmdClose.UseVisualStyleBackColor = False
		Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdSave.Enabled = False
		Me.cmdSave.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSave.Location = New System.Drawing.Point(152, 392)
		Me.cmdSave.Name = "cmdSave"
		Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdSave.Size = New System.Drawing.Size(64, 33)
		Me.cmdSave.TabIndex = 15
		Me.cmdSave.Text = "&Save"
		Me.cmdSave.UseVisualStyleBackColor = False
		Me.chkFurtherPaymentToBeMade.BackColor = System.Drawing.SystemColors.Control
		Me.chkFurtherPaymentToBeMade.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.chkFurtherPaymentToBeMade.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkFurtherPaymentToBeMade.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkFurtherPaymentToBeMade.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkFurtherPaymentToBeMade.Location = New System.Drawing.Point(48, 352)
		Me.chkFurtherPaymentToBeMade.Name = "chkFurtherPaymentToBeMade"
		Me.chkFurtherPaymentToBeMade.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkFurtherPaymentToBeMade.Size = New System.Drawing.Size(193, 25)
		Me.chkFurtherPaymentToBeMade.TabIndex = 14
		Me.chkFurtherPaymentToBeMade.Text = "Further Payment to be made ?"
		Me.chkFurtherPaymentToBeMade.UseVisualStyleBackColor = False
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(txtPostCode)
		Me.Frame1.Controls.Add(txtAddress4)
		Me.Frame1.Controls.Add(txtAddress3)
		Me.Frame1.Controls.Add(txtAddress2)
		Me.Frame1.Controls.Add(txtAddress1)
		Me.Frame1.Controls.Add(txtForenames)
		Me.Frame1.Controls.Add(txtSurname)
		Me.Frame1.Controls.Add(cboTitle)
		Me.Frame1.Controls.Add(_lblFormLabel_9)
		Me.Frame1.Controls.Add(_lblFormLabel_8)
		Me.Frame1.Controls.Add(_lblFormLabel_4)
		Me.Frame1.Controls.Add(_lblFormLabel_3)
		Me.Frame1.Controls.Add(_lblFormLabel_2)
		Me.Frame1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(24, 24)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(257, 305)
		Me.Frame1.TabIndex = 0
		Me.Frame1.TabStop = False
		Me.Frame1.Text = "Personal Represenatative"
		Me.txtPostCode.AcceptsReturn = True
		Me.txtPostCode.BackColor = System.Drawing.SystemColors.Window
		Me.txtPostCode.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPostCode.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtPostCode.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPostCode.Location = New System.Drawing.Point(144, 265)
		Me.txtPostCode.MaxLength = 9
		Me.txtPostCode.Name = "txtPostCode"
		Me.txtPostCode.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPostCode.Size = New System.Drawing.Size(73, 20)
		Me.txtPostCode.TabIndex = 11
		Me.txtAddress4.AcceptsReturn = True
		Me.txtAddress4.BackColor = System.Drawing.SystemColors.Window
		Me.txtAddress4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtAddress4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtAddress4.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtAddress4.Location = New System.Drawing.Point(24, 241)
		Me.txtAddress4.MaxLength = 35
		Me.txtAddress4.Name = "txtAddress4"
		Me.txtAddress4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtAddress4.Size = New System.Drawing.Size(193, 20)
		Me.txtAddress4.TabIndex = 10
		Me.txtAddress3.AcceptsReturn = True
		Me.txtAddress3.BackColor = System.Drawing.SystemColors.Window
		Me.txtAddress3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtAddress3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtAddress3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtAddress3.Location = New System.Drawing.Point(24, 217)
		Me.txtAddress3.MaxLength = 35
		Me.txtAddress3.Name = "txtAddress3"
		Me.txtAddress3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtAddress3.Size = New System.Drawing.Size(193, 20)
		Me.txtAddress3.TabIndex = 9
		Me.txtAddress2.AcceptsReturn = True
		Me.txtAddress2.BackColor = System.Drawing.SystemColors.Window
		Me.txtAddress2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtAddress2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtAddress2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtAddress2.Location = New System.Drawing.Point(24, 193)
		Me.txtAddress2.MaxLength = 35
		Me.txtAddress2.Name = "txtAddress2"
		Me.txtAddress2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtAddress2.Size = New System.Drawing.Size(193, 20)
		Me.txtAddress2.TabIndex = 8
		Me.txtAddress1.AcceptsReturn = True
		Me.txtAddress1.BackColor = System.Drawing.SystemColors.Window
		Me.txtAddress1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtAddress1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtAddress1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtAddress1.Location = New System.Drawing.Point(24, 169)
		Me.txtAddress1.MaxLength = 35
		Me.txtAddress1.Name = "txtAddress1"
		Me.txtAddress1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtAddress1.Size = New System.Drawing.Size(193, 20)
		Me.txtAddress1.TabIndex = 7
		Me.txtAddress1.Tag = "EmployeeAddress|1"
		Me.txtForenames.AcceptsReturn = True
		Me.txtForenames.BackColor = System.Drawing.SystemColors.Window
		Me.txtForenames.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtForenames.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtForenames.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtForenames.Location = New System.Drawing.Point(24, 115)
		Me.txtForenames.MaxLength = 50
		Me.txtForenames.Name = "txtForenames"
		Me.txtForenames.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtForenames.Size = New System.Drawing.Size(193, 20)
		Me.txtForenames.TabIndex = 3
		Me.txtForenames.Tag = "Forenames|0"
		Me.txtSurname.AcceptsReturn = True
		Me.txtSurname.BackColor = System.Drawing.SystemColors.Window
		Me.txtSurname.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtSurname.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtSurname.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtSurname.Location = New System.Drawing.Point(24, 74)
		Me.txtSurname.MaxLength = 35
		Me.txtSurname.Name = "txtSurname"
		Me.txtSurname.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtSurname.Size = New System.Drawing.Size(193, 20)
		Me.txtSurname.TabIndex = 2
		Me.txtSurname.Tag = "Surname|0"
		Me.cboTitle.BackColor = System.Drawing.SystemColors.Window
		Me.cboTitle.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboTitle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboTitle.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboTitle.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboTitle.Location = New System.Drawing.Point(24, 32)
		Me.cboTitle.Name = "cboTitle"
		Me.cboTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboTitle.Size = New System.Drawing.Size(121, 22)
		Me.cboTitle.TabIndex = 1
		Me._lblFormLabel_9.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_9.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_9.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(_lblFormLabel_9, CType(9, Short))
		Me._lblFormLabel_9.Location = New System.Drawing.Point(37, 268)
		Me._lblFormLabel_9.Name = "_lblFormLabel_9"
		Me._lblFormLabel_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_9.Size = New System.Drawing.Size(100, 17)
		Me._lblFormLabel_9.TabIndex = 13
		Me._lblFormLabel_9.Text = "UK PostCode"
		Me._lblFormLabel_9.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblFormLabel_8.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_8.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_8.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(_lblFormLabel_8, CType(8, Short))
		Me._lblFormLabel_8.Location = New System.Drawing.Point(24, 152)
		Me._lblFormLabel_8.Name = "_lblFormLabel_8"
		Me._lblFormLabel_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_8.Size = New System.Drawing.Size(121, 17)
		Me._lblFormLabel_8.TabIndex = 12
		Me._lblFormLabel_8.Text = "Address"
		Me._lblFormLabel_4.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(_lblFormLabel_4, CType(4, Short))
		Me._lblFormLabel_4.Location = New System.Drawing.Point(24, 102)
		Me._lblFormLabel_4.Name = "_lblFormLabel_4"
		Me._lblFormLabel_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_4.Size = New System.Drawing.Size(67, 17)
		Me._lblFormLabel_4.TabIndex = 6
		Me._lblFormLabel_4.Text = "Forenames"
		Me._lblFormLabel_3.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(_lblFormLabel_3, CType(3, Short))
		Me._lblFormLabel_3.Location = New System.Drawing.Point(24, 60)
		Me._lblFormLabel_3.Name = "_lblFormLabel_3"
		Me._lblFormLabel_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_3.Size = New System.Drawing.Size(67, 17)
		Me._lblFormLabel_3.TabIndex = 5
		Me._lblFormLabel_3.Text = "Surname"
		Me._lblFormLabel_2.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(_lblFormLabel_2, CType(2, Short))
		Me._lblFormLabel_2.Location = New System.Drawing.Point(24, 19)
		Me._lblFormLabel_2.Name = "_lblFormLabel_2"
		Me._lblFormLabel_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_2.Size = New System.Drawing.Size(67, 17)
		Me._lblFormLabel_2.TabIndex = 4
		Me._lblFormLabel_2.Text = "Title"
		Me.AcceptButton = Me.cmdSave
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(312, 437)
		Me.Controls.Add(cmdClose)
		Me.Controls.Add(cmdSave)
		Me.Controls.Add(chkFurtherPaymentToBeMade)
		Me.Controls.Add(Frame1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.KeyPreview = True
		Me.Location = New System.Drawing.Point(3, 29)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmP45ForDeceased"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "P45 for Deceased Employees"
		Me.Frame1.ResumeLayout(False)
		Me.Frame1.PerformLayout()
		CType(Me.lblFormLabel, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
#End Region
End Class
