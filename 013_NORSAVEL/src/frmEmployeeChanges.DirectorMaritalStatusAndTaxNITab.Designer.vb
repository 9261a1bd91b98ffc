Partial Class frmEmployeeChanges
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    Public WithEvents _txtEmployeeAddress_0 As System.Windows.Forms.TextBox
    Public WithEvents _txtEmployeeAddress_1 As System.Windows.Forms.TextBox
    Public WithEvents _txtEmployeeAddress_2 As System.Windows.Forms.TextBox
    Public WithEvents _txtEmployeeAddress_3 As System.Windows.Forms.TextBox
    Public WithEvents txtEmployeePostCode As System.Windows.Forms.TextBox
    Public WithEvents fraDirector As System.Windows.Forms.GroupBox
    Public WithEvents chkApplyDirectorNI As System.Windows.Forms.CheckBox
    Public WithEvents mecDirectorStartDate As System.Windows.Forms.MaskedTextBox
    Public WithEvents chkDirector As System.Windows.Forms.CheckBox
    Public WithEvents _lblFormLabel_10 As System.Windows.Forms.Label
    Public WithEvents txtEmployeeEMailAddress As System.Windows.Forms.TextBox
    Public WithEvents cboPayrollStatus As System.Windows.Forms.ComboBox
    Public WithEvents fraMaritalStatus As System.Windows.Forms.GroupBox
    Public WithEvents _optMaritalStatus_0 As System.Windows.Forms.RadioButton
    Public WithEvents _optMaritalStatus_1 As System.Windows.Forms.RadioButton
    Public WithEvents _optMaritalStatus_2 As System.Windows.Forms.RadioButton
    Public WithEvents _optMaritalStatus_3 As System.Windows.Forms.RadioButton
    Public WithEvents _lblFormLabel_32 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_77 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_95 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_8 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_9 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_11 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_12 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_13 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_14 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_15 As System.Windows.Forms.Label
    Public WithEvents lblPayrollIDUnknown2 As System.Windows.Forms.Label
    Public WithEvents lblPayrollIDUnknown1 As System.Windows.Forms.Label
    Public WithEvents chkOldPayrollIDUnknown As System.Windows.Forms.CheckBox
    Public WithEvents txtIRPRNumber As System.Windows.Forms.TextBox
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents cmdSubmitNVR As System.Windows.Forms.Button
    Public WithEvents chkNoPayUntilApril As System.Windows.Forms.CheckBox
    Public WithEvents txtP11Tax As System.Windows.Forms.TextBox
    Public WithEvents chkP6Details As System.Windows.Forms.CheckBox
    Public WithEvents cboLastPayPeriod As System.Windows.Forms.ComboBox
    Public WithEvents cboDummy As System.Windows.Forms.ComboBox
    Public WithEvents txtP45GrossPay As System.Windows.Forms.TextBox
    Public WithEvents txtP45TaxPaid As System.Windows.Forms.TextBox
    Public WithEvents cmdP45Check As System.Windows.Forms.Button
    Public WithEvents txtPrevTaxCode As System.Windows.Forms.TextBox
    Public WithEvents chkWM1 As System.Windows.Forms.CheckBox
    Public WithEvents chkPrevSLoan As System.Windows.Forms.CheckBox
    Public WithEvents txtPrevPAYERef As System.Windows.Forms.TextBox

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart4()
        Me._txtEmployeeAddress_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtEmployeeAddress_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEmployeeAddress.SetIndex(Me._txtEmployeeAddress_0, CType(0, Short))
        Me._txtEmployeeAddress_0.Location = New System.Drawing.Point(154, 33)
        Me._txtEmployeeAddress_0.MaxLength = 35
        Me._txtEmployeeAddress_0.Name = "_txtEmployeeAddress_0"
        Me._txtEmployeeAddress_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtEmployeeAddress_0.Size = New System.Drawing.Size(193, 20)
        Me._txtEmployeeAddress_0.TabIndex = 400
        Me._txtEmployeeAddress_0.Tag = "EmployeeAddress|1"
        Me._txtEmployeeAddress_1.AcceptsReturn = True
        Me._txtEmployeeAddress_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtEmployeeAddress_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtEmployeeAddress_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtEmployeeAddress_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEmployeeAddress.SetIndex(Me._txtEmployeeAddress_1, CType(1, Short))
        Me._txtEmployeeAddress_1.Location = New System.Drawing.Point(154, 57)
        Me._txtEmployeeAddress_1.MaxLength = 35
        Me._txtEmployeeAddress_1.Name = "_txtEmployeeAddress_1"
        Me._txtEmployeeAddress_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtEmployeeAddress_1.Size = New System.Drawing.Size(193, 20)
        Me._txtEmployeeAddress_1.TabIndex = 410
        Me._txtEmployeeAddress_2.AcceptsReturn = True
        Me._txtEmployeeAddress_2.BackColor = System.Drawing.SystemColors.Window
        Me._txtEmployeeAddress_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtEmployeeAddress_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtEmployeeAddress_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEmployeeAddress.SetIndex(Me._txtEmployeeAddress_2, CType(2, Short))
        Me._txtEmployeeAddress_2.Location = New System.Drawing.Point(154, 81)
        Me._txtEmployeeAddress_2.MaxLength = 35
        Me._txtEmployeeAddress_2.Name = "_txtEmployeeAddress_2"
        Me._txtEmployeeAddress_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtEmployeeAddress_2.Size = New System.Drawing.Size(193, 20)
        Me._txtEmployeeAddress_2.TabIndex = 420
        Me._txtEmployeeAddress_3.AcceptsReturn = True
        Me._txtEmployeeAddress_3.BackColor = System.Drawing.SystemColors.Window
        Me._txtEmployeeAddress_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtEmployeeAddress_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtEmployeeAddress_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEmployeeAddress.SetIndex(Me._txtEmployeeAddress_3, CType(3, Short))
        Me._txtEmployeeAddress_3.Location = New System.Drawing.Point(154, 105)
        Me._txtEmployeeAddress_3.MaxLength = 35
        Me._txtEmployeeAddress_3.Name = "_txtEmployeeAddress_3"
        Me._txtEmployeeAddress_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtEmployeeAddress_3.Size = New System.Drawing.Size(193, 20)
        Me._txtEmployeeAddress_3.TabIndex = 430
        Me.txtEmployeePostCode.AcceptsReturn = True
        Me.txtEmployeePostCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtEmployeePostCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtEmployeePostCode.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmployeePostCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEmployeePostCode.Location = New System.Drawing.Point(274, 129)
        Me.txtEmployeePostCode.MaxLength = 8
        Me.txtEmployeePostCode.Name = "txtEmployeePostCode"
        Me.txtEmployeePostCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEmployeePostCode.Size = New System.Drawing.Size(73, 20)
        Me.txtEmployeePostCode.TabIndex = 440
        Me.fraDirector.BackColor = System.Drawing.SystemColors.Control
        Me.fraDirector.Controls.Add(Me.chkApplyDirectorNI)
        Me.fraDirector.Controls.Add(Me.mecDirectorStartDate)
        Me.fraDirector.Controls.Add(Me.chkDirector)
        Me.fraDirector.Controls.Add(Me._lblFormLabel_10)
        Me.fraDirector.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraDirector.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraDirector.Location = New System.Drawing.Point(516, 251)
        Me.fraDirector.Name = "fraDirector"
        Me.fraDirector.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraDirector.Size = New System.Drawing.Size(235, 81)
        Me.fraDirector.TabIndex = 700
        Me.fraDirector.TabStop = False
        Me.fraDirector.Text = "Director"
        Me.chkApplyDirectorNI.BackColor = System.Drawing.SystemColors.Control
        Me.chkApplyDirectorNI.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkApplyDirectorNI.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkApplyDirectorNI.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkApplyDirectorNI.Location = New System.Drawing.Point(16, 48)
        Me.chkApplyDirectorNI.Name = "chkApplyDirectorNI"
        Me.chkApplyDirectorNI.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkApplyDirectorNI.Size = New System.Drawing.Size(164, 19)
        Me.chkApplyDirectorNI.TabIndex = 730
        Me.chkApplyDirectorNI.Text = "Apply Director NI?"
        Me.chkApplyDirectorNI.UseVisualStyleBackColor = False
        Me.mecDirectorStartDate.AllowPromptAsInput = False
        Me.mecDirectorStartDate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mecDirectorStartDate.Location = New System.Drawing.Point(72, 26)
        Me.mecDirectorStartDate.Mask = mstr_DATE_MASK
        Me.mecDirectorStartDate.Name = "mecDirectorStartDate"
        Me.mecDirectorStartDate.Size = New System.Drawing.Size(104, 20)
        Me.mecDirectorStartDate.TabIndex = 720
        Me.chkDirector.BackColor = System.Drawing.SystemColors.Control
        Me.chkDirector.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkDirector.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDirector.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDirector.Location = New System.Drawing.Point(16, 24)
        Me.chkDirector.Name = "chkDirector"
        Me.chkDirector.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkDirector.Size = New System.Drawing.Size(50, 17)
        Me.chkDirector.TabIndex = 710
        Me.chkDirector.Text = "Yes?"
        Me.chkDirector.UseVisualStyleBackColor = False
        Me._lblFormLabel_10.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_10.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_10, CType(10, Short))
        Me._lblFormLabel_10.Location = New System.Drawing.Point(72, 10)
        Me._lblFormLabel_10.Name = "_lblFormLabel_10"
        Me._lblFormLabel_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_10.Size = New System.Drawing.Size(64, 17)
        Me._lblFormLabel_10.TabIndex = 232
        Me._lblFormLabel_10.Text = "Start Date"
        Me.txtEmployeeEMailAddress.AcceptsReturn = True
        Me.txtEmployeeEMailAddress.BackColor = System.Drawing.SystemColors.Window
        Me.txtEmployeeEMailAddress.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtEmployeeEMailAddress.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmployeeEMailAddress.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEmployeeEMailAddress.Location = New System.Drawing.Point(155, 250)
        Me.txtEmployeeEMailAddress.MaxLength = 255
        Me.txtEmployeeEMailAddress.Name = "txtEmployeeEMailAddress"
        Me.txtEmployeeEMailAddress.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEmployeeEMailAddress.Size = New System.Drawing.Size(193, 20)
        Me.txtEmployeeEMailAddress.TabIndex = 470
        Me.cboPayrollStatus.BackColor = System.Drawing.SystemColors.Window
        Me.cboPayrollStatus.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboPayrollStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPayrollStatus.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPayrollStatus.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboPayrollStatus.Location = New System.Drawing.Point(385, 31)
        Me.cboPayrollStatus.Name = "cboPayrollStatus"
        Me.cboPayrollStatus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboPayrollStatus.Size = New System.Drawing.Size(97, 22)
        Me.cboPayrollStatus.TabIndex = 510
        Me.fraMaritalStatus.BackColor = System.Drawing.SystemColors.Control
        Me.fraMaritalStatus.Controls.Add(Me._optMaritalStatus_0)
        Me.fraMaritalStatus.Controls.Add(Me._optMaritalStatus_1)
        Me.fraMaritalStatus.Controls.Add(Me._optMaritalStatus_2)
        Me.fraMaritalStatus.Controls.Add(Me._optMaritalStatus_3)
        Me.fraMaritalStatus.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraMaritalStatus.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraMaritalStatus.Location = New System.Drawing.Point(382, 250)
        Me.fraMaritalStatus.Name = "fraMaritalStatus"
        Me.fraMaritalStatus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraMaritalStatus.Size = New System.Drawing.Size(87, 92)
        Me.fraMaritalStatus.TabIndex = 560
        Me.fraMaritalStatus.TabStop = False
        Me.fraMaritalStatus.Text = "Marital Status"
        Me._optMaritalStatus_0.BackColor = System.Drawing.SystemColors.Control
        Me._optMaritalStatus_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optMaritalStatus_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optMaritalStatus_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optMaritalStatus.SetIndex(Me._optMaritalStatus_0, CType(0, Short))
        Me._optMaritalStatus_0.Location = New System.Drawing.Point(8, 16)
        Me._optMaritalStatus_0.Name = "_optMaritalStatus_0"
        Me._optMaritalStatus_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optMaritalStatus_0.Size = New System.Drawing.Size(74, 17)
        Me._optMaritalStatus_0.TabIndex = 570
        Me._optMaritalStatus_0.TabStop = True
        Me._optMaritalStatus_0.Text = "Single"
        Me._optMaritalStatus_0.UseVisualStyleBackColor = False
        Me._optMaritalStatus_1.BackColor = System.Drawing.SystemColors.Control
        Me._optMaritalStatus_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optMaritalStatus_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optMaritalStatus_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optMaritalStatus.SetIndex(Me._optMaritalStatus_1, CType(1, Short))
        Me._optMaritalStatus_1.Location = New System.Drawing.Point(8, 34)
        Me._optMaritalStatus_1.Name = "_optMaritalStatus_1"
        Me._optMaritalStatus_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optMaritalStatus_1.Size = New System.Drawing.Size(74, 17)
        Me._optMaritalStatus_1.TabIndex = 580
        Me._optMaritalStatus_1.TabStop = True
        Me._optMaritalStatus_1.Text = "Married"
        Me._optMaritalStatus_1.UseVisualStyleBackColor = False
        Me._optMaritalStatus_2.BackColor = System.Drawing.SystemColors.Control
        Me._optMaritalStatus_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._optMaritalStatus_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optMaritalStatus_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optMaritalStatus.SetIndex(Me._optMaritalStatus_2, CType(2, Short))
        Me._optMaritalStatus_2.Location = New System.Drawing.Point(8, 54)
        Me._optMaritalStatus_2.Name = "_optMaritalStatus_2"
        Me._optMaritalStatus_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optMaritalStatus_2.Size = New System.Drawing.Size(74, 17)
        Me._optMaritalStatus_2.TabIndex = 590
        Me._optMaritalStatus_2.TabStop = True
        Me._optMaritalStatus_2.Text = "Widowed"
        Me._optMaritalStatus_2.UseVisualStyleBackColor = False
        Me._optMaritalStatus_3.BackColor = System.Drawing.SystemColors.Control
        Me._optMaritalStatus_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._optMaritalStatus_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optMaritalStatus_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optMaritalStatus.SetIndex(Me._optMaritalStatus_3, CType(3, Short))
        Me._optMaritalStatus_3.Location = New System.Drawing.Point(8, 72)
        Me._optMaritalStatus_3.Name = "_optMaritalStatus_3"
        Me._optMaritalStatus_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optMaritalStatus_3.Size = New System.Drawing.Size(74, 17)
        Me._optMaritalStatus_3.TabIndex = 600
        Me._optMaritalStatus_3.TabStop = True
        Me._optMaritalStatus_3.Text = "Divorced"
        Me._optMaritalStatus_3.UseVisualStyleBackColor = False
        Me._lblFormLabel_32.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_32.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_32.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_32.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_32, CType(32, Short))
        Me._lblFormLabel_32.Location = New System.Drawing.Point(27, 273)
        Me._lblFormLabel_32.Name = "_lblFormLabel_32"
        Me._lblFormLabel_32.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_32.Size = New System.Drawing.Size(112, 17)
        Me._lblFormLabel_32.TabIndex = 331
        Me._lblFormLabel_32.Text = "Email Password"
        Me._lblFormLabel_77.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_77.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_77.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_77.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_77, CType(77, Short))
        Me._lblFormLabel_77.Location = New System.Drawing.Point(27, 297)
        Me._lblFormLabel_77.Name = "_lblFormLabel_77"
        Me._lblFormLabel_77.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_77.Size = New System.Drawing.Size(122, 17)
        Me._lblFormLabel_77.TabIndex = 330
        Me._lblFormLabel_77.Text = "Retype Email Password"
        Me._lblFormLabel_95.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_95.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_95.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_95.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_95, CType(95, Short))
        Me._lblFormLabel_95.Location = New System.Drawing.Point(27, 175)
        Me._lblFormLabel_95.Name = "_lblFormLabel_95"
        Me._lblFormLabel_95.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_95.Size = New System.Drawing.Size(112, 17)
        Me._lblFormLabel_95.TabIndex = 255
        Me._lblFormLabel_95.Text = "Main Phone Number"
        Me._lblFormLabel_8.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_8, CType(8, Short))
        Me._lblFormLabel_8.Location = New System.Drawing.Point(27, 34)
        Me._lblFormLabel_8.Name = "_lblFormLabel_8"
        Me._lblFormLabel_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_8.Size = New System.Drawing.Size(122, 17)
        Me._lblFormLabel_8.TabIndex = 239
        Me._lblFormLabel_8.Text = "Employee Address"
        Me._lblFormLabel_9.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_9, CType(9, Short))
        Me._lblFormLabel_9.Location = New System.Drawing.Point(27, 127)
        Me._lblFormLabel_9.Name = "_lblFormLabel_9"
        Me._lblFormLabel_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_9.Size = New System.Drawing.Size(107, 20)
        Me._lblFormLabel_9.TabIndex = 238
        Me._lblFormLabel_9.Text = "UK PostCode"
        Me._lblFormLabel_9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me._lblFormLabel_11.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_11.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_11, CType(11, Short))
        Me._lblFormLabel_11.Location = New System.Drawing.Point(27, 251)
        Me._lblFormLabel_11.Name = "_lblFormLabel_11"
        Me._lblFormLabel_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_11.Size = New System.Drawing.Size(107, 17)
        Me._lblFormLabel_11.TabIndex = 237
        Me._lblFormLabel_11.Text = "e-mail address"
        Me._lblFormLabel_12.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_12.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_12.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_12, CType(12, Short))
        Me._lblFormLabel_12.Location = New System.Drawing.Point(385, 14)
        Me._lblFormLabel_12.Name = "_lblFormLabel_12"
        Me._lblFormLabel_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_12.Size = New System.Drawing.Size(74, 17)
        Me._lblFormLabel_12.TabIndex = 236
        Me._lblFormLabel_12.Text = "Payroll Status"
        Me._lblFormLabel_13.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_13.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_13.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_13, CType(13, Short))
        Me._lblFormLabel_13.Location = New System.Drawing.Point(385, 58)
        Me._lblFormLabel_13.Name = "_lblFormLabel_13"
        Me._lblFormLabel_13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_13.Size = New System.Drawing.Size(81, 17)
        Me._lblFormLabel_13.TabIndex = 235
        Me._lblFormLabel_13.Text = "Date of Birth"
        Me._lblFormLabel_14.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_14.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_14.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_14, CType(14, Short))
        Me._lblFormLabel_14.Location = New System.Drawing.Point(385, 114)
        Me._lblFormLabel_14.Name = "_lblFormLabel_14"
        Me._lblFormLabel_14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_14.Size = New System.Drawing.Size(88, 17)
        Me._lblFormLabel_14.TabIndex = 234
        Me._lblFormLabel_14.Text = "Date Joined"
        Me._lblFormLabel_15.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_15.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_15.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_15, CType(15, Short))
        Me._lblFormLabel_15.Location = New System.Drawing.Point(385, 160)
        Me._lblFormLabel_15.Name = "_lblFormLabel_15"
        Me._lblFormLabel_15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_15.Size = New System.Drawing.Size(88, 17)
        Me._lblFormLabel_15.TabIndex = 233
        Me._lblFormLabel_15.Text = "Date Left"
        Me._tabEmployee_TabPage2.Controls.Add(Me.fraTaxandNI)
        Me._tabEmployee_TabPage2.Location = New System.Drawing.Point(4, 22)
        Me._tabEmployee_TabPage2.Name = "_tabEmployee_TabPage2"
        Me._tabEmployee_TabPage2.Size = New System.Drawing.Size(889, 480)
        Me._tabEmployee_TabPage2.TabIndex = 2
        Me._tabEmployee_TabPage2.Text = "Tax and NI"
        Me._tabEmployee_TabPage2.UseVisualStyleBackColor = True
        Me.fraTaxandNI.BackColor = System.Drawing.SystemColors.Control
        Me.fraTaxandNI.Controls.Add(Me.lblPayrollIDUnknown2)
        Me.fraTaxandNI.Controls.Add(Me.lblPayrollIDUnknown1)
        Me.fraTaxandNI.Controls.Add(Me.chkOldPayrollIDUnknown)
        Me.fraTaxandNI.Controls.Add(Me.txtIRPRNumber)
        Me.fraTaxandNI.Controls.Add(Me.Label10)
        Me.fraTaxandNI.Controls.Add(Me.cmdSubmitNVR)
        Me.fraTaxandNI.Controls.Add(Me.fraPreviousEmployment)
        Me.fraTaxandNI.Controls.Add(Me.txtNewTaxCode)
        Me.fraTaxandNI.Controls.Add(Me.Frame8)
        Me.fraTaxandNI.Controls.Add(Me.fra1)
        Me.fraTaxandNI.Controls.Add(Me.cmdTaxMoveNext)
        Me.fraTaxandNI.Controls.Add(Me.txtTaxCode)
        Me.fraTaxandNI.Controls.Add(Me.fraTaxBasis)
        Me.fraTaxandNI.Controls.Add(Me.cboNICodeLetter)
        Me.fraTaxandNI.Controls.Add(Me.txtNINumber)
        Me.fraTaxandNI.Controls.Add(Me.mecTaxCodeEffectiveDate)
        Me.fraTaxandNI.Controls.Add(Me._lblFormLabel_82)
        Me.fraTaxandNI.Controls.Add(Me._lblFormLabel_81)
        Me.fraTaxandNI.Controls.Add(Me._lblNIMessage_2)
        Me.fraTaxandNI.Controls.Add(Me._lblNIMessage_1)
        Me.fraTaxandNI.Controls.Add(Me._lblNIMessage_0)
        Me.fraTaxandNI.Controls.Add(Me._lblFormLabel_18)
        Me.fraTaxandNI.Controls.Add(Me._lblFormLabel_21)
        Me.fraTaxandNI.Controls.Add(Me._lblFormLabel_22)
        Me.fraTaxandNI.Controls.Add(Me.lblLastProcessedAtTaxPeriod)
        Me.fraTaxandNI.Controls.Add(Me.lblLastTaxedAtTaxPeriod)
        Me.fraTaxandNI.Cursor = System.Windows.Forms.Cursors.Default
        Me.fraTaxandNI.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraTaxandNI.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraTaxandNI.Location = New System.Drawing.Point(12, 27)
        Me.fraTaxandNI.Name = "fraTaxandNI"
        Me.fraTaxandNI.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraTaxandNI.Size = New System.Drawing.Size(874, 352)
        Me.fraTaxandNI.TabIndex = 750
        Me.fraTaxandNI.Text = "Frame3"
        Me.lblPayrollIDUnknown2.AutoSize = True
        Me.lblPayrollIDUnknown2.Location = New System.Drawing.Point(495, 243)
        Me.lblPayrollIDUnknown2.Name = "lblPayrollIDUnknown2"
        Me.lblPayrollIDUnknown2.Size = New System.Drawing.Size(136, 14)
        Me.lblPayrollIDUnknown2.TabIndex = 1114
        Me.lblPayrollIDUnknown2.Text = "payroll ID's are not known)"
        Me.lblPayrollIDUnknown1.AutoSize = True
        Me.lblPayrollIDUnknown1.Location = New System.Drawing.Point(491, 229)
        Me.lblPayrollIDUnknown1.Name = "lblPayrollIDUnknown1"
        Me.lblPayrollIDUnknown1.Size = New System.Drawing.Size(224, 14)
        Me.lblPayrollIDUnknown1.TabIndex = 1113
        Me.lblPayrollIDUnknown1.Text = " (Select if taking on a new payroll and the old"
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(480, 161)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(117, 17)
        Me.Label10.TabIndex = 1110
        Me.Label10.Text = "HMRC Payroll ID"
        Me.cmdSubmitNVR.Enabled = False
        Me.cmdSubmitNVR.Location = New System.Drawing.Point(480, 316)
        Me.cmdSubmitNVR.Name = "cmdSubmitNVR"
        Me.cmdSubmitNVR.Size = New System.Drawing.Size(139, 23)
        Me.cmdSubmitNVR.TabIndex = 1101
        Me.cmdSubmitNVR.Text = "Submit NINO Verification"
        Me.cmdSubmitNVR.UseVisualStyleBackColor = True
        Me.fraPreviousEmployment.BackColor = System.Drawing.SystemColors.Control
        Me.fraPreviousEmployment.Controls.Add(Me.chkNoPayUntilApril)
        Me.fraPreviousEmployment.Controls.Add(Me.txtP11Tax)
        Me.fraPreviousEmployment.Controls.Add(Me.chkP6Details)
        Me.fraPreviousEmployment.Controls.Add(Me.cboLastPayPeriod)
        Me.fraPreviousEmployment.Controls.Add(Me.cboDummy)
        Me.fraPreviousEmployment.Controls.Add(Me.txtP45GrossPay)
        Me.fraPreviousEmployment.Controls.Add(Me.txtP45TaxPaid)
        Me.fraPreviousEmployment.Controls.Add(Me.cmdP45Check)
        Me.fraPreviousEmployment.Controls.Add(Me.txtPrevTaxCode)
        Me.fraPreviousEmployment.Controls.Add(Me.chkWM1)
        Me.fraPreviousEmployment.Controls.Add(Me.chkPrevSLoan)
        Me.fraPreviousEmployment.Controls.Add(Me.txtPrevPAYERef)
        Me.fraPreviousEmployment.Controls.Add(Me.cboTaxDistrict)
        Me.fraPreviousEmployment.Controls.Add(Me.cmdTaxDistrict)
        Me.fraPreviousEmployment.Controls.Add(Me.cmdefileP453)
        Me.fraPreviousEmployment.Controls.Add(Me.cmdefileP46)
        Me.fraPreviousEmployment.Controls.Add(Me.cboWeeklyMonthly)
        Me.fraPreviousEmployment.Controls.Add(Me.mecPrevLeaveDate)
        Me.fraPreviousEmployment.Controls.Add(Me._lblFormLabel_19)
        Me.fraPreviousEmployment.Controls.Add(Me._lblFormLabel_55)
        Me.fraPreviousEmployment.Controls.Add(Me._lblFormLabel_56)
        Me.fraPreviousEmployment.Controls.Add(Me._lblFormLabel_57)
        Me.fraPreviousEmployment.Controls.Add(Me._lblFormLabel_58)
        Me.fraPreviousEmployment.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraPreviousEmployment.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraPreviousEmployment.Location = New System.Drawing.Point(16, 96)
        Me.fraPreviousEmployment.Name = "fraPreviousEmployment"
        Me.fraPreviousEmployment.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPreviousEmployment.Size = New System.Drawing.Size(453, 177)
        Me.fraPreviousEmployment.TabIndex = 850
        Me.fraPreviousEmployment.TabStop = False
        Me.fraPreviousEmployment.Text = "Previous Employment P45 Pay and Tax"
        Me.chkNoPayUntilApril.BackColor = System.Drawing.SystemColors.Control
        Me.chkNoPayUntilApril.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkNoPayUntilApril.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkNoPayUntilApril.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkNoPayUntilApril.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkNoPayUntilApril.Location = New System.Drawing.Point(326, 144)
        Me.chkNoPayUntilApril.Name = "chkNoPayUntilApril"
        Me.chkNoPayUntilApril.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkNoPayUntilApril.Size = New System.Drawing.Size(112, 17)
        Me.chkNoPayUntilApril.TabIndex = 1020
        Me.chkNoPayUntilApril.Text = "No Pay Until April"
        Me.chkNoPayUntilApril.UseVisualStyleBackColor = False
        Me.txtP11Tax.AcceptsReturn = True
        Me.txtP11Tax.BackColor = System.Drawing.SystemColors.Window
        Me.txtP11Tax.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtP11Tax.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtP11Tax.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtP11Tax.Location = New System.Drawing.Point(360, 104)
        Me.txtP11Tax.MaxLength = 20
        Me.txtP11Tax.Name = "txtP11Tax"
        Me.txtP11Tax.Size = New System.Drawing.Size(73, 20)
        Me.txtP11Tax.TabIndex = 980
        Me.txtP11Tax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chkP6Details.BackColor = System.Drawing.SystemColors.Control
        Me.chkP6Details.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkP6Details.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkP6Details.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkP6Details.Location = New System.Drawing.Point(352, 64)
        Me.chkP6Details.Name = "chkP6Details"
        Me.chkP6Details.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkP6Details.Size = New System.Drawing.Size(88, 17)
        Me.chkP6Details.TabIndex = 930
        Me.chkP6Details.Text = "P6 Details"
        Me.chkP6Details.UseVisualStyleBackColor = False
        Me.cboLastPayPeriod.BackColor = System.Drawing.SystemColors.Window
        Me.cboLastPayPeriod.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboLastPayPeriod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLastPayPeriod.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboLastPayPeriod.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboLastPayPeriod.Location = New System.Drawing.Point(264, 104)
        Me.cboLastPayPeriod.Name = "cboLastPayPeriod"
        Me.cboLastPayPeriod.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLastPayPeriod.Size = New System.Drawing.Size(50, 22)
        Me.cboLastPayPeriod.TabIndex = 970
        Me.cboDummy.BackColor = System.Drawing.SystemColors.Window
        Me.cboDummy.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboDummy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDummy.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDummy.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboDummy.Location = New System.Drawing.Point(352, 144)
        Me.cboDummy.Name = "cboDummy"
        Me.cboDummy.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboDummy.Size = New System.Drawing.Size(73, 22)
        Me.cboDummy.Sorted = True
        Me.cboDummy.TabIndex = 84
        Me.cboDummy.Visible = False
        Me.txtP45GrossPay.AcceptsReturn = True
        Me.txtP45GrossPay.BackColor = System.Drawing.SystemColors.Window
        Me.txtP45GrossPay.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtP45GrossPay.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtP45GrossPay.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtP45GrossPay.Location = New System.Drawing.Point(8, 40)
        Me.txtP45GrossPay.MaxLength = 15
        Me.txtP45GrossPay.Name = "txtP45GrossPay"
        Me.txtP45GrossPay.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtP45GrossPay.Size = New System.Drawing.Size(80, 20)
        Me.txtP45GrossPay.TabIndex = 860
        Me.txtP45GrossPay.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtP45TaxPaid.AcceptsReturn = True
        Me.txtP45TaxPaid.BackColor = System.Drawing.SystemColors.Window
        Me.txtP45TaxPaid.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtP45TaxPaid.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtP45TaxPaid.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtP45TaxPaid.Location = New System.Drawing.Point(104, 40)
        Me.txtP45TaxPaid.MaxLength = 15
        Me.txtP45TaxPaid.Name = "txtP45TaxPaid"
        Me.txtP45TaxPaid.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtP45TaxPaid.Size = New System.Drawing.Size(80, 20)
        Me.txtP45TaxPaid.TabIndex = 870
        Me.txtP45TaxPaid.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.cmdP45Check.BackColor = System.Drawing.SystemColors.Control
        Me.cmdP45Check.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdP45Check.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdP45Check.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdP45Check.Location = New System.Drawing.Point(7, 140)
        Me.cmdP45Check.Name = "cmdP45Check"
        Me.cmdP45Check.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdP45Check.Size = New System.Drawing.Size(74, 30)
        Me.cmdP45Check.TabIndex = 1010
        Me.cmdP45Check.Text = "P45 Check"
        Me.cmdP45Check.UseVisualStyleBackColor = False
        Me.chkWM1.BackColor = System.Drawing.SystemColors.Control
        Me.chkWM1.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWM1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkWM1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWM1.Location = New System.Drawing.Point(312, 40)
        Me.chkWM1.Name = "chkWM1"
        Me.chkWM1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWM1.Size = New System.Drawing.Size(16, 17)
        Me.chkWM1.TabIndex = 890
        Me.chkWM1.UseVisualStyleBackColor = False
        Me.chkPrevSLoan.BackColor = System.Drawing.SystemColors.Control
        Me.chkPrevSLoan.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkPrevSLoan.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPrevSLoan.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPrevSLoan.Location = New System.Drawing.Point(224, 64)
        Me.chkPrevSLoan.Name = "chkPrevSLoan"
        Me.chkPrevSLoan.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkPrevSLoan.Size = New System.Drawing.Size(102, 17)
        Me.chkPrevSLoan.TabIndex = 920
        Me.chkPrevSLoan.Text = "Student Loan?"
        Me.chkPrevSLoan.UseVisualStyleBackColor = False
        Me.cboTaxDistrict.BackColor = System.Drawing.SystemColors.Window
        Me.cboTaxDistrict.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboTaxDistrict.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTaxDistrict.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboTaxDistrict.Location = New System.Drawing.Point(8, 112)
        Me.cboTaxDistrict.Name = "cboTaxDistrict"
        Me.cboTaxDistrict.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboTaxDistrict.Size = New System.Drawing.Size(73, 22)
        Me.cboTaxDistrict.Sorted = True
        Me.cboTaxDistrict.TabIndex = 940
        Me.cmdTaxDistrict.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTaxDistrict.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdTaxDistrict.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTaxDistrict.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTaxDistrict.Location = New System.Drawing.Point(88, 96)
        Me.cmdTaxDistrict.Name = "cmdTaxDistrict"
        Me.cmdTaxDistrict.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdTaxDistrict.Size = New System.Drawing.Size(45, 37)
        Me.cmdTaxDistrict.TabIndex = 950
        Me.cmdTaxDistrict.Text = "Add New"
        Me.cmdTaxDistrict.UseVisualStyleBackColor = False
        Me.cmdefileP453.BackColor = System.Drawing.SystemColors.Control
        Me.cmdefileP453.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdefileP453.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdefileP453.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdefileP453.Location = New System.Drawing.Point(241, 139)
        Me.cmdefileP453.Name = "cmdefileP453"
        Me.cmdefileP453.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdefileP453.Size = New System.Drawing.Size(82, 30)
        Me.cmdefileP453.TabIndex = 990
        Me.cmdefileP453.Text = "efile P45(3)"
        Me.cmdefileP453.UseVisualStyleBackColor = False
        Me.cmdefileP46.BackColor = System.Drawing.SystemColors.Control
        Me.cmdefileP46.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdefileP46.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdefileP46.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdefileP46.Location = New System.Drawing.Point(87, 140)
        Me.cmdefileP46.Name = "cmdefileP46"
        Me.cmdefileP46.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdefileP46.Size = New System.Drawing.Size(149, 30)
        Me.cmdefileP46.TabIndex = 100
        Me.cmdefileP46.Text = "efile P46"
        Me.cmdefileP46.UseVisualStyleBackColor = False
        Me.cboWeeklyMonthly.BackColor = System.Drawing.SystemColors.Window
        Me.cboWeeklyMonthly.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboWeeklyMonthly.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboWeeklyMonthly.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboWeeklyMonthly.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboWeeklyMonthly.Location = New System.Drawing.Point(352, 40)
        Me.cboWeeklyMonthly.Name = "cboWeeklyMonthly"
        Me.cboWeeklyMonthly.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboWeeklyMonthly.Size = New System.Drawing.Size(73, 22)
        Me.cboWeeklyMonthly.Sorted = True
        Me.cboWeeklyMonthly.TabIndex = 900
        Me.mecPrevLeaveDate.AllowPromptAsInput = False
        Me.mecPrevLeaveDate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mecPrevLeaveDate.Location = New System.Drawing.Point(104, 64)
        Me.mecPrevLeaveDate.Mask = mstr_DATE_MASK
        Me.mecPrevLeaveDate.Name = "mecPrevLeaveDate"
        Me.mecPrevLeaveDate.Size = New System.Drawing.Size(80, 20)
        Me.mecPrevLeaveDate.TabIndex = 910
        Me._lblFormLabel_19.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_19.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_19.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_19, CType(19, Short))
        Me._lblFormLabel_19.Location = New System.Drawing.Point(8, 16)
        Me._lblFormLabel_19.Name = "_lblFormLabel_19"
        Me._lblFormLabel_19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_19.Size = New System.Drawing.Size(441, 18)
        Me._lblFormLabel_19.TabIndex = 362
        Me._lblFormLabel_19.Text = "Gross Pay                Tax Paid                          Tax Code             W1/M1    Pay Frequency"
        Me._lblFormLabel_55.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_55.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_55.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_55.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_55, CType(55, Short))
        Me._lblFormLabel_55.Location = New System.Drawing.Point(8, 64)
        Me._lblFormLabel_55.Name = "_lblFormLabel_55"
        Me._lblFormLabel_55.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_55.Size = New System.Drawing.Size(90, 17)
        Me._lblFormLabel_55.TabIndex = 361
        Me._lblFormLabel_55.Text = "Date of Leaving"
        Me._lblFormLabel_56.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_56.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_56.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_56.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_56, CType(56, Short))
        Me._lblFormLabel_56.Location = New System.Drawing.Point(8, 80)
        Me._lblFormLabel_56.Name = "_lblFormLabel_56"
        Me._lblFormLabel_56.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_56.Size = New System.Drawing.Size(98, 17)
        Me._lblFormLabel_56.TabIndex = 360
        Me._lblFormLabel_56.Text = "Previous Employer"
        Me._lblFormLabel_57.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_57.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_57.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_57.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_57, CType(57, Short))
        Me._lblFormLabel_57.Location = New System.Drawing.Point(8, 96)
        Me._lblFormLabel_57.Name = "_lblFormLabel_57"
        Me._lblFormLabel_57.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_57.Size = New System.Drawing.Size(76, 17)
        Me._lblFormLabel_57.TabIndex = 359
        Me._lblFormLabel_57.Text = "Tax District"
        Me._lblFormLabel_58.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_58.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_58.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_58.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_58, CType(58, Short))
        Me._lblFormLabel_58.Location = New System.Drawing.Point(136, 88)
        Me._lblFormLabel_58.Name = "_lblFormLabel_58"
        Me._lblFormLabel_58.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_58.Size = New System.Drawing.Size(302, 17)
        Me._lblFormLabel_58.TabIndex = 358
        Me._lblFormLabel_58.Text = "PAYE Reference               Last Pay Period        P11 Tax"
        Me.txtNewTaxCode.AcceptsReturn = True
        Me.txtNewTaxCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtNewTaxCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNewTaxCode.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNewTaxCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNewTaxCode.Location = New System.Drawing.Point(112, 48)
        Me.txtNewTaxCode.MaxLength = 7
        Me.txtNewTaxCode.Name = "txtNewTaxCode"
        Me.txtNewTaxCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNewTaxCode.Size = New System.Drawing.Size(80, 20)
        Me.txtNewTaxCode.TabIndex = 770
        Me.txtNewTaxCode.Tag = "NewTaxCode|2"
        Me.Frame8.BackColor = System.Drawing.SystemColors.Control
        Me.Frame8.Controls.Add(Me._optNewTaxBasis_0)
        Me.Frame8.Controls.Add(Me._optNewTaxBasis_1)
        Me.Frame8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame8.Location = New System.Drawing.Point(243, 48)
        Me.Frame8.Name = "Frame8"
        Me.Frame8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame8.Size = New System.Drawing.Size(225, 38)
        Me.Frame8.TabIndex = 820
        Me.Frame8.TabStop = False
        Me.Frame8.Text = "Tax Basis"
        Me._optNewTaxBasis_0.BackColor = System.Drawing.SystemColors.Control
        Me._optNewTaxBasis_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optNewTaxBasis_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optNewTaxBasis_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optNewTaxBasis.SetIndex(Me._optNewTaxBasis_0, CType(0, Short))
        Me._optNewTaxBasis_0.Location = New System.Drawing.Point(16, 16)
        Me._optNewTaxBasis_0.Name = "_optNewTaxBasis_0"
        Me._optNewTaxBasis_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optNewTaxBasis_0.Size = New System.Drawing.Size(88, 18)
        Me._optNewTaxBasis_0.TabIndex = 830
        Me._optNewTaxBasis_0.TabStop = True
        Me._optNewTaxBasis_0.Text = "Cumulative"
        Me._optNewTaxBasis_0.UseVisualStyleBackColor = False
        Me._optNewTaxBasis_1.BackColor = System.Drawing.SystemColors.Control
        Me._optNewTaxBasis_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optNewTaxBasis_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optNewTaxBasis_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optNewTaxBasis.SetIndex(Me._optNewTaxBasis_1, CType(1, Short))
        Me._optNewTaxBasis_1.Location = New System.Drawing.Point(110, 16)
        Me._optNewTaxBasis_1.Name = "_optNewTaxBasis_1"
        Me._optNewTaxBasis_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optNewTaxBasis_1.Size = New System.Drawing.Size(99, 16)
        Me._optNewTaxBasis_1.TabIndex = 840
        Me._optNewTaxBasis_1.TabStop = True
        Me._optNewTaxBasis_1.Text = "Wk1/Mth1"
        Me._optNewTaxBasis_1.UseVisualStyleBackColor = False
        Me.fra1.BackColor = System.Drawing.SystemColors.Control
        Me.fra1.Controls.Add(Me.mecP453Received)
        Me.fra1.Controls.Add(Me.mecP46Received)
        Me.fra1.Controls.Add(Me.Label11)
        Me.fra1.Controls.Add(Me.Label12)
        Me.fra1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fra1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fra1.Location = New System.Drawing.Point(16, 272)
        Me.fra1.Name = "fra1"
        Me.fra1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fra1.Size = New System.Drawing.Size(453, 45)
        Me.fra1.TabIndex = 1025
        Me.fra1.TabStop = False
        Me.mecP453Received.AllowPromptAsInput = False
        Me.mecP453Received.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mecP453Received.Location = New System.Drawing.Point(112, 16)
        Me.mecP453Received.Mask = mstr_DATE_MASK
        Me.mecP453Received.Name = "mecP453Received"
        Me.mecP453Received.Size = New System.Drawing.Size(97, 20)
        Me.mecP453Received.TabIndex = 1030
        Me.mecP453Received.Tag = "LastPIWDate|2"
        Me.mecP46Received.AllowPromptAsInput = False
    End Sub
#End Region
End Class
