Partial Class frmCompany
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart5()
		Me.mecMth6PayPeriodEnd.Size = New System.Drawing.Size(73, 20)
		Me.mecMth6PayPeriodEnd.TabIndex = 1059
		Me.mecMth9PayslipDate.AllowPromptAsInput = False
		Me.mecMth9PayslipDate.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mecMth9PayslipDate.Location = New System.Drawing.Point(73, 94)
		Me.mecMth9PayslipDate.Mask = mstr_DATE_MASK
		Me.mecMth9PayslipDate.Name = "mecMth9PayslipDate"
		Me.mecMth9PayslipDate.Size = New System.Drawing.Size(73, 20)
		Me.mecMth9PayslipDate.TabIndex = 1060
		Me.mecMth9PayPeriodEnd.AllowPromptAsInput = False
		Me.mecMth9PayPeriodEnd.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mecMth9PayPeriodEnd.Location = New System.Drawing.Point(153, 94)
		Me.mecMth9PayPeriodEnd.Mask = mstr_DATE_MASK
		Me.mecMth9PayPeriodEnd.Name = "mecMth9PayPeriodEnd"
		Me.mecMth9PayPeriodEnd.Size = New System.Drawing.Size(73, 20)
		Me.mecMth9PayPeriodEnd.TabIndex = 1061
		Me.Label49.BackColor = System.Drawing.SystemColors.Control
		Me.Label49.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label49.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label49.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label49.Location = New System.Drawing.Point(161, 15)
		Me.Label49.Name = "Label49"
		Me.Label49.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label49.Size = New System.Drawing.Size(63, 33)
		Me.Label49.TabIndex = 237
		Me.Label49.Text = "Pay Period End Date"
		Me.Label49.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.Label50.BackColor = System.Drawing.SystemColors.Control
		Me.Label50.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label50.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label50.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label50.Location = New System.Drawing.Point(73, 23)
		Me.Label50.Name = "Label50"
		Me.Label50.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label50.Size = New System.Drawing.Size(73, 17)
		Me.Label50.TabIndex = 236
		Me.Label50.Text = "Payslip Date"
		Me.Label50.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.Label51.BackColor = System.Drawing.SystemColors.Control
		Me.Label51.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label51.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label51.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label51.Location = New System.Drawing.Point(6, 22)
		Me.Label51.Name = "Label51"
		Me.Label51.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label51.Size = New System.Drawing.Size(63, 17)
		Me.Label51.TabIndex = 235
		Me.Label51.Text = "Tax Month"
		Me.Label51.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me._fraCalendar_0.BackColor = System.Drawing.SystemColors.Control
		Me._fraCalendar_0.Controls.Add(radLastDayOfMonth)
		Me._fraCalendar_0.Controls.Add(mecMonthPayPeriodEnd)
		Me._fraCalendar_0.Controls.Add(mecMonthPayslipDate)
		Me._fraCalendar_0.Controls.Add(cboTaxMonth)
		Me._fraCalendar_0.Controls.Add(cboDay)
		Me._fraCalendar_0.Controls.Add(cboWeekNumber)
		Me._fraCalendar_0.Controls.Add(cmdMonths)
		Me._fraCalendar_0.Controls.Add(_optMonthRepeatedType_1)
		Me._fraCalendar_0.Controls.Add(txtDayNumber)
		Me._fraCalendar_0.Controls.Add(_optMonthRepeatedType_0)
		Me._fraCalendar_0.Controls.Add(_lblFormLabel_40)
		Me._fraCalendar_0.Controls.Add(_lblFormLabel_26)
		Me._fraCalendar_0.Controls.Add(_lblFormLabel_29)
		Me._fraCalendar_0.Controls.Add(_lblFormLabel_30)
		Me._fraCalendar_0.Controls.Add(_lblFormLabel_23)
		Me._fraCalendar_0.Controls.Add(_lblFormLabel_24)
		Me._fraCalendar_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._fraCalendar_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraCalendar.SetIndex(Me._fraCalendar_0, CType(0, Short))
		Me._fraCalendar_0.Location = New System.Drawing.Point(16, 147)
		Me._fraCalendar_0.Name = "_fraCalendar_0"
		Me._fraCalendar_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._fraCalendar_0.Size = New System.Drawing.Size(482, 179)
		Me._fraCalendar_0.TabIndex = 970
		Me._fraCalendar_0.TabStop = False
		Me._fraCalendar_0.Text = "Monthly"
		Me.radLastDayOfMonth.AutoSize = True
		Me.radLastDayOfMonth.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.radLastDayOfMonth.Location = New System.Drawing.Point(32, 91)
		Me.radLastDayOfMonth.Name = "radLastDayOfMonth"
		Me.radLastDayOfMonth.Size = New System.Drawing.Size(115, 18)
		Me.radLastDayOfMonth.TabIndex = 1009
		Me.radLastDayOfMonth.TabStop = True
		Me.radLastDayOfMonth.Text = "Last Day Of Month"
		Me.radLastDayOfMonth.UseVisualStyleBackColor = True
		Me.mecMonthPayPeriodEnd.AllowPromptAsInput = False
		Me.mecMonthPayPeriodEnd.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mecMonthPayPeriodEnd.Location = New System.Drawing.Point(208, 48)
		Me.mecMonthPayPeriodEnd.Mask = mstr_DATE_MASK
		Me.mecMonthPayPeriodEnd.Name = "mecMonthPayPeriodEnd"
		Me.mecMonthPayPeriodEnd.Size = New System.Drawing.Size(73, 20)
		Me.mecMonthPayPeriodEnd.TabIndex = 1000
		Me.mecMonthPayslipDate.AllowPromptAsInput = False
		Me.mecMonthPayslipDate.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mecMonthPayslipDate.Location = New System.Drawing.Point(128, 48)
		Me.mecMonthPayslipDate.Mask = mstr_DATE_MASK
		Me.mecMonthPayslipDate.Name = "mecMonthPayslipDate"
		Me.mecMonthPayslipDate.Size = New System.Drawing.Size(73, 20)
		Me.mecMonthPayslipDate.TabIndex = 990
		Me.cboTaxMonth.BackColor = System.Drawing.SystemColors.Window
		Me.cboTaxMonth.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboTaxMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboTaxMonth.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboTaxMonth.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboTaxMonth.Location = New System.Drawing.Point(72, 48)
		Me.cboTaxMonth.Name = "cboTaxMonth"
		Me.cboTaxMonth.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboTaxMonth.Size = New System.Drawing.Size(49, 22)
		Me.cboTaxMonth.TabIndex = 980
		Me.cboDay.BackColor = System.Drawing.SystemColors.Window
		Me.cboDay.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboDay.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboDay.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboDay.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboDay.Location = New System.Drawing.Point(160, 139)
		Me.cboDay.Name = "cboDay"
		Me.cboDay.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboDay.Size = New System.Drawing.Size(89, 22)
		Me.cboDay.TabIndex = 1050
		Me.cboWeekNumber.BackColor = System.Drawing.SystemColors.Window
		Me.cboWeekNumber.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboWeekNumber.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboWeekNumber.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboWeekNumber.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboWeekNumber.Location = New System.Drawing.Point(80, 139)
		Me.cboWeekNumber.Name = "cboWeekNumber"
		Me.cboWeekNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboWeekNumber.Size = New System.Drawing.Size(73, 22)
		Me.cboWeekNumber.TabIndex = 1040
		Me.cmdMonths.BackColor = System.Drawing.SystemColors.Control
		Me.cmdMonths.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdMonths.Enabled = False
		Me.cmdMonths.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdMonths.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdMonths.Location = New System.Drawing.Point(336, 68)
		Me.cmdMonths.Name = "cmdMonths"
		Me.cmdMonths.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdMonths.Size = New System.Drawing.Size(121, 25)
		Me.cmdMonths.TabIndex = 1051
		Me.cmdMonths.Text = "Generate &Months"
		Me.cmdMonths.UseVisualStyleBackColor = False
		Me._optMonthRepeatedType_1.BackColor = System.Drawing.SystemColors.Control
		Me._optMonthRepeatedType_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._optMonthRepeatedType_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optMonthRepeatedType_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optMonthRepeatedType.SetIndex(Me._optMonthRepeatedType_1, CType(1, Short))
		Me._optMonthRepeatedType_1.Location = New System.Drawing.Point(32, 139)
		Me._optMonthRepeatedType_1.Name = "_optMonthRepeatedType_1"
		Me._optMonthRepeatedType_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optMonthRepeatedType_1.Size = New System.Drawing.Size(44, 17)
		Me._optMonthRepeatedType_1.TabIndex = 1030
		Me._optMonthRepeatedType_1.TabStop = True
		Me._optMonthRepeatedType_1.Text = "The"
		Me._optMonthRepeatedType_1.UseVisualStyleBackColor = False
		Me.txtDayNumber.AcceptsReturn = True
		Me.txtDayNumber.BackColor = System.Drawing.SystemColors.Window
		Me.txtDayNumber.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtDayNumber.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtDayNumber.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtDayNumber.Location = New System.Drawing.Point(80, 115)
		Me.txtDayNumber.MaxLength = 2
		Me.txtDayNumber.Name = "txtDayNumber"
		Me.txtDayNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtDayNumber.Size = New System.Drawing.Size(25, 20)
		Me.txtDayNumber.TabIndex = 1020
		Me.txtDayNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me._optMonthRepeatedType_0.BackColor = System.Drawing.SystemColors.Control
		Me._optMonthRepeatedType_0.Checked = True
		Me._optMonthRepeatedType_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._optMonthRepeatedType_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optMonthRepeatedType_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optMonthRepeatedType.SetIndex(Me._optMonthRepeatedType_0, CType(0, Short))
		Me._optMonthRepeatedType_0.Location = New System.Drawing.Point(32, 115)
		Me._optMonthRepeatedType_0.Name = "_optMonthRepeatedType_0"
		Me._optMonthRepeatedType_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optMonthRepeatedType_0.Size = New System.Drawing.Size(46, 17)
		Me._optMonthRepeatedType_0.TabIndex = 1010
		Me._optMonthRepeatedType_0.TabStop = True
		Me._optMonthRepeatedType_0.Text = "Day"
		Me._optMonthRepeatedType_0.UseVisualStyleBackColor = False
		Me._lblFormLabel_40.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_40.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_40.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_40.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_40, CType(40, Short))
		Me._lblFormLabel_40.Location = New System.Drawing.Point(320, 24)
		Me._lblFormLabel_40.Name = "_lblFormLabel_40"
		Me._lblFormLabel_40.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_40.Size = New System.Drawing.Size(153, 41)
		Me._lblFormLabel_40.TabIndex = 254
		Me._lblFormLabel_40.Text = "To automatically generate TAX MONTH dates based on your Tax Month 1 dates click"
		Me._lblFormLabel_40.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me._lblFormLabel_26.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_26.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_26.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_26.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_26, CType(26, Short))
		Me._lblFormLabel_26.Location = New System.Drawing.Point(216, 16)
		Me._lblFormLabel_26.Name = "_lblFormLabel_26"
		Me._lblFormLabel_26.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_26.Size = New System.Drawing.Size(61, 33)
		Me._lblFormLabel_26.TabIndex = 253
		Me._lblFormLabel_26.Text = "Pay Period End Date"
		Me._lblFormLabel_26.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me._lblFormLabel_29.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_29.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_29.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_29.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_29, CType(29, Short))
		Me._lblFormLabel_29.Location = New System.Drawing.Point(128, 24)
		Me._lblFormLabel_29.Name = "_lblFormLabel_29"
		Me._lblFormLabel_29.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_29.Size = New System.Drawing.Size(73, 17)
		Me._lblFormLabel_29.TabIndex = 252
		Me._lblFormLabel_29.Text = "Payslip Date"
		Me._lblFormLabel_29.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me._lblFormLabel_30.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_30.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_30.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_30.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_30, CType(30, Short))
		Me._lblFormLabel_30.Location = New System.Drawing.Point(72, 16)
		Me._lblFormLabel_30.Name = "_lblFormLabel_30"
		Me._lblFormLabel_30.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_30.Size = New System.Drawing.Size(49, 25)
		Me._lblFormLabel_30.TabIndex = 244
		Me._lblFormLabel_30.Text = "Tax Month"
		Me._lblFormLabel_30.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me._lblFormLabel_23.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_23.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_23.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_23.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_23, CType(23, Short))
		Me._lblFormLabel_23.Location = New System.Drawing.Point(256, 139)
		Me._lblFormLabel_23.Name = "_lblFormLabel_23"
		Me._lblFormLabel_23.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_23.Size = New System.Drawing.Size(81, 17)
		Me._lblFormLabel_23.TabIndex = 243
		Me._lblFormLabel_23.Text = "of each month"
		Me._lblFormLabel_24.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_24.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_24.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_24.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_24, CType(24, Short))
		Me._lblFormLabel_24.Location = New System.Drawing.Point(112, 115)
		Me._lblFormLabel_24.Name = "_lblFormLabel_24"
		Me._lblFormLabel_24.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_24.Size = New System.Drawing.Size(113, 17)
		Me._lblFormLabel_24.TabIndex = 242
		Me._lblFormLabel_24.Text = "of each month"
		Me._fraCalendar_1.BackColor = System.Drawing.SystemColors.Control
		Me._fraCalendar_1.Controls.Add(cboTaxFourWeek)
		Me._fraCalendar_1.Controls.Add(cboTaxTwoWeek)
		Me._fraCalendar_1.Controls.Add(cmdWeeks)
		Me._fraCalendar_1.Controls.Add(cboTaxWeek)
		Me._fraCalendar_1.Controls.Add(mecWeekPayslipDate)
		Me._fraCalendar_1.Controls.Add(mecWeekPayPeriodEnd)
		Me._fraCalendar_1.Controls.Add(mecTwoWeekPayslipDate)
		Me._fraCalendar_1.Controls.Add(mecTwoWeekPayPeriodEnd)
		Me._fraCalendar_1.Controls.Add(mecFourWeekPayslipDate)
		Me._fraCalendar_1.Controls.Add(mecFourWeekPayPeriodEnd)
		Me._fraCalendar_1.Controls.Add(_lblFormLabel_9)
		Me._fraCalendar_1.Controls.Add(_lblFormLabel_22)
		Me._fraCalendar_1.Controls.Add(_lblFormLabel_8)
		Me._fraCalendar_1.Controls.Add(_lblFormLabel_21)
		Me._fraCalendar_1.Controls.Add(_lblFormLabel_20)
		Me._fraCalendar_1.Controls.Add(_lblFormLabel_19)
		Me._fraCalendar_1.Controls.Add(_lblFormLabel_18)
		Me._fraCalendar_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._fraCalendar_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraCalendar.SetIndex(Me._fraCalendar_1, CType(1, Short))
		Me._fraCalendar_1.Location = New System.Drawing.Point(16, 3)
		Me._fraCalendar_1.Name = "_fraCalendar_1"
		Me._fraCalendar_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._fraCalendar_1.Size = New System.Drawing.Size(482, 142)
		Me._fraCalendar_1.TabIndex = 860
		Me._fraCalendar_1.TabStop = False
		Me._fraCalendar_1.Text = "Weekly"
		Me.cboTaxFourWeek.BackColor = System.Drawing.SystemColors.Window
		Me.cboTaxFourWeek.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboTaxFourWeek.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboTaxFourWeek.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboTaxFourWeek.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboTaxFourWeek.Location = New System.Drawing.Point(72, 96)
		Me.cboTaxFourWeek.Name = "cboTaxFourWeek"
		Me.cboTaxFourWeek.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboTaxFourWeek.Size = New System.Drawing.Size(49, 22)
		Me.cboTaxFourWeek.TabIndex = 930
		Me.cboTaxTwoWeek.BackColor = System.Drawing.SystemColors.Window
		Me.cboTaxTwoWeek.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboTaxTwoWeek.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboTaxTwoWeek.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboTaxTwoWeek.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboTaxTwoWeek.Location = New System.Drawing.Point(72, 72)
		Me.cboTaxTwoWeek.Name = "cboTaxTwoWeek"
		Me.cboTaxTwoWeek.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboTaxTwoWeek.Size = New System.Drawing.Size(49, 22)
		Me.cboTaxTwoWeek.TabIndex = 900
		Me.cboTaxWeek.BackColor = System.Drawing.SystemColors.Window
		Me.cboTaxWeek.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboTaxWeek.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboTaxWeek.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboTaxWeek.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboTaxWeek.Location = New System.Drawing.Point(72, 48)
		Me.cboTaxWeek.Name = "cboTaxWeek"
		Me.cboTaxWeek.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboTaxWeek.Size = New System.Drawing.Size(49, 22)
		Me.cboTaxWeek.TabIndex = 870
		Me.cboTaxWeek.Tag = "WeekNumber|3"
		Me.mecWeekPayslipDate.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mecWeekPayslipDate.Location = New System.Drawing.Point(128, 48)
		Me.mecWeekPayslipDate.Mask = mstr_DATE_MASK
		Me.mecWeekPayslipDate.Name = "mecWeekPayslipDate"
		Me.mecWeekPayslipDate.Size = New System.Drawing.Size(73, 20)
		Me.mecWeekPayslipDate.TabIndex = 880
		Me.mecWeekPayslipDate.Tag = "DOB|0"
		Me.mecWeekPayPeriodEnd.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mecWeekPayPeriodEnd.Location = New System.Drawing.Point(208, 48)
		Me.mecWeekPayPeriodEnd.Mask = mstr_DATE_MASK
		Me.mecWeekPayPeriodEnd.Name = "mecWeekPayPeriodEnd"
		Me.mecWeekPayPeriodEnd.Size = New System.Drawing.Size(73, 20)
		Me.mecWeekPayPeriodEnd.TabIndex = 890
		Me.mecWeekPayPeriodEnd.Tag = "DOB|0"
		Me.mecTwoWeekPayslipDate.AllowPromptAsInput = False
		Me.mecTwoWeekPayslipDate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mecTwoWeekPayslipDate.Location = New System.Drawing.Point(128, 72)
		Me.mecTwoWeekPayslipDate.Mask = mstr_DATE_MASK
		Me.mecTwoWeekPayslipDate.Name = "mecTwoWeekPayslipDate"
		Me.mecTwoWeekPayslipDate.Size = New System.Drawing.Size(73, 20)
		Me.mecTwoWeekPayslipDate.TabIndex = 910
		Me.mecTwoWeekPayPeriodEnd.AllowPromptAsInput = False
		Me.mecTwoWeekPayPeriodEnd.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mecTwoWeekPayPeriodEnd.Location = New System.Drawing.Point(208, 72)
		Me.mecTwoWeekPayPeriodEnd.Mask = mstr_DATE_MASK
		Me.mecTwoWeekPayPeriodEnd.Name = "mecTwoWeekPayPeriodEnd"
		Me.mecTwoWeekPayPeriodEnd.Size = New System.Drawing.Size(73, 20)
		Me.mecTwoWeekPayPeriodEnd.TabIndex = 920
		Me.mecFourWeekPayslipDate.AllowPromptAsInput = False
		Me.mecFourWeekPayslipDate.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mecFourWeekPayslipDate.Location = New System.Drawing.Point(128, 96)
		Me.mecFourWeekPayslipDate.Mask = mstr_DATE_MASK
		Me.mecFourWeekPayslipDate.Name = "mecFourWeekPayslipDate"
		Me.mecFourWeekPayslipDate.Size = New System.Drawing.Size(73, 20)
		Me.mecFourWeekPayslipDate.TabIndex = 940
		Me.mecFourWeekPayPeriodEnd.AllowPromptAsInput = False
		Me.mecFourWeekPayPeriodEnd.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mecFourWeekPayPeriodEnd.Location = New System.Drawing.Point(208, 96)
		Me.mecFourWeekPayPeriodEnd.Mask = mstr_DATE_MASK
		Me.mecFourWeekPayPeriodEnd.Name = "mecFourWeekPayPeriodEnd"
		Me.mecFourWeekPayPeriodEnd.Size = New System.Drawing.Size(73, 20)
		Me.mecFourWeekPayPeriodEnd.TabIndex = 950
		Me._lblFormLabel_9.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_9.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_9.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_9, CType(9, Short))
		Me._lblFormLabel_9.Location = New System.Drawing.Point(8, 72)
		Me._lblFormLabel_9.Name = "_lblFormLabel_9"
		Me._lblFormLabel_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_9.Size = New System.Drawing.Size(57, 17)
		Me._lblFormLabel_9.TabIndex = 241
		Me._lblFormLabel_9.Text = "2-Weekly"
		Me._lblFormLabel_22.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_22.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_22.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_22.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_22, CType(22, Short))
		Me._lblFormLabel_22.Location = New System.Drawing.Point(8, 96)
		Me._lblFormLabel_22.Name = "_lblFormLabel_22"
		Me._lblFormLabel_22.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_22.Size = New System.Drawing.Size(56, 25)
		Me._lblFormLabel_22.TabIndex = 240
		Me._lblFormLabel_22.Text = "4-Weekly"
		Me._lblFormLabel_8.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_8.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_8.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_8, CType(8, Short))
		Me._lblFormLabel_8.Location = New System.Drawing.Point(8, 48)
		Me._lblFormLabel_8.Name = "_lblFormLabel_8"
		Me._lblFormLabel_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_8.Size = New System.Drawing.Size(41, 17)
		Me._lblFormLabel_8.TabIndex = 239
		Me._lblFormLabel_8.Text = "Weekly"
		Me._lblFormLabel_21.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_21.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_21.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_21.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_21, CType(21, Short))
		Me._lblFormLabel_21.Location = New System.Drawing.Point(320, 32)
		Me._lblFormLabel_21.Name = "_lblFormLabel_21"
		Me._lblFormLabel_21.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_21.Size = New System.Drawing.Size(153, 41)
		Me._lblFormLabel_21.TabIndex = 238
		Me._lblFormLabel_21.Text = "To automatically generate TAX WEEK dates based on your Tax Week 1 dates click"
		Me._lblFormLabel_21.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me._lblFormLabel_20.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_20.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_20.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_20.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_20, CType(20, Short))
		Me._lblFormLabel_20.Location = New System.Drawing.Point(216, 16)
		Me._lblFormLabel_20.Name = "_lblFormLabel_20"
		Me._lblFormLabel_20.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_20.Size = New System.Drawing.Size(63, 33)
		Me._lblFormLabel_20.TabIndex = 237
		Me._lblFormLabel_20.Text = "Pay Period End Date"
		Me._lblFormLabel_20.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me._lblFormLabel_19.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_19.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_19.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_19.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_19, CType(19, Short))
		Me._lblFormLabel_19.Location = New System.Drawing.Point(128, 24)
		Me._lblFormLabel_19.Name = "_lblFormLabel_19"
		Me._lblFormLabel_19.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_19.Size = New System.Drawing.Size(73, 17)
		Me._lblFormLabel_19.TabIndex = 236
		Me._lblFormLabel_19.Text = "Payslip Date"
		Me._lblFormLabel_19.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me._lblFormLabel_18.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_18.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_18.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_18.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_18, CType(18, Short))
		Me._lblFormLabel_18.Location = New System.Drawing.Point(72, 16)
		Me._lblFormLabel_18.Name = "_lblFormLabel_18"
		Me._lblFormLabel_18.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_18.Size = New System.Drawing.Size(49, 25)
		Me._lblFormLabel_18.TabIndex = 235
		Me._lblFormLabel_18.Text = "Tax Week"
		Me._lblFormLabel_18.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.TabPage5.Controls.Add(Me.fraAEPostponement)
		Me.TabPage5.Location = New System.Drawing.Point(4, 40)
		Me.TabPage5.Name = "TabPage5"
		Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
		Me.TabPage5.Size = New System.Drawing.Size(820, 368)
		Me.TabPage5.TabIndex = 14
		Me.TabPage5.Text = "AE Postponement"
		Me.TabPage5.UseVisualStyleBackColor = True
		Me.fraAEPostponement.BackColor = System.Drawing.SystemColors.Control
		Me.fraAEPostponement.Controls.Add(Me.chkPostponeOnStaging)
		Me.fraAEPostponement.Controls.Add(Me.chkPostponeOnNewEmployment)
		Me.fraAEPostponement.Controls.Add(Me.grpNewEmpPostpone)
		Me.fraAEPostponement.Controls.Add(Me.grpStagingPostpone)
		Me.fraAEPostponement.Controls.Add(Me.cmdAEMoveNext)
		Me.fraAEPostponement.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraAEPostponement.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraAEPostponement.Location = New System.Drawing.Point(0, 0)
		Me.fraAEPostponement.Name = "fraAEPostponement"
		Me.fraAEPostponement.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraAEPostponement.Size = New System.Drawing.Size(820, 344)
		Me.fraAEPostponement.TabIndex = 2001
		Me.fraAEPostponement.TabStop = False
		Me.chkPostponeOnStaging.AutoSize = True
		Me.chkPostponeOnStaging.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkPostponeOnStaging.Location = New System.Drawing.Point(11, 10)
		Me.chkPostponeOnStaging.Name = "chkPostponeOnStaging"
		Me.chkPostponeOnStaging.Size = New System.Drawing.Size(224, 18)
		Me.chkPostponeOnStaging.TabIndex = 620
		Me.chkPostponeOnStaging.Text = "Postpone assessment on Duty Start Date"
		Me.chkPostponeOnStaging.UseVisualStyleBackColor = True
		Me.chkPostponeOnNewEmployment.AutoSize = True
		Me.chkPostponeOnNewEmployment.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkPostponeOnNewEmployment.Location = New System.Drawing.Point(411, 10)
		Me.chkPostponeOnNewEmployment.Name = "chkPostponeOnNewEmployment"
		Me.chkPostponeOnNewEmployment.Size = New System.Drawing.Size(253, 18)
		Me.chkPostponeOnNewEmployment.TabIndex = 628
		Me.chkPostponeOnNewEmployment.Text = "Postpone workers on start of new employment"
		Me.chkPostponeOnNewEmployment.UseVisualStyleBackColor = True
		Me.grpNewEmpPostpone.BackColor = System.Drawing.SystemColors.Control
		Me.grpNewEmpPostpone.Controls.Add(Me.cboNewEmpPostponeAssess)
		Me.grpNewEmpPostpone.Controls.Add(Me.cboNewEmpWeekly)
		Me.grpNewEmpPostpone.Controls.Add(Me.cboNewEmp4Weekly)
		Me.grpNewEmpPostpone.Controls.Add(Me.cboNewEmp2Weekly)
		Me.grpNewEmpPostpone.Controls.Add(Me.cboNewEmpMonthly)
		Me.grpNewEmpPostpone.Controls.Add(Me.Label29)
		Me.grpNewEmpPostpone.Controls.Add(Me.Label69)
		Me.grpNewEmpPostpone.Controls.Add(Me.Label72)
		Me.grpNewEmpPostpone.Controls.Add(Me.radNewEmpOwnPostponement)
		Me.grpNewEmpPostpone.Controls.Add(Me.Label77)
		Me.grpNewEmpPostpone.Controls.Add(Me.Label78)
		Me.grpNewEmpPostpone.Controls.Add(Me.Label79)
		Me.grpNewEmpPostpone.Controls.Add(Me.Label80)
		Me.grpNewEmpPostpone.Controls.Add(Me.Label82)
		Me.grpNewEmpPostpone.Controls.Add(Me.radNewEmpPayPeriodPostponement)
		Me.grpNewEmpPostpone.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.grpNewEmpPostpone.ForeColor = System.Drawing.SystemColors.ControlText
		Me.grpNewEmpPostpone.Location = New System.Drawing.Point(407, 34)
		Me.grpNewEmpPostpone.Name = "grpNewEmpPostpone"
		Me.grpNewEmpPostpone.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.grpNewEmpPostpone.Size = New System.Drawing.Size(407, 282)
		Me.grpNewEmpPostpone.TabIndex = 628
		Me.grpNewEmpPostpone.TabStop = False
		Me.grpNewEmpPostpone.Text = "Define Postponement Period for New Employees"
		Me.cboNewEmpPostponeAssess.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboNewEmpPostponeAssess.FormattingEnabled = True
		Me.cboNewEmpPostponeAssess.Location = New System.Drawing.Point(145, 227)
		Me.cboNewEmpPostponeAssess.Name = "cboNewEmpPostponeAssess"
		Me.cboNewEmpPostponeAssess.Size = New System.Drawing.Size(148, 22)
		Me.cboNewEmpPostponeAssess.TabIndex = 635
		Me.cboNewEmpWeekly.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboNewEmpWeekly.FormattingEnabled = True
		Me.cboNewEmpWeekly.Location = New System.Drawing.Point(79, 93)
		Me.cboNewEmpWeekly.Name = "cboNewEmpWeekly"
		Me.cboNewEmpWeekly.Size = New System.Drawing.Size(148, 22)
		Me.cboNewEmpWeekly.TabIndex = 631
		Me.cboNewEmp4Weekly.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboNewEmp4Weekly.FormattingEnabled = True
		Me.cboNewEmp4Weekly.Location = New System.Drawing.Point(80, 141)
		Me.cboNewEmp4Weekly.Name = "cboNewEmp4Weekly"
		Me.cboNewEmp4Weekly.Size = New System.Drawing.Size(148, 22)
		Me.cboNewEmp4Weekly.TabIndex = 633
		Me.cboNewEmp2Weekly.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboNewEmp2Weekly.FormattingEnabled = True
		Me.cboNewEmp2Weekly.Location = New System.Drawing.Point(80, 117)
		Me.cboNewEmp2Weekly.Name = "cboNewEmp2Weekly"
		Me.cboNewEmp2Weekly.Size = New System.Drawing.Size(148, 22)
		Me.cboNewEmp2Weekly.TabIndex = 632
		Me.cboNewEmpMonthly.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboNewEmpMonthly.FormattingEnabled = True
		Me.cboNewEmpMonthly.Location = New System.Drawing.Point(79, 69)
		Me.cboNewEmpMonthly.Name = "cboNewEmpMonthly"
		Me.cboNewEmpMonthly.Size = New System.Drawing.Size(148, 22)
		Me.cboNewEmpMonthly.TabIndex = 630
		Me.Label29.AutoSize = True
		Me.Label29.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label29.Location = New System.Drawing.Point(152, 173)
		Me.Label29.Name = "Label29"
		Me.Label29.Size = New System.Drawing.Size(212, 14)
		Me.Label29.TabIndex = 628
		Me.Label29.Text = "..........proceeding the employee's join date."
		Me.Label69.AutoSize = True
		Me.Label69.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label69.Location = New System.Drawing.Point(6, 235)
		Me.Label69.Name = "Label69"
		Me.Label69.Size = New System.Drawing.Size(131, 14)
		Me.Label69.TabIndex = 20
		Me.Label69.Text = "Postpone assessment for"
		Me.Label72.AutoSize = True
		Me.Label72.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label72.Location = New System.Drawing.Point(6, 209)
		Me.Label72.Name = "Label72"
		Me.Label72.Size = New System.Drawing.Size(387, 14)
		Me.Label72.TabIndex = 17
		Me.Label72.Text = "Use whole months postponement regardless of the employee's pay frequency."
		Me.radNewEmpOwnPostponement.AutoSize = True
		Me.radNewEmpOwnPostponement.Location = New System.Drawing.Point(7, 193)
		Me.radNewEmpOwnPostponement.Name = "radNewEmpOwnPostponement"
		Me.radNewEmpOwnPostponement.Size = New System.Drawing.Size(275, 18)
		Me.radNewEmpOwnPostponement.TabIndex = 634
		Me.radNewEmpOwnPostponement.TabStop = True
		Me.radNewEmpOwnPostponement.Text = "Postpone all employees using whole months"
		Me.radNewEmpOwnPostponement.UseVisualStyleBackColor = True
		Me.Label77.AutoSize = True
		Me.Label77.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label77.Location = New System.Drawing.Point(6, 144)
		Me.Label77.Name = "Label77"
		Me.Label77.Size = New System.Drawing.Size(60, 14)
		Me.Label77.TabIndex = 7
		Me.Label77.Text = "(4-Weekly)"
		Me.Label78.AutoSize = True
		Me.Label78.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label78.Location = New System.Drawing.Point(6, 120)
		Me.Label78.Name = "Label78"
		Me.Label78.Size = New System.Drawing.Size(60, 14)
		Me.Label78.TabIndex = 6
		Me.Label78.Text = "(2-Weekly)"
		Me.Label79.AutoSize = True
		Me.Label79.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label79.Location = New System.Drawing.Point(6, 96)
		Me.Label79.Name = "Label79"
		Me.Label79.Size = New System.Drawing.Size(50, 14)
		Me.Label79.TabIndex = 5
		Me.Label79.Text = "(Weekly)"
		Me.Label80.AutoSize = True
		Me.Label80.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label80.Location = New System.Drawing.Point(6, 72)
		Me.Label80.Name = "Label80"
		Me.Label80.Size = New System.Drawing.Size(52, 14)
		Me.Label80.TabIndex = 4
		Me.Label80.Text = "(Monthly)"
		Me.Label82.AutoSize = True
		Me.Label82.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label82.Location = New System.Drawing.Point(6, 44)
		Me.Label82.Name = "Label82"
		Me.Label82.Size = New System.Drawing.Size(207, 14)
		Me.Label82.TabIndex = 2
		Me.Label82.Text = "Postpone assessment of employees until "
		Me.radNewEmpPayPeriodPostponement.AutoSize = True
		Me.radNewEmpPayPeriodPostponement.Location = New System.Drawing.Point(9, 19)
		Me.radNewEmpPayPeriodPostponement.Name = "radNewEmpPayPeriodPostponement"
		Me.radNewEmpPayPeriodPostponement.Size = New System.Drawing.Size(192, 18)
		Me.radNewEmpPayPeriodPostponement.TabIndex = 629
		Me.radNewEmpPayPeriodPostponement.TabStop = True
		Me.radNewEmpPayPeriodPostponement.Text = "Use Pay Period Postponement"
		Me.radNewEmpPayPeriodPostponement.UseVisualStyleBackColor = True
		Me.grpStagingPostpone.BackColor = System.Drawing.SystemColors.Control
		Me.grpStagingPostpone.Controls.Add(Me.Label36)
		Me.grpStagingPostpone.Controls.Add(Me.cboMonthly)
		Me.grpStagingPostpone.Controls.Add(Me.cboFourWeeks)
		Me.grpStagingPostpone.Controls.Add(Me.cboTwoWeeks)
		Me.grpStagingPostpone.Controls.Add(Me.cboWeeks)
		Me.grpStagingPostpone.Controls.Add(Me.mecDelayAssessmentDate)
		Me.grpStagingPostpone.Controls.Add(Me.Label68)
		Me.grpStagingPostpone.Controls.Add(Me.lblStagingPostponeLabel3)
		Me.grpStagingPostpone.Controls.Add(Me.lblStagingPostponeLabel2)
		Me.grpStagingPostpone.Controls.Add(Me.lblStagingPostponeLabel1)
		Me.grpStagingPostpone.Controls.Add(Me.radStagingOwnPostponement)
		Me.grpStagingPostpone.Controls.Add(Me.lblStagingDeferal4Weekly)
		Me.grpStagingPostpone.Controls.Add(Me.lblStagingDeferal2Weekly)
		Me.grpStagingPostpone.Controls.Add(Me.lblStagingDeferalWeekly)
		Me.grpStagingPostpone.Controls.Add(Me.lblStagingDeferalMonthly)
		Me.grpStagingPostpone.Controls.Add(Me.Label67)
		Me.grpStagingPostpone.Controls.Add(Me.Label66)
		Me.grpStagingPostpone.Controls.Add(Me.Label65)
		Me.grpStagingPostpone.Controls.Add(Me.Label64)
		Me.grpStagingPostpone.Controls.Add(Me.lblDeferalDate)
		Me.grpStagingPostpone.Controls.Add(Me.Label63)
		Me.grpStagingPostpone.Controls.Add(Me.radStagingPayPeriodPostponement)
		Me.grpStagingPostpone.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.grpStagingPostpone.ForeColor = System.Drawing.SystemColors.ControlText
		Me.grpStagingPostpone.Location = New System.Drawing.Point(7, 34)
		Me.grpStagingPostpone.Name = "grpStagingPostpone"
		Me.grpStagingPostpone.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.grpStagingPostpone.Size = New System.Drawing.Size(394, 282)
		Me.grpStagingPostpone.TabIndex = 620
		Me.grpStagingPostpone.TabStop = False
		Me.grpStagingPostpone.Text = "Define Postponement Period on Duty Start"
		Me.Label36.AutoSize = True
		Me.Label36.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label36.Location = New System.Drawing.Point(186, 173)
		Me.Label36.Name = "Label36"
		Me.Label36.Size = New System.Drawing.Size(188, 14)
		Me.Label36.TabIndex = 629
		Me.Label36.Text = "..........proceeding the Duty Start Date."
		Me.cboMonthly.BackColor = System.Drawing.SystemColors.Window
		Me.cboMonthly.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboMonthly.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboMonthly.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboMonthly.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboMonthly.Items.AddRange(New Object(){"1", "2"})
		Me.cboMonthly.Location = New System.Drawing.Point(82, 59)
		Me.cboMonthly.Name = "cboMonthly"
		Me.cboMonthly.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboMonthly.Size = New System.Drawing.Size(121, 22)
		Me.cboMonthly.TabIndex = 622
		Me.cboFourWeeks.BackColor = System.Drawing.SystemColors.Window
		Me.cboFourWeeks.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboFourWeeks.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboFourWeeks.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboFourWeeks.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboFourWeeks.Items.AddRange(New Object(){"4", "8"})
		Me.cboFourWeeks.Location = New System.Drawing.Point(82, 139)
		Me.cboFourWeeks.Name = "cboFourWeeks"
		Me.cboFourWeeks.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboFourWeeks.Size = New System.Drawing.Size(121, 22)
		Me.cboFourWeeks.TabIndex = 625
		Me.cboTwoWeeks.BackColor = System.Drawing.SystemColors.Window
		Me.cboTwoWeeks.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboTwoWeeks.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboTwoWeeks.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboTwoWeeks.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboTwoWeeks.Items.AddRange(New Object(){"2", "4", "6", "8", "10"})
		Me.cboTwoWeeks.Location = New System.Drawing.Point(82, 113)
		Me.cboTwoWeeks.Name = "cboTwoWeeks"
		Me.cboTwoWeeks.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboTwoWeeks.Size = New System.Drawing.Size(121, 22)
		Me.cboTwoWeeks.TabIndex = 624
		Me.cboWeeks.BackColor = System.Drawing.SystemColors.Window
		Me.cboWeeks.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboWeeks.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboWeeks.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboWeeks.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboWeeks.Items.AddRange(New Object(){"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11"})
		Me.cboWeeks.Location = New System.Drawing.Point(82, 85)
		Me.cboWeeks.Name = "cboWeeks"
		Me.cboWeeks.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboWeeks.Size = New System.Drawing.Size(121, 22)
		Me.cboWeeks.TabIndex = 623
		Me.mecDelayAssessmentDate.AllowPromptAsInput = False
		Me.mecDelayAssessmentDate.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mecDelayAssessmentDate.Location = New System.Drawing.Point(230, 252)
		Me.mecDelayAssessmentDate.Mask = mstr_DATE_MASK
		Me.mecDelayAssessmentDate.Name = "mecDelayAssessmentDate"
		Me.mecDelayAssessmentDate.Size = New System.Drawing.Size(73, 20)
		Me.mecDelayAssessmentDate.TabIndex = 627
		Me.Label68.AutoSize = True
		Me.Label68.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
	End Sub
#End Region
End Class
