Partial Class frmPayAdditionDeductions
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart6()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPayAdditionDeductions))
        Me.chkERNISavingIncluded.Size = New System.Drawing.Size(178, 21)
        Me.chkERNISavingIncluded.TabIndex = 6155
        Me.chkERNISavingIncluded.Text = "Employer NI Saving Included"
        Me.chkERNISavingIncluded.UseVisualStyleBackColor = False
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(26, 127)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(64, 20)
        Me.Label18.TabIndex = 6048
        Me.Label18.Text = "Employee"
        Me.txtEmployeeAVCValue.AcceptsReturn = True
        Me.txtEmployeeAVCValue.BackColor = System.Drawing.SystemColors.Window
        Me.txtEmployeeAVCValue.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtEmployeeAVCValue.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmployeeAVCValue.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEmployeeAVCValue.Location = New System.Drawing.Point(101, 146)
        Me.txtEmployeeAVCValue.MaxLength = 8
        Me.txtEmployeeAVCValue.Name = "txtEmployeeAVCValue"
        Me.txtEmployeeAVCValue.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEmployeeAVCValue.Size = New System.Drawing.Size(110, 20)
        Me.txtEmployeeAVCValue.TabIndex = 6047
        Me.txtEmployeeAVCValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chkEeAVCPercentage.BackColor = System.Drawing.SystemColors.Control
        Me.chkEeAVCPercentage.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkEeAVCPercentage.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkEeAVCPercentage.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEeAVCPercentage.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkEeAVCPercentage.Location = New System.Drawing.Point(25, 147)
        Me.chkEeAVCPercentage.Name = "chkEeAVCPercentage"
        Me.chkEeAVCPercentage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkEeAVCPercentage.Size = New System.Drawing.Size(58, 20)
        Me.chkEeAVCPercentage.TabIndex = 6046
        Me.chkEeAVCPercentage.Text = "%age?"
        Me.chkEeAVCPercentage.UseVisualStyleBackColor = False
        Me.Label24.BackColor = System.Drawing.SystemColors.Control
        Me.Label24.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label24.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label24.Location = New System.Drawing.Point(14, 108)
        Me.Label24.Name = "Label24"
        Me.Label24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label24.Size = New System.Drawing.Size(258, 19)
        Me.Label24.TabIndex = 6045
        Me.Label24.Text = "Employee Additional Volunatry Contributions (AVC)"
        Me.chkAEEmployeePercentage.BackColor = System.Drawing.SystemColors.Control
        Me.chkAEEmployeePercentage.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkAEEmployeePercentage.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkAEEmployeePercentage.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAEEmployeePercentage.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAEEmployeePercentage.Location = New System.Drawing.Point(26, 35)
        Me.chkAEEmployeePercentage.Name = "chkAEEmployeePercentage"
        Me.chkAEEmployeePercentage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkAEEmployeePercentage.Size = New System.Drawing.Size(57, 21)
        Me.chkAEEmployeePercentage.TabIndex = 6039
        Me.chkAEEmployeePercentage.Text = "%age?"
        Me.chkAEEmployeePercentage.UseVisualStyleBackColor = False
        Me.txtAEEmployeeValue.AcceptsReturn = True
        Me.txtAEEmployeeValue.BackColor = System.Drawing.SystemColors.Window
        Me.txtAEEmployeeValue.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAEEmployeeValue.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAEEmployeeValue.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAEEmployeeValue.Location = New System.Drawing.Point(98, 34)
        Me.txtAEEmployeeValue.MaxLength = 10
        Me.txtAEEmployeeValue.Name = "txtAEEmployeeValue"
        Me.txtAEEmployeeValue.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAEEmployeeValue.Size = New System.Drawing.Size(113, 20)
        Me.txtAEEmployeeValue.TabIndex = 6040
        Me.txtAEEmployeeValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chkAEEmployerPercentage.BackColor = System.Drawing.SystemColors.Control
        Me.chkAEEmployerPercentage.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkAEEmployerPercentage.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkAEEmployerPercentage.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAEEmployerPercentage.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAEEmployerPercentage.Location = New System.Drawing.Point(26, 72)
        Me.chkAEEmployerPercentage.Name = "chkAEEmployerPercentage"
        Me.chkAEEmployerPercentage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkAEEmployerPercentage.Size = New System.Drawing.Size(57, 21)
        Me.chkAEEmployerPercentage.TabIndex = 6041
        Me.chkAEEmployerPercentage.Text = "%age?"
        Me.chkAEEmployerPercentage.UseVisualStyleBackColor = False
        Me.txtAEEmployerValue.AcceptsReturn = True
        Me.txtAEEmployerValue.BackColor = System.Drawing.SystemColors.Window
        Me.txtAEEmployerValue.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAEEmployerValue.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAEEmployerValue.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAEEmployerValue.Location = New System.Drawing.Point(98, 72)
        Me.txtAEEmployerValue.MaxLength = 10
        Me.txtAEEmployerValue.Name = "txtAEEmployerValue"
        Me.txtAEEmployerValue.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAEEmployerValue.Size = New System.Drawing.Size(113, 20)
        Me.txtAEEmployerValue.TabIndex = 6042
        Me.txtAEEmployerValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Label19.BackColor = System.Drawing.SystemColors.Control
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label19.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(26, 22)
        Me.Label19.Name = "Label19"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label19.Size = New System.Drawing.Size(81, 17)
        Me.Label19.TabIndex = 6044
        Me.Label19.Text = "Employee Value"
        Me.Label20.BackColor = System.Drawing.SystemColors.Control
        Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label20.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(26, 59)
        Me.Label20.Name = "Label20"
        Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label20.Size = New System.Drawing.Size(81, 17)
        Me.Label20.TabIndex = 6043
        Me.Label20.Text = "Employer Value"
        Me.cboAEFundName.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cboAEFundName.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboAEFundName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAEFundName.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboAEFundName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboAEFundName.Location = New System.Drawing.Point(24, 31)
        Me.cboAEFundName.Name = "cboAEFundName"
        Me.cboAEFundName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboAEFundName.Size = New System.Drawing.Size(185, 22)
        Me.cboAEFundName.TabIndex = 81
        Me.txtAESchemeReference.AcceptsReturn = True
        Me.txtAESchemeReference.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtAESchemeReference.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAESchemeReference.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAESchemeReference.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAESchemeReference.Location = New System.Drawing.Point(24, 72)
        Me.txtAESchemeReference.MaxLength = 40
        Me.txtAESchemeReference.Name = "txtAESchemeReference"
        Me.txtAESchemeReference.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAESchemeReference.Size = New System.Drawing.Size(185, 20)
        Me.txtAESchemeReference.TabIndex = 82
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(27, 56)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(169, 17)
        Me.Label17.TabIndex = 163
        Me.Label17.Text = "Employee Scheme Reference"
        Me.Label21.BackColor = System.Drawing.SystemColors.Control
        Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label21.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(27, 16)
        Me.Label21.Name = "Label21"
        Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label21.Size = New System.Drawing.Size(121, 17)
        Me.Label21.TabIndex = 159
        Me.Label21.Text = "Fund Name"
        Me._lblFormLabel_31.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_31.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_31.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_31, CType(31, Short))
        Me._lblFormLabel_31.Location = New System.Drawing.Point(448, 16)
        Me._lblFormLabel_31.Name = "_lblFormLabel_31"
        Me._lblFormLabel_31.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_31.Size = New System.Drawing.Size(mlng_MALE_RETIRING_AGE, 20)
        Me._lblFormLabel_31.TabIndex = 81
        Me._lblFormLabel_31.Text = "Pension"
        Me._lblFormLabel_30.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_30.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_30.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_30, CType(30, Short))
        Me._lblFormLabel_30.Location = New System.Drawing.Point(264, 16)
        Me._lblFormLabel_30.Name = "_lblFormLabel_30"
        Me._lblFormLabel_30.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_30.Size = New System.Drawing.Size(63, 20)
        Me._lblFormLabel_30.TabIndex = 80
        Me._lblFormLabel_30.Text = "Basic Pay"
        Me._lblFormLabel_29.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_29.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_29.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_29, CType(29, Short))
        Me._lblFormLabel_29.Location = New System.Drawing.Point(16, 16)
        Me._lblFormLabel_29.Name = "_lblFormLabel_29"
        Me._lblFormLabel_29.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_29.Size = New System.Drawing.Size(58, 20)
        Me._lblFormLabel_29.TabIndex = 79
        Me._lblFormLabel_29.Text = "Employee"
        Me._lblFormLabel_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_1, CType(1, Short))
        Me._lblFormLabel_1.Location = New System.Drawing.Point(192, 468)
        Me._lblFormLabel_1.Name = "_lblFormLabel_1"
        Me._lblFormLabel_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_1.Size = New System.Drawing.Size(99, 20)
        Me._lblFormLabel_1.TabIndex = 78
        Me._lblFormLabel_1.Text = "Total Deductions"
        Me._lblFormLabel_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_0, CType(0, Short))
        Me._lblFormLabel_0.Location = New System.Drawing.Point(33, 468)
        Me._lblFormLabel_0.Name = "_lblFormLabel_0"
        Me._lblFormLabel_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_0.Size = New System.Drawing.Size(88, 20)
        Me._lblFormLabel_0.TabIndex = 67
        Me._lblFormLabel_0.Text = "Total Additions"
        Me.Button1.BackColor = System.Drawing.SystemColors.Control
        Me.Button1.CausesValidation = False
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button1.Location = New System.Drawing.Point(7, 348)
        Me.Button1.Name = "Button1"
        Me.Button1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button1.Size = New System.Drawing.Size(mlng_MALE_RETIRING_AGE, 37)
        Me.Button1.TabIndex = 88
        Me.Button1.Text = "Und&o Pension"
        Me.Button1.UseVisualStyleBackColor = False
        Me.Button2.BackColor = System.Drawing.SystemColors.Control
        Me.Button2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button2.Location = New System.Drawing.Point(79, 348)
        Me.Button2.Name = "Button2"
        Me.Button2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button2.Size = New System.Drawing.Size(mlng_MALE_RETIRING_AGE, 37)
        Me.Button2.TabIndex = 89
        Me.Button2.Text = "&Save Pension"
        Me.Button2.UseVisualStyleBackColor = False
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox1.Controls.Add(Me.ComboBox1)
        Me.GroupBox1.Controls.Add(Me.TextBox1)
        Me.GroupBox1.Controls.Add(Me.ComboBox2)
        Me.GroupBox1.Controls.Add(Me.CheckBox1)
        Me.GroupBox1.Controls.Add(Me.TextBox2)
        Me.GroupBox1.Controls.Add(Me.CheckBox2)
        Me.GroupBox1.Controls.Add(Me.TextBox3)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox1.Location = New System.Drawing.Point(368, 52)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox1.Size = New System.Drawing.Size(297, 259)
        Me.GroupBox1.TabIndex = 158
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Additional Pension Fund"
        Me.ComboBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ComboBox1.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox1.Location = New System.Drawing.Point(24, 32)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBox1.Size = New System.Drawing.Size(185, 22)
        Me.ComboBox1.TabIndex = 81
        Me.TextBox1.AcceptsReturn = True
        Me.TextBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TextBox1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBox1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox1.Location = New System.Drawing.Point(24, 72)
        Me.TextBox1.MaxLength = 40
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBox1.Size = New System.Drawing.Size(185, 20)
        Me.TextBox1.TabIndex = 82
        Me.ComboBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ComboBox2.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox2.Location = New System.Drawing.Point(24, 112)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBox2.Size = New System.Drawing.Size(185, 22)
        Me.ComboBox2.TabIndex = 83
        Me.CheckBox1.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox1.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckBox1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBox1.Location = New System.Drawing.Point(24, 149)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckBox1.Size = New System.Drawing.Size(57, 21)
        Me.CheckBox1.TabIndex = 84
        Me.CheckBox1.Text = "%age?"
        Me.CheckBox1.UseVisualStyleBackColor = False
        Me.TextBox2.AcceptsReturn = True
        Me.TextBox2.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBox2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox2.Location = New System.Drawing.Point(96, 149)
        Me.TextBox2.MaxLength = 10
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBox2.Size = New System.Drawing.Size(113, 20)
        Me.TextBox2.TabIndex = 85
        Me.TextBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CheckBox2.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox2.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox2.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckBox2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBox2.Location = New System.Drawing.Point(24, 192)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckBox2.Size = New System.Drawing.Size(57, 21)
        Me.CheckBox2.TabIndex = 86
        Me.CheckBox2.Text = "%age?"
        Me.CheckBox2.UseVisualStyleBackColor = False
        Me.TextBox3.AcceptsReturn = True
        Me.TextBox3.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBox3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox3.Location = New System.Drawing.Point(96, 192)
        Me.TextBox3.MaxLength = 10
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBox3.Size = New System.Drawing.Size(113, 20)
        Me.TextBox3.TabIndex = 87
        Me.TextBox3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(24, 56)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(169, 17)
        Me.Label1.TabIndex = 163
        Me.Label1.Text = "Employee Scheme Reference"
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(24, 96)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(113, 17)
        Me.Label5.TabIndex = 162
        Me.Label5.Text = "Scheme Type"
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(24, 136)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(81, 17)
        Me.Label6.TabIndex = 161
        Me.Label6.Text = "Employee Value"
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(24, 179)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(81, 17)
        Me.Label7.TabIndex = 160
        Me.Label7.Text = "Employer Value"
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(24, 16)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(121, 17)
        Me.Label8.TabIndex = 159
        Me.Label8.Text = "Fund Name"
        Me.GroupBox2.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox2.Controls.Add(Me.ComboBox3)
        Me.GroupBox2.Controls.Add(Me.TextBox4)
        Me.GroupBox2.Controls.Add(Me.ComboBox4)
        Me.GroupBox2.Controls.Add(Me.CheckBox3)
        Me.GroupBox2.Controls.Add(Me.TextBox5)
        Me.GroupBox2.Controls.Add(Me.CheckBox4)
        Me.GroupBox2.Controls.Add(Me.TextBox6)
        Me.GroupBox2.Controls.Add(Me.CheckBox5)
        Me.GroupBox2.Controls.Add(Me.CheckBox6)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox2.Location = New System.Drawing.Point(48, 52)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox2.Size = New System.Drawing.Size(297, 259)
        Me.GroupBox2.TabIndex = 164
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Main Pension Fund"
        Me.ComboBox3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ComboBox3.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox3.Location = New System.Drawing.Point(24, 32)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBox3.Size = New System.Drawing.Size(185, 22)
        Me.ComboBox3.TabIndex = 72
        Me.TextBox4.AcceptsReturn = True
        Me.TextBox4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TextBox4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBox4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox4.Location = New System.Drawing.Point(24, 72)
        Me.TextBox4.MaxLength = 40
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBox4.Size = New System.Drawing.Size(185, 20)
        Me.TextBox4.TabIndex = 73
        Me.ComboBox4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ComboBox4.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboBox4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox4.Location = New System.Drawing.Point(24, 112)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBox4.Size = New System.Drawing.Size(185, 22)
        Me.ComboBox4.TabIndex = 74
        Me.CheckBox3.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox3.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox3.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckBox3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBox3.Location = New System.Drawing.Point(24, 149)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckBox3.Size = New System.Drawing.Size(57, 21)
        Me.CheckBox3.TabIndex = 75
        Me.CheckBox3.Text = "%age?"
        Me.CheckBox3.UseVisualStyleBackColor = False
        Me.TextBox5.AcceptsReturn = True
        Me.TextBox5.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBox5.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox5.Location = New System.Drawing.Point(96, 149)
        Me.TextBox5.MaxLength = 10
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBox5.Size = New System.Drawing.Size(113, 20)
        Me.TextBox5.TabIndex = 76
        Me.TextBox5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CheckBox4.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox4.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox4.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckBox4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBox4.Location = New System.Drawing.Point(24, 192)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckBox4.Size = New System.Drawing.Size(57, 21)
        Me.CheckBox4.TabIndex = 77
        Me.CheckBox4.Text = "%age?"
        Me.CheckBox4.UseVisualStyleBackColor = False
        Me.TextBox6.AcceptsReturn = True
        Me.TextBox6.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBox6.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox6.Location = New System.Drawing.Point(96, 192)
        Me.TextBox6.MaxLength = 10
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBox6.Size = New System.Drawing.Size(113, 20)
        Me.TextBox6.TabIndex = 78
        Me.TextBox6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CheckBox5.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox5.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckBox5.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBox5.Location = New System.Drawing.Point(16, 216)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckBox5.Size = New System.Drawing.Size(121, 33)
        Me.CheckBox5.TabIndex = 79
        Me.CheckBox5.Text = "Calculate between LEL and UEL"
        Me.CheckBox5.UseVisualStyleBackColor = False
        Me.CheckBox6.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox6.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckBox6.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBox6.Location = New System.Drawing.Point(144, 216)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckBox6.Size = New System.Drawing.Size(145, 33)
        Me.CheckBox6.TabIndex = 80
        Me.CheckBox6.Text = "Employer pays Employee's NI Rebate?"
        Me.CheckBox6.UseVisualStyleBackColor = False
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(24, 56)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(169, 17)
        Me.Label9.TabIndex = 169
        Me.Label9.Text = "Employee Scheme Reference"
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(24, 96)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(113, 17)
        Me.Label10.TabIndex = 168
        Me.Label10.Text = "Scheme Type"
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(24, 136)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(81, 17)
        Me.Label11.TabIndex = 167
        Me.Label11.Text = "Employee Value"
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(24, 179)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(81, 17)
        Me.Label12.TabIndex = 166
        Me.Label12.Text = "Employer Value"
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(24, 16)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(121, 17)
        Me.Label13.TabIndex = 165
        Me.Label13.Text = "Fund Name"
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.Controls.Add(Me.TextBox7)
        Me.Panel1.Controls.Add(Me.Button3)
        Me.Panel1.Controls.Add(Me.Button4)
        Me.Panel1.Controls.Add(Me.TextBox8)
        Me.Panel1.Controls.Add(Me.TextBox9)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.Label16)
        Me.Panel1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Panel1.Location = New System.Drawing.Point(392, 180)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel1.Size = New System.Drawing.Size(153, 48)
        Me.Panel1.TabIndex = 97
        Me.TextBox7.AcceptsReturn = True
        Me.TextBox7.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBox7.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox7.Location = New System.Drawing.Point(128, -68)
        Me.TextBox7.MaxLength = 10
        Me.TextBox7.Multiline = True
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBox7.Size = New System.Drawing.Size(113, 20)
        Me.TextBox7.TabIndex = 102
        Me.TextBox7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Button3.BackColor = System.Drawing.SystemColors.Control
        Me.Button3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button3.Location = New System.Drawing.Point(80, 8)
        Me.Button3.Name = "Button3"
        Me.Button3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button3.Size = New System.Drawing.Size(mlng_MALE_RETIRING_AGE, 37)
        Me.Button3.TabIndex = 101
        Me.Button3.Text = "Save Pay Record"
        Me.Button3.UseVisualStyleBackColor = False
        Me.Button4.BackColor = System.Drawing.SystemColors.Control
        Me.Button4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button4.Location = New System.Drawing.Point(8, 8)
        Me.Button4.Name = "Button4"
        Me.Button4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button4.Size = New System.Drawing.Size(mlng_MALE_RETIRING_AGE, 36)
        Me.Button4.TabIndex = 100
        Me.Button4.Text = "Undo Pay Record"
        Me.Button4.UseVisualStyleBackColor = False
        Me.TextBox8.AcceptsReturn = True
        Me.TextBox8.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBox8.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox8.Location = New System.Drawing.Point(128, -20)
        Me.TextBox8.MaxLength = 10
        Me.TextBox8.Multiline = True
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBox8.Size = New System.Drawing.Size(113, 20)
        Me.TextBox8.TabIndex = 99
        Me.TextBox8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextBox9.AcceptsReturn = True
        Me.TextBox9.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBox9.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox9.Location = New System.Drawing.Point(128, -44)
        Me.TextBox9.MaxLength = 10
        Me.TextBox9.Multiline = True
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBox9.Size = New System.Drawing.Size(113, 20)
        Me.TextBox9.TabIndex = 98
        Me.TextBox9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(32, -64)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(81, 20)
        Me.Label14.TabIndex = 105
        Me.Label14.Text = "SMP Amount"
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(32, -20)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(81, 20)
        Me.Label15.TabIndex = 104
        Me.Label15.Text = "SAP Amount"
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(32, -44)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(81, 20)
        Me.Label16.TabIndex = 103
        Me.Label16.Text = "SPP Amount"
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdClose
        Me.ClientSize = New System.Drawing.Size(825, 519)
        Me.Controls.Add(Me.txtTotalDeductions)
        Me.Controls.Add(Me.txtTotalPayments)
        Me.Controls.Add(Me.txtPension)
        Me.Controls.Add(Me.txtBasicPay)
        Me.Controls.Add(Me.txtEmployee)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdUndo)
        Me.Controls.Add(Me.tabPayAdditionDeduction)
        Me.Controls.Add(Me._lblFormLabel_31)
        Me.Controls.Add(Me._lblFormLabel_30)
        Me.Controls.Add(Me._lblFormLabel_29)
        Me.Controls.Add(Me._lblFormLabel_1)
        Me.Controls.Add(Me._lblFormLabel_0)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 25)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPayAdditionDeductions"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.tabPayAdditionDeduction.ResumeLayout(False)
        Me._tabPayAdditionDeduction_TabPage0.ResumeLayout(False)
        Me.fraAdditions.ResumeLayout(False)
        Me.fraAdditions.PerformLayout()
        Me._tabPayAdditionDeduction_TabPage1.ResumeLayout(False)
        Me.fraDeduction.ResumeLayout(False)
        Me.fraDeduction.PerformLayout()
        Me._tabPayAdditionDeduction_TabPage2.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me._tabPayAdditionDeduction_TabPage3.ResumeLayout(False)
        Me.fraAbsenceRecording.ResumeLayout(False)
        Me.fraShPPDetails.ResumeLayout(False)
        Me.fraShPPDetails.PerformLayout()
        Me.fraKITDays.ResumeLayout(False)
        Me.fraKITDays.PerformLayout()
        Me.fraListView.ResumeLayout(False)
        Me.fraListView.PerformLayout()
        Me.fraSSPDays.ResumeLayout(False)
        Me.fraSSPDays.PerformLayout()
        Me.fraBasicAdjustment.ResumeLayout(False)
        Me.fraHolidays.ResumeLayout(False)
        Me.fraHolidays.PerformLayout()
        Me.fraTotalsForPayPeriod.ResumeLayout(False)
        Me.fraTotalsForPayPeriod.PerformLayout()
        Me.fraSPPDetails.ResumeLayout(False)
        Me.fraSPPDetails.PerformLayout()
        Me.fraSSPDetails.ResumeLayout(False)
        Me.fraSSPDetails.PerformLayout()
        Me.fraSMPDetails.ResumeLayout(False)
        Me.fraSMPDetails.PerformLayout()
        Me.fraSAPDetails.ResumeLayout(False)
        Me.fraSAPDetails.PerformLayout()
        Me.fraASPPDetails.ResumeLayout(False)
        Me.fraASPPDetails.PerformLayout()
        Me.fraAbsenceDetails.ResumeLayout(False)
        Me.fraAbsenceDetails.PerformLayout()
        Me.fraQualifyingDays.ResumeLayout(False)
        Me.fraSSP.ResumeLayout(False)
        Me.fraSSP.PerformLayout()
        Me.fraBasicPayAdjustmment.ResumeLayout(False)
        Me.fraBasicPayAdjustmment.PerformLayout()
        Me._tabPayAdditionDeduction_TabPage4.ResumeLayout(False)
        Me.fraStudentLoan.ResumeLayout(False)
        Me.fraStudentLoan.PerformLayout()
        Me.grpPlanType.ResumeLayout(False)
        Me.grpPlanType.PerformLayout()
        Me._tabPayAdditionDeduction_TabPage5.ResumeLayout(False)
        Me.fraAdditionalPensioonFund.ResumeLayout(False)
        Me.fraAdditionalPensioonFund.PerformLayout()
        Me.fraMainPensionFund.ResumeLayout(False)
        Me.fraMainPensionFund.PerformLayout()
        Me.fraPay.ResumeLayout(False)
        Me.fraPay.PerformLayout()
        Me.tabAEPension.ResumeLayout(False)
        Me.fraAEPension.ResumeLayout(False)
        Me.fraAEPension.PerformLayout()
        Me.grpAEPension.ResumeLayout(False)
        Me.grpAEPension.PerformLayout()
        CType(Me.cboFundName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboSchemeType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkEmployeePercentage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkEmployerPercentage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkQualifyingDays, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fraAdditionCheckBoxUnderline, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblFormLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblPayandBill, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblQualifyingDays, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optBasicAdjustment, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtEmployeeValue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtEmployerValue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSchemeReference, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
