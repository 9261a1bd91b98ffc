Partial Class frmCompany
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart11()

        Me.rad16to23.BackColor = System.Drawing.SystemColors.Control
        Me.rad16to23.Cursor = System.Windows.Forms.Cursors.Default
        Me.rad16to23.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rad16to23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rad16to23.Location = New System.Drawing.Point(20, 41)
        Me.rad16to23.Name = "rad16to23"
        Me.rad16to23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rad16to23.Size = New System.Drawing.Size(139, 18)
        Me.rad16to23.TabIndex = 2610
        Me.rad16to23.TabStop = True
        Me.rad16to23.Text = "B: 16 to 23.99 hours"
        Me.rad16to23.UseVisualStyleBackColor = False
        '
        'fraDefaultPayFrequency
        '
        Me.fraDefaultPayFrequency.BackColor = System.Drawing.SystemColors.Control
        Me.fraDefaultPayFrequency.Controls.Add(Me.chkBasicPlusHolidayInUmbrellaEarnings)
        Me.fraDefaultPayFrequency.Controls.Add(Me.chkShowRetainedHolidayPay)
        Me.fraDefaultPayFrequency.Controls.Add(Me._lblFormLabel_87)
        Me.fraDefaultPayFrequency.Controls.Add(Me._lblFormLabel_86)
        Me.fraDefaultPayFrequency.Controls.Add(Me.txtRatePerHour)
        Me.fraDefaultPayFrequency.Controls.Add(Me.txtStandardHours)
        Me.fraDefaultPayFrequency.Controls.Add(Me.cboPayMethod)
        Me.fraDefaultPayFrequency.Controls.Add(Me.Label24)
        Me.fraDefaultPayFrequency.Controls.Add(Me.chkSalaried)
        Me.fraDefaultPayFrequency.Controls.Add(Me.cboCoCalcMeth)
        Me.fraDefaultPayFrequency.Controls.Add(Me.cboCoPayFreq)
        Me.fraDefaultPayFrequency.Controls.Add(Me.lblFromLabel)
        Me.fraDefaultPayFrequency.Controls.Add(Me._lblFormLabel_25)
        Me.fraDefaultPayFrequency.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraDefaultPayFrequency.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraDefaultPayFrequency.Location = New System.Drawing.Point(8, 8)
        Me.fraDefaultPayFrequency.Name = "fraDefaultPayFrequency"
        Me.fraDefaultPayFrequency.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraDefaultPayFrequency.Size = New System.Drawing.Size(293, 245)
        Me.fraDefaultPayFrequency.TabIndex = 761
        Me.fraDefaultPayFrequency.TabStop = False
        Me.fraDefaultPayFrequency.Text = "Default Pay Details"
        '
        'chkBasicPlusHolidayInUmbrellaEarnings
        '
        Me.chkBasicPlusHolidayInUmbrellaEarnings.BackColor = System.Drawing.SystemColors.Control
        Me.chkBasicPlusHolidayInUmbrellaEarnings.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkBasicPlusHolidayInUmbrellaEarnings.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkBasicPlusHolidayInUmbrellaEarnings.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkBasicPlusHolidayInUmbrellaEarnings.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkBasicPlusHolidayInUmbrellaEarnings.Location = New System.Drawing.Point(12, 205)
        Me.chkBasicPlusHolidayInUmbrellaEarnings.Name = "chkBasicPlusHolidayInUmbrellaEarnings"
        Me.chkBasicPlusHolidayInUmbrellaEarnings.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkBasicPlusHolidayInUmbrellaEarnings.Size = New System.Drawing.Size(273, 34)
        Me.chkBasicPlusHolidayInUmbrellaEarnings.TabIndex = 4032
        Me.chkBasicPlusHolidayInUmbrellaEarnings.Text = "Only Basic Pay and Holiday Additions included in Earnings for Umbrella Calculation" & _
    ""
        Me.chkBasicPlusHolidayInUmbrellaEarnings.UseVisualStyleBackColor = False
        '
        'chkShowRetainedHolidayPay
        '
        Me.chkShowRetainedHolidayPay.BackColor = System.Drawing.SystemColors.Control
        Me.chkShowRetainedHolidayPay.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkShowRetainedHolidayPay.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkShowRetainedHolidayPay.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkShowRetainedHolidayPay.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkShowRetainedHolidayPay.Location = New System.Drawing.Point(12, 181)
        Me.chkShowRetainedHolidayPay.Name = "chkShowRetainedHolidayPay"
        Me.chkShowRetainedHolidayPay.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkShowRetainedHolidayPay.Size = New System.Drawing.Size(273, 18)
        Me.chkShowRetainedHolidayPay.TabIndex = 4031
        Me.chkShowRetainedHolidayPay.Text = "Auto Release Holiday Credit"
        Me.chkShowRetainedHolidayPay.UseVisualStyleBackColor = False
        '
        '_lblFormLabel_87
        '
        Me._lblFormLabel_87.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_87.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_87.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_87.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblFormLabel_87.Location = New System.Drawing.Point(13, 155)
        Me._lblFormLabel_87.Name = "_lblFormLabel_87"
        Me._lblFormLabel_87.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_87.Size = New System.Drawing.Size(74, 20)
        Me._lblFormLabel_87.TabIndex = 4030
        Me._lblFormLabel_87.Text = "Rate Per Hour"
        '
        '_lblFormLabel_86
        '
        Me._lblFormLabel_86.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_86.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_86.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_86.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblFormLabel_86.Location = New System.Drawing.Point(13, 132)
        Me._lblFormLabel_86.Name = "_lblFormLabel_86"
        Me._lblFormLabel_86.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_86.Size = New System.Drawing.Size(62, 17)
        Me._lblFormLabel_86.TabIndex = 4029
        Me._lblFormLabel_86.Text = "Std Hours"
        '
        'txtRatePerHour
        '
        Me.txtRatePerHour.AcceptsReturn = True
        Me.txtRatePerHour.BackColor = System.Drawing.SystemColors.Window
        Me.txtRatePerHour.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRatePerHour.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRatePerHour.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRatePerHour.Location = New System.Drawing.Point(213, 155)
        Me.txtRatePerHour.MaxLength = 11
        Me.txtRatePerHour.Name = "txtRatePerHour"
        Me.txtRatePerHour.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRatePerHour.Size = New System.Drawing.Size(72, 20)
        Me.txtRatePerHour.TabIndex = 2590
        Me.txtRatePerHour.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtStandardHours
        '
        Me.txtStandardHours.AcceptsReturn = True
        Me.txtStandardHours.BackColor = System.Drawing.SystemColors.Window
        Me.txtStandardHours.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtStandardHours.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStandardHours.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtStandardHours.Location = New System.Drawing.Point(213, 129)
        Me.txtStandardHours.MaxLength = 7
        Me.txtStandardHours.Name = "txtStandardHours"
        Me.txtStandardHours.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtStandardHours.Size = New System.Drawing.Size(72, 20)
        Me.txtStandardHours.TabIndex = 2580
        Me.txtStandardHours.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cboPayMethod
        '
        Me.cboPayMethod.BackColor = System.Drawing.SystemColors.Window
        Me.cboPayMethod.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboPayMethod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPayMethod.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPayMethod.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboPayMethod.Location = New System.Drawing.Point(122, 72)
        Me.cboPayMethod.Name = "cboPayMethod"
        Me.cboPayMethod.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboPayMethod.Size = New System.Drawing.Size(165, 22)
        Me.cboPayMethod.TabIndex = 1122
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.SystemColors.Control
        Me.Label24.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label24.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label24.Location = New System.Drawing.Point(13, 71)
        Me.Label24.Name = "Label24"
        Me.Label24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label24.Size = New System.Drawing.Size(100, 18)
        Me.Label24.TabIndex = 1121
        Me.Label24.Text = "Pay Method"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkSalaried
        '
        Me.chkSalaried.BackColor = System.Drawing.SystemColors.Control
        Me.chkSalaried.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkSalaried.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSalaried.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSalaried.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSalaried.Location = New System.Drawing.Point(12, 108)
        Me.chkSalaried.Name = "chkSalaried"
        Me.chkSalaried.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSalaried.Size = New System.Drawing.Size(273, 18)
        Me.chkSalaried.TabIndex = 2570
        Me.chkSalaried.Text = "Salaried"
        Me.chkSalaried.UseVisualStyleBackColor = False
        '
        'cboCoCalcMeth
        '
        Me.cboCoCalcMeth.BackColor = System.Drawing.SystemColors.Window
        Me.cboCoCalcMeth.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboCoCalcMeth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCoCalcMeth.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCoCalcMeth.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboCoCalcMeth.Location = New System.Drawing.Point(122, 16)
        Me.cboCoCalcMeth.Name = "cboCoCalcMeth"
        Me.cboCoCalcMeth.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboCoCalcMeth.Size = New System.Drawing.Size(165, 22)
        Me.cboCoCalcMeth.TabIndex = 2550
        '
        'cboCoPayFreq
        '
        Me.cboCoPayFreq.BackColor = System.Drawing.SystemColors.Window
        Me.cboCoPayFreq.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboCoPayFreq.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCoPayFreq.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCoPayFreq.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboCoPayFreq.Location = New System.Drawing.Point(122, 44)
        Me.cboCoPayFreq.Name = "cboCoPayFreq"
        Me.cboCoPayFreq.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboCoPayFreq.Size = New System.Drawing.Size(165, 22)
        Me.cboCoPayFreq.TabIndex = 2560
        '
        'lblFromLabel
        '
        Me.lblFromLabel.BackColor = System.Drawing.SystemColors.Control
        Me.lblFromLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFromLabel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFromLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFromLabel.Location = New System.Drawing.Point(13, 16)
        Me.lblFromLabel.Name = "lblFromLabel"
        Me.lblFromLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFromLabel.Size = New System.Drawing.Size(103, 18)
        Me.lblFromLabel.TabIndex = 207
        Me.lblFromLabel.Text = "Calculation Method"
        '
        '_lblFormLabel_25
        '
        Me._lblFormLabel_25.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_25.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_25.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_25.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblFormLabel_25.Location = New System.Drawing.Point(13, 42)
        Me._lblFormLabel_25.Name = "_lblFormLabel_25"
        Me._lblFormLabel_25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_25.Size = New System.Drawing.Size(113, 17)
        Me._lblFormLabel_25.TabIndex = 206
        Me._lblFormLabel_25.Text = "Pay Frequency"
        '
        'GroupBox7
        '
        Me.GroupBox7.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox7.Controls.Add(Me.chkHolidayHours)
        Me.GroupBox7.Controls.Add(Me.txtHolidayAllowance)
        Me.GroupBox7.Controls.Add(Me._lblFormLabel_16)
        Me.GroupBox7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox7.Location = New System.Drawing.Point(494, 8)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox7.Size = New System.Drawing.Size(257, 126)
        Me.GroupBox7.TabIndex = 621
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Holidays"
        '
        'chkHolidayHours
        '
        Me.chkHolidayHours.BackColor = System.Drawing.SystemColors.Control
        Me.chkHolidayHours.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkHolidayHours.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkHolidayHours.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkHolidayHours.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkHolidayHours.Location = New System.Drawing.Point(4, 19)
        Me.chkHolidayHours.Name = "chkHolidayHours"
        Me.chkHolidayHours.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkHolidayHours.Size = New System.Drawing.Size(150, 23)
        Me.chkHolidayHours.TabIndex = 2650
        Me.chkHolidayHours.Text = "Holiday Hours?   "
        Me.chkHolidayHours.UseVisualStyleBackColor = False
        '
        'txtHolidayAllowance
        '
        Me.txtHolidayAllowance.AcceptsReturn = True
        Me.txtHolidayAllowance.BackColor = System.Drawing.SystemColors.Window
        Me.txtHolidayAllowance.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtHolidayAllowance.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHolidayAllowance.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtHolidayAllowance.Location = New System.Drawing.Point(141, 45)
        Me.txtHolidayAllowance.MaxLength = 6
        Me.txtHolidayAllowance.Name = "txtHolidayAllowance"
        Me.txtHolidayAllowance.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtHolidayAllowance.Size = New System.Drawing.Size(56, 20)
        Me.txtHolidayAllowance.TabIndex = 2660
        Me.txtHolidayAllowance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_lblFormLabel_16
        '
        Me._lblFormLabel_16.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_16.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_16.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_16.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblFormLabel_16.Location = New System.Drawing.Point(6, 48)
        Me._lblFormLabel_16.Name = "_lblFormLabel_16"
        Me._lblFormLabel_16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_16.Size = New System.Drawing.Size(106, 17)
        Me._lblFormLabel_16.TabIndex = 294
        Me._lblFormLabel_16.Text = "Holiday Allowance"
        '
        '_tabCompany_TabPage9
        '
        Me._tabCompany_TabPage9.Controls.Add(Me.fraBilling)
        Me._tabCompany_TabPage9.Location = New System.Drawing.Point(4, 40)
        Me._tabCompany_TabPage9.Name = "_tabCompany_TabPage9"
        Me._tabCompany_TabPage9.Size = New System.Drawing.Size(820, 368)
        Me._tabCompany_TabPage9.TabIndex = 9
        Me._tabCompany_TabPage9.Text = "Billing"
        Me._tabCompany_TabPage9.UseVisualStyleBackColor = True
        '
        'fraBilling
        '
        Me.fraBilling.BackColor = System.Drawing.SystemColors.Control
        Me.fraBilling.Controls.Add(Me.cmdBillingMoveNext)
        Me.fraBilling.Controls.Add(Me.txtInvoiceFolder)
        Me.fraBilling.Controls.Add(Me._txtBrowseInvoiceTemplate_2)
        Me.fraBilling.Controls.Add(Me.txtInvoiceScheduleTemplate)
        Me.fraBilling.Controls.Add(Me._txtBrowseInvoiceTemplate_1)
        Me.fraBilling.Controls.Add(Me._txtBrowseInvoiceTemplate_0)
        Me.fraBilling.Controls.Add(Me.Frame3)
        Me.fraBilling.Controls.Add(Me.txtInvoiceTemplate)
        Me.fraBilling.Controls.Add(Me.txtPaymentTerms)
        Me.fraBilling.Controls.Add(Me.txtNextInvoiceNumber)
        Me.fraBilling.Controls.Add(Me.chkNonDisclosure)
        Me.fraBilling.Controls.Add(Me.chkPrePrinted)
        Me.fraBilling.Controls.Add(Me.txtAccountNo)
        Me.fraBilling.Controls.Add(Me.txtVATNo)
        Me.fraBilling.Controls.Add(Me.txtCoRegNo)
        Me.fraBilling.Controls.Add(Me._lblBilling_9)
        Me.fraBilling.Controls.Add(Me._lblBilling_5)
        Me.fraBilling.Controls.Add(Me._lblBilling_6)
        Me.fraBilling.Controls.Add(Me._lblBilling_4)
        Me.fraBilling.Controls.Add(Me._lblBilling_3)
        Me.fraBilling.Controls.Add(Me._lblBilling_2)
        Me.fraBilling.Controls.Add(Me._lblBilling_1)
        Me.fraBilling.Controls.Add(Me._lblBilling_0)
        Me.fraBilling.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraBilling.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraBilling.Location = New System.Drawing.Point(0, 0)
        Me.fraBilling.Name = "fraBilling"
        Me.fraBilling.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraBilling.Size = New System.Drawing.Size(814, 343)
        Me.fraBilling.TabIndex = 2000
        Me.fraBilling.TabStop = False
        '
        'txtInvoiceFolder
        '
        Me.txtInvoiceFolder.AcceptsReturn = True
        Me.txtInvoiceFolder.BackColor = System.Drawing.SystemColors.Window
        Me.txtInvoiceFolder.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtInvoiceFolder.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInvoiceFolder.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtInvoiceFolder.Location = New System.Drawing.Point(440, 32)
        Me.txtInvoiceFolder.MaxLength = 0
        Me.txtInvoiceFolder.Name = "txtInvoiceFolder"
        Me.txtInvoiceFolder.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtInvoiceFolder.Size = New System.Drawing.Size(101, 20)
        Me.txtInvoiceFolder.TabIndex = 2120
        '
        '_txtBrowseInvoiceTemplate_2
        '
        Me._txtBrowseInvoiceTemplate_2.BackColor = System.Drawing.SystemColors.Control
        Me._txtBrowseInvoiceTemplate_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._txtBrowseInvoiceTemplate_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtBrowseInvoiceTemplate_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtBrowseInvoiceTemplate.SetIndex(Me._txtBrowseInvoiceTemplate_2, CType(2, Short))
        Me._txtBrowseInvoiceTemplate_2.Location = New System.Drawing.Point(544, 32)
        Me._txtBrowseInvoiceTemplate_2.Name = "_txtBrowseInvoiceTemplate_2"
        Me._txtBrowseInvoiceTemplate_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtBrowseInvoiceTemplate_2.Size = New System.Drawing.Size(24, 21)
        Me._txtBrowseInvoiceTemplate_2.TabIndex = 2130
        Me._txtBrowseInvoiceTemplate_2.Text = "..."
        Me._txtBrowseInvoiceTemplate_2.UseVisualStyleBackColor = False
        '
        'txtInvoiceScheduleTemplate
        '
        Me.txtInvoiceScheduleTemplate.AcceptsReturn = True
        Me.txtInvoiceScheduleTemplate.BackColor = System.Drawing.SystemColors.Window
        Me.txtInvoiceScheduleTemplate.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtInvoiceScheduleTemplate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInvoiceScheduleTemplate.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtInvoiceScheduleTemplate.Location = New System.Drawing.Point(276, 32)
        Me.txtInvoiceScheduleTemplate.MaxLength = 0
        Me.txtInvoiceScheduleTemplate.Name = "txtInvoiceScheduleTemplate"
        Me.txtInvoiceScheduleTemplate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtInvoiceScheduleTemplate.Size = New System.Drawing.Size(133, 20)
        Me.txtInvoiceScheduleTemplate.TabIndex = 2100
        '
        '_txtBrowseInvoiceTemplate_1
        '
        Me._txtBrowseInvoiceTemplate_1.BackColor = System.Drawing.SystemColors.Control
        Me._txtBrowseInvoiceTemplate_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._txtBrowseInvoiceTemplate_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtBrowseInvoiceTemplate_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtBrowseInvoiceTemplate.SetIndex(Me._txtBrowseInvoiceTemplate_1, CType(1, Short))
        Me._txtBrowseInvoiceTemplate_1.Location = New System.Drawing.Point(410, 32)
        Me._txtBrowseInvoiceTemplate_1.Name = "_txtBrowseInvoiceTemplate_1"
        Me._txtBrowseInvoiceTemplate_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtBrowseInvoiceTemplate_1.Size = New System.Drawing.Size(24, 21)
        Me._txtBrowseInvoiceTemplate_1.TabIndex = 2110
        Me._txtBrowseInvoiceTemplate_1.Text = "..."
        Me._txtBrowseInvoiceTemplate_1.UseVisualStyleBackColor = False
        '
        '_txtBrowseInvoiceTemplate_0
        '
        Me._txtBrowseInvoiceTemplate_0.BackColor = System.Drawing.SystemColors.Control
        Me._txtBrowseInvoiceTemplate_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._txtBrowseInvoiceTemplate_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtBrowseInvoiceTemplate_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtBrowseInvoiceTemplate.SetIndex(Me._txtBrowseInvoiceTemplate_0, CType(0, Short))
        Me._txtBrowseInvoiceTemplate_0.Location = New System.Drawing.Point(251, 32)
        Me._txtBrowseInvoiceTemplate_0.Name = "_txtBrowseInvoiceTemplate_0"
        Me._txtBrowseInvoiceTemplate_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtBrowseInvoiceTemplate_0.Size = New System.Drawing.Size(24, 21)
        Me._txtBrowseInvoiceTemplate_0.TabIndex = 2090
        Me._txtBrowseInvoiceTemplate_0.Text = "..."
        Me._txtBrowseInvoiceTemplate_0.UseVisualStyleBackColor = False
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me._Frame9_1)
        Me.Frame3.Controls.Add(Me._Frame9_0)
        Me.Frame3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(136, 52)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(429, 241)
        Me.Frame3.TabIndex = 2140
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Invoice Layout"
        '
        '_Frame9_1
        '
        Me._Frame9_1.BackColor = System.Drawing.SystemColors.Control
        Me._Frame9_1.Controls.Add(Me.Frame5)
        Me._Frame9_1.Controls.Add(Me.txtStartRow)
        Me._Frame9_1.Controls.Add(Me.txtInvoiceLines)
        Me._Frame9_1.Controls.Add(Me._lblBilling_8)
        Me._Frame9_1.Controls.Add(Me._lblBilling_7)
        Me._Frame9_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Frame9_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame9.SetIndex(Me._Frame9_1, CType(1, Short))
        Me._Frame9_1.Location = New System.Drawing.Point(8, 124)
        Me._Frame9_1.Name = "_Frame9_1"
        Me._Frame9_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame9_1.Size = New System.Drawing.Size(409, 113)
        Me._Frame9_1.TabIndex = 2280
        Me._Frame9_1.TabStop = False
        Me._Frame9_1.Text = "Invoice Detail "
        '
        'Frame5
        '
        Me.Frame5.BackColor = System.Drawing.SystemColors.Control
        Me.Frame5.Controls.Add(Me._txtInvoiceDetailColumn_7)
        Me.Frame5.Controls.Add(Me._txtInvoiceDetailColumn_1)
        Me.Frame5.Controls.Add(Me._txtInvoiceDetailColumn_6)
        Me.Frame5.Controls.Add(Me._txtInvoiceDetailColumn_5)
        Me.Frame5.Controls.Add(Me._txtInvoiceDetailColumn_4)
        Me.Frame5.Controls.Add(Me._txtInvoiceDetailColumn_3)
        Me.Frame5.Controls.Add(Me._txtInvoiceDetailColumn_2)
        Me.Frame5.Controls.Add(Me._txtInvoiceDetailColumn_0)
        Me.Frame5.Controls.Add(Me._lblInvoiceLayout_18)
        Me.Frame5.Controls.Add(Me._lblInvoiceLayout_6)
        Me.Frame5.Controls.Add(Me._lblInvoiceLayout_5)
        Me.Frame5.Controls.Add(Me._lblInvoiceLayout_4)
        Me.Frame5.Controls.Add(Me._lblInvoiceLayout_3)
        Me.Frame5.Controls.Add(Me._lblInvoiceLayout_2)
        Me.Frame5.Controls.Add(Me._lblInvoiceLayout_1)
        Me.Frame5.Controls.Add(Me._lblInvoiceLayout_0)
        Me.Frame5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame5.Location = New System.Drawing.Point(4, 44)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame5.Size = New System.Drawing.Size(401, 65)
        Me.Frame5.TabIndex = 339
        Me.Frame5.TabStop = False
        Me.Frame5.Text = "Specify Excel Column Letter"
        '
        '_txtInvoiceDetailColumn_7
        '
        Me._txtInvoiceDetailColumn_7.AcceptsReturn = True
        Me._txtInvoiceDetailColumn_7.BackColor = System.Drawing.SystemColors.Window
        Me._txtInvoiceDetailColumn_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtInvoiceDetailColumn_7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtInvoiceDetailColumn_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtInvoiceDetailColumn.SetIndex(Me._txtInvoiceDetailColumn_7, CType(7, Short))
        Me._txtInvoiceDetailColumn_7.Location = New System.Drawing.Point(376, 36)
        Me._txtInvoiceDetailColumn_7.MaxLength = 1
        Me._txtInvoiceDetailColumn_7.Name = "_txtInvoiceDetailColumn_7"
        Me._txtInvoiceDetailColumn_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtInvoiceDetailColumn_7.Size = New System.Drawing.Size(21, 20)
        Me._txtInvoiceDetailColumn_7.TabIndex = 2380
        '
        '_txtInvoiceDetailColumn_1
        '
        Me._txtInvoiceDetailColumn_1.AcceptsReturn = True
        Me._txtInvoiceDetailColumn_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtInvoiceDetailColumn_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtInvoiceDetailColumn_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtInvoiceDetailColumn_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtInvoiceDetailColumn.SetIndex(Me._txtInvoiceDetailColumn_1, CType(1, Short))
        Me._txtInvoiceDetailColumn_1.Location = New System.Drawing.Point(84, 36)
        Me._txtInvoiceDetailColumn_1.MaxLength = 1
        Me._txtInvoiceDetailColumn_1.Name = "_txtInvoiceDetailColumn_1"
        Me._txtInvoiceDetailColumn_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtInvoiceDetailColumn_1.Size = New System.Drawing.Size(21, 20)
        Me._txtInvoiceDetailColumn_1.TabIndex = 2350
        '
        '_txtInvoiceDetailColumn_6
        '
        Me._txtInvoiceDetailColumn_6.AcceptsReturn = True
        Me._txtInvoiceDetailColumn_6.BackColor = System.Drawing.SystemColors.Window
        Me._txtInvoiceDetailColumn_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtInvoiceDetailColumn_6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtInvoiceDetailColumn_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtInvoiceDetailColumn.SetIndex(Me._txtInvoiceDetailColumn_6, CType(6, Short))
        Me._txtInvoiceDetailColumn_6.Location = New System.Drawing.Point(376, 16)
        Me._txtInvoiceDetailColumn_6.MaxLength = 1
        Me._txtInvoiceDetailColumn_6.Name = "_txtInvoiceDetailColumn_6"
        Me._txtInvoiceDetailColumn_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtInvoiceDetailColumn_6.Size = New System.Drawing.Size(21, 20)
        Me._txtInvoiceDetailColumn_6.TabIndex = 2340
        '
        '_txtInvoiceDetailColumn_5
        '
        Me._txtInvoiceDetailColumn_5.AcceptsReturn = True
        Me._txtInvoiceDetailColumn_5.BackColor = System.Drawing.SystemColors.Window
        Me._txtInvoiceDetailColumn_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtInvoiceDetailColumn_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtInvoiceDetailColumn_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtInvoiceDetailColumn.SetIndex(Me._txtInvoiceDetailColumn_5, CType(5, Short))
        Me._txtInvoiceDetailColumn_5.Location = New System.Drawing.Point(268, 36)
        Me._txtInvoiceDetailColumn_5.MaxLength = 1
        Me._txtInvoiceDetailColumn_5.Name = "_txtInvoiceDetailColumn_5"
        Me._txtInvoiceDetailColumn_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtInvoiceDetailColumn_5.Size = New System.Drawing.Size(21, 20)
        Me._txtInvoiceDetailColumn_5.TabIndex = 2370
        '
        '_txtInvoiceDetailColumn_4
        '
        Me._txtInvoiceDetailColumn_4.AcceptsReturn = True
        Me._txtInvoiceDetailColumn_4.BackColor = System.Drawing.SystemColors.Window
        Me._txtInvoiceDetailColumn_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtInvoiceDetailColumn_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtInvoiceDetailColumn_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtInvoiceDetailColumn.SetIndex(Me._txtInvoiceDetailColumn_4, CType(4, Short))
        Me._txtInvoiceDetailColumn_4.Location = New System.Drawing.Point(268, 16)
        Me._txtInvoiceDetailColumn_4.MaxLength = 1
        Me._txtInvoiceDetailColumn_4.Name = "_txtInvoiceDetailColumn_4"
        Me._txtInvoiceDetailColumn_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtInvoiceDetailColumn_4.Size = New System.Drawing.Size(21, 20)
        Me._txtInvoiceDetailColumn_4.TabIndex = 2330
        '
        '_txtInvoiceDetailColumn_3
        '
        Me._txtInvoiceDetailColumn_3.AcceptsReturn = True
        Me._txtInvoiceDetailColumn_3.BackColor = System.Drawing.SystemColors.Window
        Me._txtInvoiceDetailColumn_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtInvoiceDetailColumn_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtInvoiceDetailColumn_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtInvoiceDetailColumn.SetIndex(Me._txtInvoiceDetailColumn_3, CType(3, Short))
        Me._txtInvoiceDetailColumn_3.Location = New System.Drawing.Point(184, 36)
        Me._txtInvoiceDetailColumn_3.MaxLength = 1
        Me._txtInvoiceDetailColumn_3.Name = "_txtInvoiceDetailColumn_3"
        Me._txtInvoiceDetailColumn_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtInvoiceDetailColumn_3.Size = New System.Drawing.Size(21, 20)
        Me._txtInvoiceDetailColumn_3.TabIndex = 2360
        '
        '_txtInvoiceDetailColumn_2
        '
        Me._txtInvoiceDetailColumn_2.AcceptsReturn = True
        Me._txtInvoiceDetailColumn_2.BackColor = System.Drawing.SystemColors.Window
        Me._txtInvoiceDetailColumn_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtInvoiceDetailColumn_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtInvoiceDetailColumn_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtInvoiceDetailColumn.SetIndex(Me._txtInvoiceDetailColumn_2, CType(2, Short))
        Me._txtInvoiceDetailColumn_2.Location = New System.Drawing.Point(184, 16)
        Me._txtInvoiceDetailColumn_2.MaxLength = 1
        Me._txtInvoiceDetailColumn_2.Name = "_txtInvoiceDetailColumn_2"
        Me._txtInvoiceDetailColumn_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtInvoiceDetailColumn_2.Size = New System.Drawing.Size(21, 20)
        Me._txtInvoiceDetailColumn_2.TabIndex = 2320
        '
        '_txtInvoiceDetailColumn_0
        '
        Me._txtInvoiceDetailColumn_0.AcceptsReturn = True
        Me._txtInvoiceDetailColumn_0.BackColor = System.Drawing.SystemColors.Window
        Me._txtInvoiceDetailColumn_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtInvoiceDetailColumn_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtInvoiceDetailColumn_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtInvoiceDetailColumn.SetIndex(Me._txtInvoiceDetailColumn_0, CType(0, Short))
        Me._txtInvoiceDetailColumn_0.Location = New System.Drawing.Point(84, 16)
        Me._txtInvoiceDetailColumn_0.MaxLength = 1
        Me._txtInvoiceDetailColumn_0.Name = "_txtInvoiceDetailColumn_0"
        Me._txtInvoiceDetailColumn_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtInvoiceDetailColumn_0.Size = New System.Drawing.Size(21, 20)
        Me._txtInvoiceDetailColumn_0.TabIndex = 2310
        '
        '_lblInvoiceLayout_18
        '
        Me._lblInvoiceLayout_18.BackColor = System.Drawing.SystemColors.Control
        Me._lblInvoiceLayout_18.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblInvoiceLayout_18.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblInvoiceLayout_18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblInvoiceLayout.SetIndex(Me._lblInvoiceLayout_18, CType(18, Short))
        Me._lblInvoiceLayout_18.Location = New System.Drawing.Point(320, 40)
        Me._lblInvoiceLayout_18.Name = "_lblInvoiceLayout_18"
        Me._lblInvoiceLayout_18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblInvoiceLayout_18.Size = New System.Drawing.Size(73, 21)
        Me._lblInvoiceLayout_18.TabIndex = 347
        Me._lblInvoiceLayout_18.Text = "Reference"
        '
        '_lblInvoiceLayout_6
        '
        Me._lblInvoiceLayout_6.BackColor = System.Drawing.SystemColors.Control
        Me._lblInvoiceLayout_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblInvoiceLayout_6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblInvoiceLayout_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblInvoiceLayout.SetIndex(Me._lblInvoiceLayout_6, CType(6, Short))
        Me._lblInvoiceLayout_6.Location = New System.Drawing.Point(320, 20)
        Me._lblInvoiceLayout_6.Name = "_lblInvoiceLayout_6"
        Me._lblInvoiceLayout_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblInvoiceLayout_6.Size = New System.Drawing.Size(73, 21)
        Me._lblInvoiceLayout_6.TabIndex = 346
        Me._lblInvoiceLayout_6.Text = "Value"
        '
        '_lblInvoiceLayout_5
        '
        Me._lblInvoiceLayout_5.BackColor = System.Drawing.SystemColors.Control
        Me._lblInvoiceLayout_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblInvoiceLayout_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblInvoiceLayout_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblInvoiceLayout.SetIndex(Me._lblInvoiceLayout_5, CType(5, Short))
        Me._lblInvoiceLayout_5.Location = New System.Drawing.Point(232, 40)
        Me._lblInvoiceLayout_5.Name = "_lblInvoiceLayout_5"
        Me._lblInvoiceLayout_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblInvoiceLayout_5.Size = New System.Drawing.Size(73, 21)
        Me._lblInvoiceLayout_5.TabIndex = 345
        Me._lblInvoiceLayout_5.Text = "Hours"
        '
        '_lblInvoiceLayout_4
        '
        Me._lblInvoiceLayout_4.BackColor = System.Drawing.SystemColors.Control
        Me._lblInvoiceLayout_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblInvoiceLayout_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblInvoiceLayout_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblInvoiceLayout.SetIndex(Me._lblInvoiceLayout_4, CType(4, Short))
        Me._lblInvoiceLayout_4.Location = New System.Drawing.Point(232, 20)
        Me._lblInvoiceLayout_4.Name = "_lblInvoiceLayout_4"
        Me._lblInvoiceLayout_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblInvoiceLayout_4.Size = New System.Drawing.Size(73, 21)
        Me._lblInvoiceLayout_4.TabIndex = 344
        Me._lblInvoiceLayout_4.Text = "Rate"
        '
        '_lblInvoiceLayout_3
        '
        Me._lblInvoiceLayout_3.BackColor = System.Drawing.SystemColors.Control
        Me._lblInvoiceLayout_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblInvoiceLayout_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblInvoiceLayout_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblInvoiceLayout.SetIndex(Me._lblInvoiceLayout_3, CType(3, Short))
        Me._lblInvoiceLayout_3.Location = New System.Drawing.Point(124, 40)
        Me._lblInvoiceLayout_3.Name = "_lblInvoiceLayout_3"
        Me._lblInvoiceLayout_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblInvoiceLayout_3.Size = New System.Drawing.Size(73, 21)
        Me._lblInvoiceLayout_3.TabIndex = 343
        Me._lblInvoiceLayout_3.Text = "Description"
        '
        '_lblInvoiceLayout_2
        '
        Me._lblInvoiceLayout_2.BackColor = System.Drawing.SystemColors.Control
        Me._lblInvoiceLayout_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblInvoiceLayout_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblInvoiceLayout_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblInvoiceLayout.SetIndex(Me._lblInvoiceLayout_2, CType(2, Short))
        Me._lblInvoiceLayout_2.Location = New System.Drawing.Point(124, 20)
        Me._lblInvoiceLayout_2.Name = "_lblInvoiceLayout_2"
        Me._lblInvoiceLayout_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblInvoiceLayout_2.Size = New System.Drawing.Size(45, 17)
        Me._lblInvoiceLayout_2.TabIndex = 342
        Me._lblInvoiceLayout_2.Text = "Position"
        '
        '_lblInvoiceLayout_1
        '
        Me._lblInvoiceLayout_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblInvoiceLayout_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblInvoiceLayout_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblInvoiceLayout_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblInvoiceLayout.SetIndex(Me._lblInvoiceLayout_1, CType(1, Short))
        Me._lblInvoiceLayout_1.Location = New System.Drawing.Point(4, 40)
        Me._lblInvoiceLayout_1.Name = "_lblInvoiceLayout_1"
        Me._lblInvoiceLayout_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblInvoiceLayout_1.Size = New System.Drawing.Size(83, 21)
        Me._lblInvoiceLayout_1.TabIndex = 341
        Me._lblInvoiceLayout_1.Text = "Employee Name"
        '
        '_lblInvoiceLayout_0
        '
        Me._lblInvoiceLayout_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblInvoiceLayout_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblInvoiceLayout_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblInvoiceLayout_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblInvoiceLayout.SetIndex(Me._lblInvoiceLayout_0, CType(0, Short))
        Me._lblInvoiceLayout_0.Location = New System.Drawing.Point(4, 20)
        Me._lblInvoiceLayout_0.Name = "_lblInvoiceLayout_0"
        Me._lblInvoiceLayout_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblInvoiceLayout_0.Size = New System.Drawing.Size(77, 21)
        Me._lblInvoiceLayout_0.TabIndex = 340
        Me._lblInvoiceLayout_0.Text = "Employee No."
        '
        'txtStartRow
        '
        Me.txtStartRow.AcceptsReturn = True
        Me.txtStartRow.BackColor = System.Drawing.SystemColors.Window
        Me.txtStartRow.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtStartRow.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStartRow.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtStartRow.Location = New System.Drawing.Point(368, 20)
        Me.txtStartRow.MaxLength = 0
        Me.txtStartRow.Name = "txtStartRow"
        Me.txtStartRow.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtStartRow.Size = New System.Drawing.Size(29, 20)
        Me.txtStartRow.TabIndex = 2300
        '
        'txtInvoiceLines
        '
        Me.txtInvoiceLines.AcceptsReturn = True
        Me.txtInvoiceLines.BackColor = System.Drawing.SystemColors.Window
        Me.txtInvoiceLines.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtInvoiceLines.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInvoiceLines.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtInvoiceLines.Location = New System.Drawing.Point(188, 20)
        Me.txtInvoiceLines.MaxLength = 0
        Me.txtInvoiceLines.Name = "txtInvoiceLines"
        Me.txtInvoiceLines.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtInvoiceLines.Size = New System.Drawing.Size(29, 20)
        Me.txtInvoiceLines.TabIndex = 2290
        '
        '_lblBilling_8
        '
        Me._lblBilling_8.BackColor = System.Drawing.SystemColors.Control
        Me._lblBilling_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblBilling_8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblBilling_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBilling.SetIndex(Me._lblBilling_8, CType(8, Short))
        Me._lblBilling_8.Location = New System.Drawing.Point(302, 20)
        Me._lblBilling_8.Name = "_lblBilling_8"
        Me._lblBilling_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblBilling_8.Size = New System.Drawing.Size(58, 21)
        Me._lblBilling_8.TabIndex = 338
        Me._lblBilling_8.Text = "Start Row"
        '
        '_lblBilling_7
        '
        Me._lblBilling_7.BackColor = System.Drawing.SystemColors.Control
        Me._lblBilling_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblBilling_7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblBilling_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBilling.SetIndex(Me._lblBilling_7, CType(7, Short))
        Me._lblBilling_7.Location = New System.Drawing.Point(60, 20)
        Me._lblBilling_7.Name = "_lblBilling_7"
        Me._lblBilling_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblBilling_7.Size = New System.Drawing.Size(117, 21)
        Me._lblBilling_7.TabIndex = 337
        Me._lblBilling_7.Text = "Max detail lines per page"
        '
        '_Frame9_0
        '
        Me._Frame9_0.BackColor = System.Drawing.SystemColors.Control
        Me._Frame9_0.Controls.Add(Me._txtInvoiceLayout_19)
        Me._Frame9_0.Controls.Add(Me._txtInvoiceLayout_8)
        Me._Frame9_0.Controls.Add(Me._txtInvoiceLayout_9)
        Me._Frame9_0.Controls.Add(Me._txtInvoiceLayout_10)
        Me._Frame9_0.Controls.Add(Me._txtInvoiceLayout_11)
        Me._Frame9_0.Controls.Add(Me._txtInvoiceLayout_12)
        Me._Frame9_0.Controls.Add(Me._txtInvoiceLayout_13)
        Me._Frame9_0.Controls.Add(Me._txtInvoiceLayout_14)
        Me._Frame9_0.Controls.Add(Me._txtInvoiceLayout_15)
        Me._Frame9_0.Controls.Add(Me._txtInvoiceLayout_16)
        Me._Frame9_0.Controls.Add(Me._txtInvoiceLayout_17)
        Me._Frame9_0.Controls.Add(Me._txtInvoiceLayout_18)
        Me._Frame9_0.Controls.Add(Me._lblInvoiceLayout_19)
        Me._Frame9_0.Controls.Add(Me._lblInvoiceLayout_7)
        Me._Frame9_0.Controls.Add(Me._lblInvoiceLayout_8)
        Me._Frame9_0.Controls.Add(Me._lblInvoiceLayout_9)
        Me._Frame9_0.Controls.Add(Me._lblInvoiceLayout_10)
        Me._Frame9_0.Controls.Add(Me._lblInvoiceLayout_11)
        Me._Frame9_0.Controls.Add(Me._lblInvoiceLayout_12)
        Me._Frame9_0.Controls.Add(Me._lblInvoiceLayout_13)
        Me._Frame9_0.Controls.Add(Me._lblInvoiceLayout_14)
        Me._Frame9_0.Controls.Add(Me._lblInvoiceLayout_15)
        Me._Frame9_0.Controls.Add(Me._lblInvoiceLayout_16)
        Me._Frame9_0.Controls.Add(Me._lblInvoiceLayout_17)
        Me._Frame9_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Frame9_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame9.SetIndex(Me._Frame9_0, CType(0, Short))
        Me._Frame9_0.Location = New System.Drawing.Point(8, 16)
        Me._Frame9_0.Name = "_Frame9_0"
        Me._Frame9_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame9_0.Size = New System.Drawing.Size(409, 109)
        Me._Frame9_0.TabIndex = 2150
        Me._Frame9_0.TabStop = False
        Me._Frame9_0.Text = "Invoice Header - Specifiy Excel Cell Reference e.g.  A1"
        '
        '_txtInvoiceLayout_19
        '
        Me._txtInvoiceLayout_19.AcceptsReturn = True
        Me._txtInvoiceLayout_19.BackColor = System.Drawing.SystemColors.Window
        Me._txtInvoiceLayout_19.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtInvoiceLayout_19.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtInvoiceLayout_19.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtInvoiceLayout.SetIndex(Me._txtInvoiceLayout_19, CType(19, Short))
        Me._txtInvoiceLayout_19.Location = New System.Drawing.Point(368, 84)
        Me._txtInvoiceLayout_19.MaxLength = 0
        Me._txtInvoiceLayout_19.Name = "_txtInvoiceLayout_19"
        Me._txtInvoiceLayout_19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtInvoiceLayout_19.Size = New System.Drawing.Size(33, 20)
        Me._txtInvoiceLayout_19.TabIndex = 2270
        '
        '_txtInvoiceLayout_8
        '
        Me._txtInvoiceLayout_8.AcceptsReturn = True
        Me._txtInvoiceLayout_8.BackColor = System.Drawing.SystemColors.Window
        Me._txtInvoiceLayout_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtInvoiceLayout_8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtInvoiceLayout_8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtInvoiceLayout.SetIndex(Me._txtInvoiceLayout_8, CType(8, Short))
        Me._txtInvoiceLayout_8.Location = New System.Drawing.Point(88, 24)
        Me._txtInvoiceLayout_8.MaxLength = 2
        Me._txtInvoiceLayout_8.Name = "_txtInvoiceLayout_8"
        Me._txtInvoiceLayout_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtInvoiceLayout_8.Size = New System.Drawing.Size(33, 20)
        Me._txtInvoiceLayout_8.TabIndex = 2160
        '
        '_txtInvoiceLayout_9
        '
        Me._txtInvoiceLayout_9.AcceptsReturn = True
        Me._txtInvoiceLayout_9.BackColor = System.Drawing.SystemColors.Window
        Me._txtInvoiceLayout_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtInvoiceLayout_9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtInvoiceLayout_9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtInvoiceLayout.SetIndex(Me._txtInvoiceLayout_9, CType(9, Short))
        Me._txtInvoiceLayout_9.Location = New System.Drawing.Point(88, 44)
        Me._txtInvoiceLayout_9.MaxLength = 0
        Me._txtInvoiceLayout_9.Name = "_txtInvoiceLayout_9"
        Me._txtInvoiceLayout_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtInvoiceLayout_9.Size = New System.Drawing.Size(33, 20)
        Me._txtInvoiceLayout_9.TabIndex = 2170
        '
        '_txtInvoiceLayout_10
        '
        Me._txtInvoiceLayout_10.AcceptsReturn = True
        Me._txtInvoiceLayout_10.BackColor = System.Drawing.SystemColors.Window
        Me._txtInvoiceLayout_10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtInvoiceLayout_10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtInvoiceLayout_10.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtInvoiceLayout.SetIndex(Me._txtInvoiceLayout_10, CType(10, Short))
        Me._txtInvoiceLayout_10.Location = New System.Drawing.Point(88, 64)
        Me._txtInvoiceLayout_10.MaxLength = 0
        Me._txtInvoiceLayout_10.Name = "_txtInvoiceLayout_10"
        Me._txtInvoiceLayout_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtInvoiceLayout_10.Size = New System.Drawing.Size(33, 20)
        Me._txtInvoiceLayout_10.TabIndex = 2180
        '
        '_txtInvoiceLayout_11
        '
        Me._txtInvoiceLayout_11.AcceptsReturn = True
        Me._txtInvoiceLayout_11.BackColor = System.Drawing.SystemColors.Window
        Me._txtInvoiceLayout_11.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtInvoiceLayout_11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtInvoiceLayout_11.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtInvoiceLayout.SetIndex(Me._txtInvoiceLayout_11, CType(11, Short))
        Me._txtInvoiceLayout_11.Location = New System.Drawing.Point(88, 84)
        Me._txtInvoiceLayout_11.MaxLength = 0
        Me._txtInvoiceLayout_11.Name = "_txtInvoiceLayout_11"
        Me._txtInvoiceLayout_11.RightToLeft = System.Windows.Forms.RightToLeft.No
    End Sub

End Class
