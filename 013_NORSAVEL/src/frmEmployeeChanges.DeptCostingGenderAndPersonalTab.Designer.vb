Partial Class frmEmployeeChanges
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart3()
		Me.fraDeptCosting.BackColor = System.Drawing.SystemColors.Control
		Me.fraDeptCosting.Controls.Add(txtDeptCosting5)
		Me.fraDeptCosting.Controls.Add(txtDeptCosting4)
		Me.fraDeptCosting.Controls.Add(txtDeptCosting3)
		Me.fraDeptCosting.Controls.Add(txtDeptCosting2)
		Me.fraDeptCosting.Controls.Add(txtDeptCosting1)
		Me.fraDeptCosting.Controls.Add(cboDepartmentCosting5)
		Me.fraDeptCosting.Controls.Add(cboDepartmentCosting4)
		Me.fraDeptCosting.Controls.Add(cboDepartmentCosting3)
		Me.fraDeptCosting.Controls.Add(cboDepartmentCosting2)
		Me.fraDeptCosting.Controls.Add(cboDepartmentCosting1)
		Me.fraDeptCosting.Controls.Add(Label1)
		Me.fraDeptCosting.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraDeptCosting.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraDeptCosting.Location = New System.Drawing.Point(427, 128)
		Me.fraDeptCosting.Name = "fraDeptCosting"
		Me.fraDeptCosting.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraDeptCosting.Size = New System.Drawing.Size(280, 145)
		Me.fraDeptCosting.TabIndex = 230
		Me.fraDeptCosting.TabStop = False
		Me.fraDeptCosting.Text = "Department Costing"
		Me.txtDeptCosting5.AcceptsReturn = True
		Me.txtDeptCosting5.BackColor = System.Drawing.SystemColors.Window
		Me.txtDeptCosting5.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtDeptCosting5.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtDeptCosting5.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtDeptCosting5.Location = New System.Drawing.Point(216, 112)
		Me.txtDeptCosting5.MaxLength = 5
		Me.txtDeptCosting5.Name = "txtDeptCosting5"
		Me.txtDeptCosting5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtDeptCosting5.Size = New System.Drawing.Size(49, 20)
		Me.txtDeptCosting5.TabIndex = 330
		Me.txtDeptCosting5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txtDeptCosting4.AcceptsReturn = True
		Me.txtDeptCosting4.BackColor = System.Drawing.SystemColors.Window
		Me.txtDeptCosting4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtDeptCosting4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtDeptCosting4.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtDeptCosting4.Location = New System.Drawing.Point(216, 88)
		Me.txtDeptCosting4.MaxLength = 5
		Me.txtDeptCosting4.Name = "txtDeptCosting4"
		Me.txtDeptCosting4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtDeptCosting4.Size = New System.Drawing.Size(49, 20)
		Me.txtDeptCosting4.TabIndex = 310
		Me.txtDeptCosting4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txtDeptCosting3.AcceptsReturn = True
		Me.txtDeptCosting3.BackColor = System.Drawing.SystemColors.Window
		Me.txtDeptCosting3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtDeptCosting3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtDeptCosting3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtDeptCosting3.Location = New System.Drawing.Point(216, 64)
		Me.txtDeptCosting3.MaxLength = 5
		Me.txtDeptCosting3.Name = "txtDeptCosting3"
		Me.txtDeptCosting3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtDeptCosting3.Size = New System.Drawing.Size(49, 20)
		Me.txtDeptCosting3.TabIndex = 290
		Me.txtDeptCosting3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txtDeptCosting2.AcceptsReturn = True
		Me.txtDeptCosting2.BackColor = System.Drawing.SystemColors.Window
		Me.txtDeptCosting2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtDeptCosting2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtDeptCosting2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtDeptCosting2.Location = New System.Drawing.Point(216, 40)
		Me.txtDeptCosting2.MaxLength = 5
		Me.txtDeptCosting2.Name = "txtDeptCosting2"
		Me.txtDeptCosting2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtDeptCosting2.Size = New System.Drawing.Size(49, 20)
		Me.txtDeptCosting2.TabIndex = 270
		Me.txtDeptCosting2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txtDeptCosting1.AcceptsReturn = True
		Me.txtDeptCosting1.BackColor = System.Drawing.SystemColors.Window
		Me.txtDeptCosting1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtDeptCosting1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtDeptCosting1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtDeptCosting1.Location = New System.Drawing.Point(216, 16)
		Me.txtDeptCosting1.MaxLength = 5
		Me.txtDeptCosting1.Name = "txtDeptCosting1"
		Me.txtDeptCosting1.ReadOnly = True
		Me.txtDeptCosting1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtDeptCosting1.Size = New System.Drawing.Size(49, 20)
		Me.txtDeptCosting1.TabIndex = 250
		Me.txtDeptCosting1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.cboDepartmentCosting5.BackColor = System.Drawing.SystemColors.Window
		Me.cboDepartmentCosting5.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboDepartmentCosting5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboDepartmentCosting5.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboDepartmentCosting5.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboDepartmentCosting5.Location = New System.Drawing.Point(8, 112)
		Me.cboDepartmentCosting5.Name = "cboDepartmentCosting5"
		Me.cboDepartmentCosting5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboDepartmentCosting5.Size = New System.Drawing.Size(200, 22)
		Me.cboDepartmentCosting5.TabIndex = 320
		Me.cboDepartmentCosting4.BackColor = System.Drawing.SystemColors.Window
		Me.cboDepartmentCosting4.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboDepartmentCosting4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboDepartmentCosting4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboDepartmentCosting4.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboDepartmentCosting4.Location = New System.Drawing.Point(8, 88)
		Me.cboDepartmentCosting4.Name = "cboDepartmentCosting4"
		Me.cboDepartmentCosting4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboDepartmentCosting4.Size = New System.Drawing.Size(200, 22)
		Me.cboDepartmentCosting4.TabIndex = 300
		Me.cboDepartmentCosting3.BackColor = System.Drawing.SystemColors.Window
		Me.cboDepartmentCosting3.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboDepartmentCosting3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboDepartmentCosting3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboDepartmentCosting3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboDepartmentCosting3.Location = New System.Drawing.Point(8, 64)
		Me.cboDepartmentCosting3.Name = "cboDepartmentCosting3"
		Me.cboDepartmentCosting3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboDepartmentCosting3.Size = New System.Drawing.Size(200, 22)
		Me.cboDepartmentCosting3.TabIndex = 280
		Me.cboDepartmentCosting2.BackColor = System.Drawing.SystemColors.Window
		Me.cboDepartmentCosting2.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboDepartmentCosting2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboDepartmentCosting2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboDepartmentCosting2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboDepartmentCosting2.Location = New System.Drawing.Point(8, 40)
		Me.cboDepartmentCosting2.Name = "cboDepartmentCosting2"
		Me.cboDepartmentCosting2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboDepartmentCosting2.Size = New System.Drawing.Size(200, 22)
		Me.cboDepartmentCosting2.TabIndex = 260
		Me.cboDepartmentCosting1.BackColor = System.Drawing.SystemColors.Window
		Me.cboDepartmentCosting1.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboDepartmentCosting1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboDepartmentCosting1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboDepartmentCosting1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboDepartmentCosting1.Location = New System.Drawing.Point(8, 16)
		Me.cboDepartmentCosting1.Name = "cboDepartmentCosting1"
		Me.cboDepartmentCosting1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboDepartmentCosting1.Size = New System.Drawing.Size(200, 22)
		Me.cboDepartmentCosting1.TabIndex = 240
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(232, 0)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(9, 17)
		Me.Label1.TabIndex = 314
		Me.Label1.Text = "%"
		Me.txtSalutation.AcceptsReturn = True
		Me.txtSalutation.BackColor = System.Drawing.SystemColors.Window
		Me.txtSalutation.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtSalutation.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtSalutation.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtSalutation.Location = New System.Drawing.Point(517, 84)
		Me.txtSalutation.MaxLength = 50
		Me.txtSalutation.Name = "txtSalutation"
		Me.txtSalutation.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtSalutation.Size = New System.Drawing.Size(193, 20)
		Me.txtSalutation.TabIndex = 120
		Me.txtStaffNumber.AcceptsReturn = True
		Me.txtStaffNumber.BackColor = System.Drawing.SystemColors.Window
		Me.txtStaffNumber.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtStaffNumber.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtStaffNumber.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtStaffNumber.Location = New System.Drawing.Point(14, 26)
		Me.txtStaffNumber.MaxLength = 20
		Me.txtStaffNumber.Name = "txtStaffNumber"
		Me.txtStaffNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtStaffNumber.Size = New System.Drawing.Size(138, 20)
		Me.txtStaffNumber.TabIndex = 50
		Me.cboPersonnelDatabaseName.BackColor = System.Drawing.SystemColors.Window
		Me.cboPersonnelDatabaseName.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboPersonnelDatabaseName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboPersonnelDatabaseName.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboPersonnelDatabaseName.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboPersonnelDatabaseName.Location = New System.Drawing.Point(14, 64)
		Me.cboPersonnelDatabaseName.Name = "cboPersonnelDatabaseName"
		Me.cboPersonnelDatabaseName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboPersonnelDatabaseName.Size = New System.Drawing.Size(169, 22)
		Me.cboPersonnelDatabaseName.TabIndex = 1
		Me.fraGender.BackColor = System.Drawing.SystemColors.Control
		Me.fraGender.Controls.Add(_optGender_0)
		Me.fraGender.Controls.Add(_optGender_1)
		Me.fraGender.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraGender.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraGender.Location = New System.Drawing.Point(248, 8)
		Me.fraGender.Name = "fraGender"
		Me.fraGender.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraGender.Size = New System.Drawing.Size(163, 66)
		Me.fraGender.TabIndex = mlng_FEMALE_RETIRING_AGE
		Me.fraGender.TabStop = False
		Me.fraGender.Text = "Current Gender"
		Me._optGender_0.BackColor = System.Drawing.SystemColors.Control
		Me._optGender_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._optGender_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optGender_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optGender.SetIndex(Me._optGender_0, CType(0, Short))
		Me._optGender_0.Location = New System.Drawing.Point(8, 19)
		Me._optGender_0.Name = "_optGender_0"
		Me._optGender_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optGender_0.Size = New System.Drawing.Size(68, 17)
		Me._optGender_0.TabIndex = 70
		Me._optGender_0.TabStop = True
		Me._optGender_0.Text = "Male"
		Me._optGender_0.UseVisualStyleBackColor = False
		Me._optGender_1.BackColor = System.Drawing.SystemColors.Control
		Me._optGender_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._optGender_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optGender_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optGender.SetIndex(Me._optGender_1, CType(1, Short))
		Me._optGender_1.Location = New System.Drawing.Point(8, 40)
		Me._optGender_1.Name = "_optGender_1"
		Me._optGender_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optGender_1.Size = New System.Drawing.Size(68, 17)
		Me._optGender_1.TabIndex = 80
		Me._optGender_1.TabStop = True
		Me._optGender_1.Text = "Female"
		Me._optGender_1.UseVisualStyleBackColor = False
		Me.cboTitle.BackColor = System.Drawing.SystemColors.Window
		Me.cboTitle.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboTitle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboTitle.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboTitle.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboTitle.Location = New System.Drawing.Point(517, 5)
		Me.cboTitle.Name = "cboTitle"
		Me.cboTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboTitle.Size = New System.Drawing.Size(121, 22)
		Me.cboTitle.TabIndex = 90
		Me.txtSurname.AcceptsReturn = True
		Me.txtSurname.BackColor = System.Drawing.SystemColors.Window
		Me.txtSurname.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtSurname.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtSurname.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtSurname.Location = New System.Drawing.Point(517, 31)
		Me.txtSurname.MaxLength = 35
		Me.txtSurname.Name = "txtSurname"
		Me.txtSurname.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtSurname.Size = New System.Drawing.Size(193, 20)
		Me.txtSurname.TabIndex = 100
		Me.txtSurname.Tag = "Surname|0"
		Me.txtForenames.AcceptsReturn = True
		Me.txtForenames.BackColor = System.Drawing.SystemColors.Window
		Me.txtForenames.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtForenames.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtForenames.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtForenames.Location = New System.Drawing.Point(517, 56)
		Me.txtForenames.MaxLength = 50
		Me.txtForenames.Name = "txtForenames"
		Me.txtForenames.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtForenames.Size = New System.Drawing.Size(193, 20)
		Me.txtForenames.TabIndex = 110
		Me.txtForenames.Tag = "Forenames|0"
		Me._lblFormLabel_94.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_94.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_94.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_94.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_94, CType(94, Short))
		Me._lblFormLabel_94.Location = New System.Drawing.Point(437, 88)
		Me._lblFormLabel_94.Name = "_lblFormLabel_94"
		Me._lblFormLabel_94.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_94.Size = New System.Drawing.Size(68, 17)
		Me._lblFormLabel_94.TabIndex = 254
		Me._lblFormLabel_94.Text = "Salutation"
		Me._lblFormLabel_0.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_0, CType(0, Short))
		Me._lblFormLabel_0.Location = New System.Drawing.Point(14, 8)
		Me._lblFormLabel_0.Name = "_lblFormLabel_0"
		Me._lblFormLabel_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_0.Size = New System.Drawing.Size(81, 17)
		Me._lblFormLabel_0.TabIndex = 230
		Me._lblFormLabel_0.Text = "Staff Number"
		Me.lblPersonnelDatabaseName.BackColor = System.Drawing.SystemColors.Control
		Me.lblPersonnelDatabaseName.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblPersonnelDatabaseName.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblPersonnelDatabaseName.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblPersonnelDatabaseName.Location = New System.Drawing.Point(14, 48)
		Me.lblPersonnelDatabaseName.Name = "lblPersonnelDatabaseName"
		Me.lblPersonnelDatabaseName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblPersonnelDatabaseName.Size = New System.Drawing.Size(129, 17)
		Me.lblPersonnelDatabaseName.TabIndex = 229
		Me.lblPersonnelDatabaseName.Text = "Personnel Database Name"
		Me._lblFormLabel_2.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_2, CType(2, Short))
		Me._lblFormLabel_2.Location = New System.Drawing.Point(437, 8)
		Me._lblFormLabel_2.Name = "_lblFormLabel_2"
		Me._lblFormLabel_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_2.Size = New System.Drawing.Size(68, 17)
		Me._lblFormLabel_2.TabIndex = 228
		Me._lblFormLabel_2.Text = "Title"
		Me._lblFormLabel_3.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_3, CType(3, Short))
		Me._lblFormLabel_3.Location = New System.Drawing.Point(437, 33)
		Me._lblFormLabel_3.Name = "_lblFormLabel_3"
		Me._lblFormLabel_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_3.Size = New System.Drawing.Size(68, 16)
		Me._lblFormLabel_3.TabIndex = 227
		Me._lblFormLabel_3.Text = "Surname"
		Me._lblFormLabel_4.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_4, CType(4, Short))
		Me._lblFormLabel_4.Location = New System.Drawing.Point(437, 59)
		Me._lblFormLabel_4.Name = "_lblFormLabel_4"
		Me._lblFormLabel_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_4.Size = New System.Drawing.Size(68, 17)
		Me._lblFormLabel_4.TabIndex = 226
		Me._lblFormLabel_4.Text = "Forenames"
		Me._tabEmployee_TabPage1.Controls.Add(fraPersonal)
		Me._tabEmployee_TabPage1.Location = New System.Drawing.Point(4, 22)
		Me._tabEmployee_TabPage1.Name = "_tabEmployee_TabPage1"
		Me._tabEmployee_TabPage1.Size = New System.Drawing.Size(889, 480)
		Me._tabEmployee_TabPage1.TabIndex = 1
		Me._tabEmployee_TabPage1.Text = "Personal"
		Me._tabEmployee_TabPage1.UseVisualStyleBackColor = True
		Me.fraPersonal.BackColor = System.Drawing.SystemColors.Control
		Me.fraPersonal.Controls.Add(btnEmailEmployeePassword)
		Me.fraPersonal.Controls.Add(lblAge)
		Me.fraPersonal.Controls.Add(txtPassportNo)
		Me.fraPersonal.Controls.Add(txtForiegnCountry)
		Me.fraPersonal.Controls.Add(Label6)
		Me.fraPersonal.Controls.Add(Label5)
		Me.fraPersonal.Controls.Add(txtSecondPhoneNumber)
		Me.fraPersonal.Controls.Add(Label4)
		Me.fraPersonal.Controls.Add(mecTUPE)
		Me.fraPersonal.Controls.Add(Label3)
		Me.fraPersonal.Controls.Add(cmdEfileP451)
		Me.fraPersonal.Controls.Add(txtEmailPassword)
		Me.fraPersonal.Controls.Add(txtRetypePassword)
		Me.fraPersonal.Controls.Add(Frame1)
		Me.fraPersonal.Controls.Add(cmdPersonalMoveNext)
		Me.fraPersonal.Controls.Add(mecDateLeft)
		Me.fraPersonal.Controls.Add(mecDateJoined)
		Me.fraPersonal.Controls.Add(mecDOB)
		Me.fraPersonal.Controls.Add(txtEmployeeHomePhoneNumber)
		Me.fraPersonal.Controls.Add(_txtEmployeeAddress_0)
		Me.fraPersonal.Controls.Add(_txtEmployeeAddress_1)
		Me.fraPersonal.Controls.Add(_txtEmployeeAddress_2)
		Me.fraPersonal.Controls.Add(_txtEmployeeAddress_3)
		Me.fraPersonal.Controls.Add(txtEmployeePostCode)
		Me.fraPersonal.Controls.Add(fraDirector)
		Me.fraPersonal.Controls.Add(txtEmployeeEMailAddress)
		Me.fraPersonal.Controls.Add(cboPayrollStatus)
		Me.fraPersonal.Controls.Add(fraMaritalStatus)
		Me.fraPersonal.Controls.Add(_lblFormLabel_32)
		Me.fraPersonal.Controls.Add(_lblFormLabel_77)
		Me.fraPersonal.Controls.Add(_lblFormLabel_95)
		Me.fraPersonal.Controls.Add(_lblFormLabel_8)
		Me.fraPersonal.Controls.Add(_lblFormLabel_9)
		Me.fraPersonal.Controls.Add(_lblFormLabel_11)
		Me.fraPersonal.Controls.Add(_lblFormLabel_12)
		Me.fraPersonal.Controls.Add(_lblFormLabel_13)
		Me.fraPersonal.Controls.Add(_lblFormLabel_14)
		Me.fraPersonal.Controls.Add(_lblFormLabel_15)
		Me.fraPersonal.Cursor = System.Windows.Forms.Cursors.Default
		Me.fraPersonal.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraPersonal.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraPersonal.Location = New System.Drawing.Point(5, 12)
		Me.fraPersonal.Name = "fraPersonal"
		Me.fraPersonal.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraPersonal.Size = New System.Drawing.Size(754, 381)
		Me.fraPersonal.TabIndex = 390
		Me.fraPersonal.Text = "Frame2"
		Me.btnEmailEmployeePassword.BackColor = System.Drawing.SystemColors.Control
		Me.btnEmailEmployeePassword.Cursor = System.Windows.Forms.Cursors.Default
		Me.btnEmailEmployeePassword.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnEmailEmployeePassword.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnEmailEmployeePassword.Location = New System.Drawing.Point(200, 323)
		Me.btnEmailEmployeePassword.Name = "btnEmailEmployeePassword"
		Me.btnEmailEmployeePassword.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.btnEmailEmployeePassword.Size = New System.Drawing.Size(148, 25)
		Me.btnEmailEmployeePassword.TabIndex = 745
		Me.btnEmailEmployeePassword.Text = "Send Password Reminder"
		Me.btnEmailEmployeePassword.UseVisualStyleBackColor = False
		Me.lblAge.AutoSize = True
		Me.lblAge.ForeColor = System.Drawing.SystemColors.AppWorkspace
		Me.lblAge.Location = New System.Drawing.Point(385, 95)
		Me.lblAge.Name = "lblAge"
		Me.lblAge.Size = New System.Drawing.Size(0, 14)
		Me.lblAge.TabIndex = 743
		Me.txtPassportNo.AcceptsReturn = True
		Me.txtPassportNo.BackColor = System.Drawing.SystemColors.Window
		Me.txtPassportNo.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPassportNo.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtPassportNo.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPassportNo.Location = New System.Drawing.Point(154, 221)
		Me.txtPassportNo.MaxLength = 35
		Me.txtPassportNo.Name = "txtPassportNo"
		Me.txtPassportNo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPassportNo.Size = New System.Drawing.Size(193, 20)
		Me.txtPassportNo.TabIndex = 465
		Me.txtForiegnCountry.AcceptsReturn = True
		Me.txtForiegnCountry.BackColor = System.Drawing.SystemColors.Window
		Me.txtForiegnCountry.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtForiegnCountry.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtForiegnCountry.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtForiegnCountry.Location = New System.Drawing.Point(155, 152)
		Me.txtForiegnCountry.MaxLength = 35
		Me.txtForiegnCountry.Name = "txtForiegnCountry"
		Me.txtForiegnCountry.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtForiegnCountry.Size = New System.Drawing.Size(193, 20)
		Me.txtForiegnCountry.TabIndex = 445
		Me.Label6.BackColor = System.Drawing.SystemColors.Control
		Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label6.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.Location = New System.Drawing.Point(27, 152)
		Me.Label6.Name = "Label6"
		Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label6.Size = New System.Drawing.Size(112, 17)
		Me.Label6.TabIndex = 742
		Me.Label6.Text = "Foreign Country"
		Me.Label5.BackColor = System.Drawing.SystemColors.Control
		Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label5.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(27, 221)
		Me.Label5.Name = "Label5"
		Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label5.Size = New System.Drawing.Size(107, 17)
		Me.Label5.TabIndex = 741
		Me.Label5.Text = "Passport No."
		Me.txtSecondPhoneNumber.AcceptsReturn = True
		Me.txtSecondPhoneNumber.BackColor = System.Drawing.SystemColors.Window
		Me.txtSecondPhoneNumber.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtSecondPhoneNumber.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtSecondPhoneNumber.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtSecondPhoneNumber.Location = New System.Drawing.Point(154, 198)
		Me.txtSecondPhoneNumber.MaxLength = 20
		Me.txtSecondPhoneNumber.Name = "txtSecondPhoneNumber"
		Me.txtSecondPhoneNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtSecondPhoneNumber.Size = New System.Drawing.Size(193, 20)
		Me.txtSecondPhoneNumber.TabIndex = 460
		Me.Label4.BackColor = System.Drawing.SystemColors.Control
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(27, 198)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(121, 14)
		Me.Label4.TabIndex = 335
		Me.Label4.Text = "Second Phone Number"
		Me.mecTUPE.AllowPromptAsInput = False
		Me.mecTUPE.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mecTUPE.Location = New System.Drawing.Point(385, 214)
		Me.mecTUPE.Mask = mstr_DATE_MASK
		Me.mecTUPE.Name = "mecTUPE"
		Me.mecTUPE.Size = New System.Drawing.Size(97, 20)
		Me.mecTUPE.TabIndex = 550
		Me.mecTUPE.Tag = "LeaveDate|1"
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(385, 200)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(88, 17)
		Me.Label3.TabIndex = 333
		Me.Label3.Text = "TUPE Transfer Date"
		Me.cmdEfileP451.BackColor = System.Drawing.SystemColors.Control
		Me.cmdEfileP451.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdEfileP451.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdEfileP451.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdEfileP451.Location = New System.Drawing.Point(382, 348)
		Me.cmdEfileP451.Name = "cmdEfileP451"
		Me.cmdEfileP451.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdEfileP451.Size = New System.Drawing.Size(98, 25)
		Me.cmdEfileP451.TabIndex = 500
		Me.cmdEfileP451.Text = "efile P45 Part 1"
		Me.cmdEfileP451.UseVisualStyleBackColor = False
		Me.txtEmailPassword.AcceptsReturn = True
		Me.txtEmailPassword.BackColor = System.Drawing.SystemColors.Window
		Me.txtEmailPassword.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtEmailPassword.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtEmailPassword.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtEmailPassword.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.txtEmailPassword.Location = New System.Drawing.Point(154, 273)
		Me.txtEmailPassword.MaxLength = 40
		Me.txtEmailPassword.Name = "txtEmailPassword"
		Me.txtEmailPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
		Me.txtEmailPassword.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtEmailPassword.Size = New System.Drawing.Size(194, 20)
		Me.txtEmailPassword.TabIndex = 480
		Me.txtEmailPassword.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txtRetypePassword.AcceptsReturn = True
		Me.txtRetypePassword.BackColor = System.Drawing.SystemColors.Window
		Me.txtRetypePassword.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtRetypePassword.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtRetypePassword.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtRetypePassword.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.txtRetypePassword.Location = New System.Drawing.Point(154, 297)
		Me.txtRetypePassword.MaxLength = 40
		Me.txtRetypePassword.Name = "txtRetypePassword"
		Me.txtRetypePassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
		Me.txtRetypePassword.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtRetypePassword.Size = New System.Drawing.Size(194, 20)
		Me.txtRetypePassword.TabIndex = 490
		Me.txtRetypePassword.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Frame2)
		Me.Frame1.Controls.Add(chkHolidayCredits)
		Me.Frame1.Controls.Add(Frame3)
		Me.Frame1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(515, 24)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(236, 224)
		Me.Frame1.TabIndex = 610
		Me.Frame1.TabStop = False
		Me.Frame2.BackColor = System.Drawing.SystemColors.Control
		Me.Frame2.Controls.Add(txtHolidayGPPer)
		Me.Frame2.Controls.Add(txtHolPayCredits)
		Me.Frame2.Controls.Add(txtHolPayCreditsTD)
		Me.Frame2.Controls.Add(lblHolPayCreditsTD)
		Me.Frame2.Controls.Add(lblHolPayCredits)
		Me.Frame2.Controls.Add(lblHolidayGPPer)
		Me.Frame2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame2.Location = New System.Drawing.Point(4, 127)
		Me.Frame2.Name = "Frame2"
		Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame2.Size = New System.Drawing.Size(214, 89)
		Me.Frame2.TabIndex = 296
		Me.Frame2.TabStop = False
		Me.txtHolidayGPPer.AcceptsReturn = True
		Me.txtHolidayGPPer.BackColor = System.Drawing.SystemColors.Window
		Me.txtHolidayGPPer.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtHolidayGPPer.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtHolidayGPPer.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtHolidayGPPer.Location = New System.Drawing.Point(150, 17)
		Me.txtHolidayGPPer.MaxLength = 6
		Me.txtHolidayGPPer.Name = "txtHolidayGPPer"
		Me.txtHolidayGPPer.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtHolidayGPPer.Size = New System.Drawing.Size(56, 20)
		Me.txtHolidayGPPer.TabIndex = 670
		Me.txtHolidayGPPer.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txtHolPayCredits.AcceptsReturn = True
		Me.txtHolPayCredits.BackColor = System.Drawing.SystemColors.Window
		Me.txtHolPayCredits.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtHolPayCredits.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtHolPayCredits.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtHolPayCredits.Location = New System.Drawing.Point(150, 41)
		Me.txtHolPayCredits.MaxLength = 9
		Me.txtHolPayCredits.Name = "txtHolPayCredits"
		Me.txtHolPayCredits.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtHolPayCredits.Size = New System.Drawing.Size(56, 20)
		Me.txtHolPayCredits.TabIndex = 680
		Me.txtHolPayCredits.Tag = "HolsTaken|1"
		Me.txtHolPayCredits.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txtHolPayCreditsTD.AcceptsReturn = True
		Me.txtHolPayCreditsTD.BackColor = System.Drawing.SystemColors.Window
		Me.txtHolPayCreditsTD.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtHolPayCreditsTD.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtHolPayCreditsTD.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtHolPayCreditsTD.Location = New System.Drawing.Point(150, mlng_MALE_RETIRING_AGE)
		Me.txtHolPayCreditsTD.MaxLength = 9
		Me.txtHolPayCreditsTD.Name = "txtHolPayCreditsTD"
		Me.txtHolPayCreditsTD.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtHolPayCreditsTD.Size = New System.Drawing.Size(56, 20)
		Me.txtHolPayCreditsTD.TabIndex = 690
		Me.txtHolPayCreditsTD.Tag = "HolsTaken|1"
		Me.txtHolPayCreditsTD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.lblHolPayCreditsTD.BackColor = System.Drawing.SystemColors.Control
		Me.lblHolPayCreditsTD.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblHolPayCreditsTD.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblHolPayCreditsTD.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblHolPayCreditsTD.Location = New System.Drawing.Point(2, mlng_MALE_RETIRING_AGE)
		Me.lblHolPayCreditsTD.Name = "lblHolPayCreditsTD"
		Me.lblHolPayCreditsTD.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblHolPayCreditsTD.Size = New System.Drawing.Size(146, 17)
		Me.lblHolPayCreditsTD.TabIndex = 300
		Me.lblHolPayCreditsTD.Text = "Holiday Pay Credits Accrued"
		Me.lblHolPayCredits.BackColor = System.Drawing.SystemColors.Control
		Me.lblHolPayCredits.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblHolPayCredits.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblHolPayCredits.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblHolPayCredits.Location = New System.Drawing.Point(2, 41)
		Me.lblHolPayCredits.Name = "lblHolPayCredits"
		Me.lblHolPayCredits.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblHolPayCredits.Size = New System.Drawing.Size(146, 17)
		Me.lblHolPayCredits.TabIndex = 299
		Me.lblHolPayCredits.Text = "Holiday Pay Credits Taken"
		Me.lblHolidayGPPer.BackColor = System.Drawing.SystemColors.Control
		Me.lblHolidayGPPer.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblHolidayGPPer.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblHolidayGPPer.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblHolidayGPPer.Location = New System.Drawing.Point(2, 17)
		Me.lblHolidayGPPer.Name = "lblHolidayGPPer"
		Me.lblHolidayGPPer.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblHolidayGPPer.Size = New System.Drawing.Size(146, 17)
		Me.lblHolidayGPPer.TabIndex = 298
		Me.lblHolidayGPPer.Text = "Holiday as % of Gross Pay"
		Me.chkHolidayCredits.BackColor = System.Drawing.SystemColors.Control
		Me.chkHolidayCredits.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.chkHolidayCredits.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkHolidayCredits.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkHolidayCredits.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkHolidayCredits.Location = New System.Drawing.Point(120, 113)
		Me.chkHolidayCredits.Name = "chkHolidayCredits"
		Me.chkHolidayCredits.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkHolidayCredits.Size = New System.Drawing.Size(98, 17)
		Me.chkHolidayCredits.TabIndex = 660
		Me.chkHolidayCredits.Text = "Holiday Credits"
		Me.chkHolidayCredits.UseVisualStyleBackColor = False
		Me.Frame3.BackColor = System.Drawing.SystemColors.Control
		Me.Frame3.Controls.Add(chkHolidayHours)
		Me.Frame3.Controls.Add(txtHolidayTaken)
		Me.Frame3.Controls.Add(txtHolidayAllowance)
		Me.Frame3.Controls.Add(_lblFormLabel_17)
		Me.Frame3.Controls.Add(_lblFormLabel_16)
		Me.Frame3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame3.Location = New System.Drawing.Point(4, 7)
		Me.Frame3.Name = "Frame3"
		Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame3.Size = New System.Drawing.Size(219, 100)
		Me.Frame3.TabIndex = 620
		Me.Frame3.TabStop = False
		Me.Frame3.Text = "Holidays"
		Me.chkHolidayHours.BackColor = System.Drawing.SystemColors.Control
		Me.chkHolidayHours.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.chkHolidayHours.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkHolidayHours.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkHolidayHours.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkHolidayHours.Location = New System.Drawing.Point(4, 19)
		Me.chkHolidayHours.Name = "chkHolidayHours"
		Me.chkHolidayHours.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkHolidayHours.Size = New System.Drawing.Size(160, 15)
		Me.chkHolidayHours.TabIndex = 630
		Me.chkHolidayHours.Text = "Holiday Hours?   "
		Me.chkHolidayHours.UseVisualStyleBackColor = False
		Me.txtHolidayTaken.AcceptsReturn = True
		Me.txtHolidayTaken.BackColor = System.Drawing.SystemColors.Window
		Me.txtHolidayTaken.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtHolidayTaken.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtHolidayTaken.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtHolidayTaken.Location = New System.Drawing.Point(150, 43)
		Me.txtHolidayTaken.MaxLength = 6
		Me.txtHolidayTaken.Name = "txtHolidayTaken"
		Me.txtHolidayTaken.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtHolidayTaken.Size = New System.Drawing.Size(56, 20)
		Me.txtHolidayTaken.TabIndex = 640
		Me.txtHolidayTaken.Tag = "HolsTaken|1"
		Me.txtHolidayTaken.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txtHolidayAllowance.AcceptsReturn = True
		Me.txtHolidayAllowance.BackColor = System.Drawing.SystemColors.Window
		Me.txtHolidayAllowance.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtHolidayAllowance.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtHolidayAllowance.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtHolidayAllowance.Location = New System.Drawing.Point(150, 69)
		Me.txtHolidayAllowance.MaxLength = 6
		Me.txtHolidayAllowance.Name = "txtHolidayAllowance"
		Me.txtHolidayAllowance.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtHolidayAllowance.Size = New System.Drawing.Size(56, 20)
		Me.txtHolidayAllowance.TabIndex = 650
		Me.txtHolidayAllowance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me._lblFormLabel_17.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_17.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_17.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_17.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_17, CType(17, Short))
		Me._lblFormLabel_17.Location = New System.Drawing.Point(5, 37)
		Me._lblFormLabel_17.Name = "_lblFormLabel_17"
		Me._lblFormLabel_17.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_17.Size = New System.Drawing.Size(93, 17)
		Me._lblFormLabel_17.TabIndex = 295
		Me._lblFormLabel_17.Text = "Holiday Taken"
		Me._lblFormLabel_16.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_16.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_16.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_16.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_16, CType(16, Short))
		Me._lblFormLabel_16.Location = New System.Drawing.Point(5, 61)
		Me._lblFormLabel_16.Name = "_lblFormLabel_16"
		Me._lblFormLabel_16.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_16.Size = New System.Drawing.Size(106, 17)
		Me._lblFormLabel_16.TabIndex = 294
		Me._lblFormLabel_16.Text = "Holiday Allowance"
		Me.mecDateLeft.AllowPromptAsInput = False
		Me.mecDateLeft.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mecDateLeft.Location = New System.Drawing.Point(385, 174)
		Me.mecDateLeft.Mask = mstr_DATE_MASK
		Me.mecDateLeft.Name = "mecDateLeft"
		Me.mecDateLeft.Size = New System.Drawing.Size(97, 20)
		Me.mecDateLeft.TabIndex = 540
		Me.mecDateLeft.Tag = "LeaveDate|1"
		Me.mecDateJoined.AllowPromptAsInput = False
		Me.mecDateJoined.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mecDateJoined.Location = New System.Drawing.Point(385, 131)
		Me.mecDateJoined.Mask = mstr_DATE_MASK
		Me.mecDateJoined.Name = "mecDateJoined"
		Me.mecDateJoined.Size = New System.Drawing.Size(97, 20)
		Me.mecDateJoined.TabIndex = 530
		Me.mecDateJoined.Tag = "JoinDate|0"
		Me.mecDOB.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mecDOB.Location = New System.Drawing.Point(385, 74)
		Me.mecDOB.Mask = mstr_DATE_MASK
		Me.mecDOB.Name = "mecDOB"
		Me.mecDOB.Size = New System.Drawing.Size(97, 20)
		Me.mecDOB.TabIndex = 520
		Me.mecDOB.Tag = "DOB|1"
		Me.txtEmployeeHomePhoneNumber.AcceptsReturn = True
		Me.txtEmployeeHomePhoneNumber.BackColor = System.Drawing.SystemColors.Window
		Me.txtEmployeeHomePhoneNumber.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtEmployeeHomePhoneNumber.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtEmployeeHomePhoneNumber.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtEmployeeHomePhoneNumber.Location = New System.Drawing.Point(154, 175)
		Me.txtEmployeeHomePhoneNumber.MaxLength = 20
		Me.txtEmployeeHomePhoneNumber.Name = "txtEmployeeHomePhoneNumber"
		Me.txtEmployeeHomePhoneNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtEmployeeHomePhoneNumber.Size = New System.Drawing.Size(193, 20)
		Me.txtEmployeeHomePhoneNumber.TabIndex = 450
		Me._txtEmployeeAddress_0.AcceptsReturn = True
		Me._txtEmployeeAddress_0.BackColor = System.Drawing.SystemColors.Window
		Me._txtEmployeeAddress_0.Cursor = System.Windows.Forms.Cursors.IBeam
	End Sub
#End Region 
End Class
