Partial Class frmEmployeeChanges
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart6()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEmployeeChanges))
        Me.cboCalculationType.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboCalculationType.Location = New System.Drawing.Point(200, 186)
        Me.cboCalculationType.Name = "cboCalculationType"
        Me.cboCalculationType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboCalculationType.Size = New System.Drawing.Size(90, 22)
        Me.cboCalculationType.TabIndex = 1410
        Me.cboPayFrequency.BackColor = System.Drawing.SystemColors.Window
        Me.cboPayFrequency.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboPayFrequency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPayFrequency.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPayFrequency.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboPayFrequency.Location = New System.Drawing.Point(8, 186)
        Me.cboPayFrequency.Name = "cboPayFrequency"
        Me.cboPayFrequency.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboPayFrequency.Size = New System.Drawing.Size(90, 22)
        Me.cboPayFrequency.TabIndex = 1390
        Me.lvwPayHistory.BackColor = System.Drawing.SystemColors.Window
        Me.lvwPayHistory.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvwPayHistory.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lvwPayHistory.LargeImageList = Me.ilsIcons
        Me.lvwPayHistory.Location = New System.Drawing.Point(8, 44)
        Me.lvwPayHistory.Name = "lvwPayHistory"
        Me.lvwPayHistory.Size = New System.Drawing.Size(553, 122)
        Me.lvwPayHistory.SmallImageList = Me.ilsIcons
        Me.lvwPayHistory.TabIndex = 1380
        Me.lvwPayHistory.UseCompatibleStateImageBehavior = False
        Me.ilsIcons.ImageStream = CType(resources.GetObject("ilsIcons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ilsIcons.TransparentColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ilsIcons.Images.SetKeyName(0, "tick1")
        Me.ilsIcons.Images.SetKeyName(1, "tick2")
        Me.ilsIcons.Images.SetKeyName(2, "tick")
        Me.ilsIcons.Images.SetKeyName(3, "tick3")
        Me.mecEffectiveDate.AllowPromptAsInput = False
        Me.mecEffectiveDate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mecEffectiveDate.Location = New System.Drawing.Point(104, 186)
        Me.mecEffectiveDate.Mask = mstr_DATE_MASK
        Me.mecEffectiveDate.Name = "mecEffectiveDate"
        Me.mecEffectiveDate.Size = New System.Drawing.Size(73, 20)
        Me.mecEffectiveDate.TabIndex = 135
        Me._lblFormLabel_20.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_20.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_20.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_20, CType(20, Short))
        Me._lblFormLabel_20.Location = New System.Drawing.Point(6, 16)
        Me._lblFormLabel_20.Name = "_lblFormLabel_20"
        Me._lblFormLabel_20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_20.Size = New System.Drawing.Size(44, 17)
        Me._lblFormLabel_20.TabIndex = 375
        Me._lblFormLabel_20.Text = "Current"
        Me.lblStandardHours.BackColor = System.Drawing.SystemColors.Control
        Me.lblStandardHours.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStandardHours.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStandardHours.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStandardHours.Location = New System.Drawing.Point(320, 170)
        Me.lblStandardHours.Name = "lblStandardHours"
        Me.lblStandardHours.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStandardHours.Size = New System.Drawing.Size(95, 19)
        Me.lblStandardHours.TabIndex = 374
        Me.lblStandardHours.Text = "hours per week"
        Me.lblPayRatePeriod.BackColor = System.Drawing.SystemColors.Control
        Me.lblPayRatePeriod.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPayRatePeriod.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPayRatePeriod.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPayRatePeriod.Location = New System.Drawing.Point(488, 170)
        Me.lblPayRatePeriod.Name = "lblPayRatePeriod"
        Me.lblPayRatePeriod.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPayRatePeriod.Size = New System.Drawing.Size(69, 20)
        Me.lblPayRatePeriod.TabIndex = 373
        Me.lblPayRatePeriod.Text = "set at run-time"
        Me._lblFormLabel_88.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_88.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_88.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_88.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_88, CType(88, Short))
        Me._lblFormLabel_88.Location = New System.Drawing.Point(480, 16)
        Me._lblFormLabel_88.Name = "_lblFormLabel_88"
        Me._lblFormLabel_88.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_88.Size = New System.Drawing.Size(62, 17)
        Me._lblFormLabel_88.TabIndex = 372
        Me._lblFormLabel_88.Text = "Pay Rate"
        Me._lblFormLabel_87.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_87.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_87.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_87.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_87, CType(87, Short))
        Me._lblFormLabel_87.Location = New System.Drawing.Point(408, 16)
        Me._lblFormLabel_87.Name = "_lblFormLabel_87"
        Me._lblFormLabel_87.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_87.Size = New System.Drawing.Size(74, 33)
        Me._lblFormLabel_87.TabIndex = 371
        Me._lblFormLabel_87.Text = "Rate Per Hour"
        Me._lblFormLabel_86.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_86.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_86.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_86.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_86, CType(86, Short))
        Me._lblFormLabel_86.Location = New System.Drawing.Point(332, 16)
        Me._lblFormLabel_86.Name = "_lblFormLabel_86"
        Me._lblFormLabel_86.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_86.Size = New System.Drawing.Size(62, 17)
        Me._lblFormLabel_86.TabIndex = 370
        Me._lblFormLabel_86.Text = "Std Hours"
        Me._lblFormLabel_84.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_84.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_84.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_84.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_84, CType(84, Short))
        Me._lblFormLabel_84.Location = New System.Drawing.Point(274, 16)
        Me._lblFormLabel_84.Name = "_lblFormLabel_84"
        Me._lblFormLabel_84.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_84.Size = New System.Drawing.Size(52, 17)
        Me._lblFormLabel_84.TabIndex = 369
        Me._lblFormLabel_84.Text = "Salaried"
        Me._lblFormLabel_54.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_54.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_54.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_54.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_54, CType(54, Short))
        Me._lblFormLabel_54.Location = New System.Drawing.Point(200, 16)
        Me._lblFormLabel_54.Name = "_lblFormLabel_54"
        Me._lblFormLabel_54.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_54.Size = New System.Drawing.Size(81, 33)
        Me._lblFormLabel_54.TabIndex = 368
        Me._lblFormLabel_54.Text = "Calculation Type"
        Me._lblFormLabel_53.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_53.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_53.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_53.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_53, CType(53, Short))
        Me._lblFormLabel_53.Location = New System.Drawing.Point(112, 16)
        Me._lblFormLabel_53.Name = "_lblFormLabel_53"
        Me._lblFormLabel_53.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_53.Size = New System.Drawing.Size(74, 33)
        Me._lblFormLabel_53.TabIndex = 367
        Me._lblFormLabel_53.Text = "Effective Date"
        Me._lblFormLabel_31.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_31.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_31.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_31, CType(31, Short))
        Me._lblFormLabel_31.Location = New System.Drawing.Point(38, 16)
        Me._lblFormLabel_31.Name = "_lblFormLabel_31"
        Me._lblFormLabel_31.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_31.Size = New System.Drawing.Size(74, 33)
        Me._lblFormLabel_31.TabIndex = 366
        Me._lblFormLabel_31.Text = "Pay Frequency"
        Me._lblFormLabel_31.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Frame9.BackColor = System.Drawing.SystemColors.Control
        Me.Frame9.Controls.Add(Me.grpPlanType)
        Me.Frame9.Controls.Add(Me.chkStudentLoanDeduction)
        Me.Frame9.Controls.Add(Me.mecStudentLoanStartDate)
        Me.Frame9.Controls.Add(Me.mecSLoanStopDate)
        Me.Frame9.Controls.Add(Me._lblFormLabel_83)
        Me.Frame9.Controls.Add(Me.lblStudentLoanStartDate)
        Me.Frame9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame9.Location = New System.Drawing.Point(584, 72)
        Me.Frame9.Name = "Frame9"
        Me.Frame9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame9.Size = New System.Drawing.Size(166, 142)
        Me.Frame9.TabIndex = 355
        Me.Frame9.TabStop = False
        Me.Frame9.Text = "Student Loan "
        Me.grpPlanType.Controls.Add(Me.optPlanType2)
        Me.grpPlanType.Controls.Add(Me.optPlanType1)
        Me.grpPlanType.Location = New System.Drawing.Point(84, 55)
        Me.grpPlanType.Name = "grpPlanType"
        Me.grpPlanType.Size = New System.Drawing.Size(74, 77)
        Me.grpPlanType.TabIndex = 1481
        Me.grpPlanType.TabStop = False
        Me.grpPlanType.Text = "Plan Type"
        Me.optPlanType2.AutoSize = True
        Me.optPlanType2.Location = New System.Drawing.Point(13, 44)
        Me.optPlanType2.Name = "optPlanType2"
        Me.optPlanType2.Size = New System.Drawing.Size(31, 18)
        Me.optPlanType2.TabIndex = 1
        Me.optPlanType2.TabStop = True
        Me.optPlanType2.Text = "2"
        Me.optPlanType2.UseVisualStyleBackColor = True
        Me.optPlanType1.AutoSize = True
        Me.optPlanType1.Checked = True
        Me.optPlanType1.Location = New System.Drawing.Point(13, 20)
        Me.optPlanType1.Name = "optPlanType1"
        Me.optPlanType1.Size = New System.Drawing.Size(31, 18)
        Me.optPlanType1.TabIndex = 0
        Me.optPlanType1.TabStop = True
        Me.optPlanType1.Text = "1"
        Me.optPlanType1.UseVisualStyleBackColor = True
        Me.chkStudentLoanDeduction.BackColor = System.Drawing.SystemColors.Control
        Me.chkStudentLoanDeduction.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkStudentLoanDeduction.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkStudentLoanDeduction.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkStudentLoanDeduction.Location = New System.Drawing.Point(8, 16)
        Me.chkStudentLoanDeduction.Name = "chkStudentLoanDeduction"
        Me.chkStudentLoanDeduction.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkStudentLoanDeduction.Size = New System.Drawing.Size(96, 33)
        Me.chkStudentLoanDeduction.TabIndex = 1460
        Me.chkStudentLoanDeduction.Text = "Student Loan Deduction?"
        Me.chkStudentLoanDeduction.UseVisualStyleBackColor = False
        Me.mecStudentLoanStartDate.AllowPromptAsInput = False
        Me.mecStudentLoanStartDate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mecStudentLoanStartDate.Location = New System.Drawing.Point(8, 72)
        Me.mecStudentLoanStartDate.Mask = mstr_DATE_MASK
        Me.mecStudentLoanStartDate.Name = "mecStudentLoanStartDate"
        Me.mecStudentLoanStartDate.Size = New System.Drawing.Size(70, 20)
        Me.mecStudentLoanStartDate.TabIndex = 1470
        Me.mecSLoanStopDate.AllowPromptAsInput = False
        Me.mecSLoanStopDate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mecSLoanStopDate.Location = New System.Drawing.Point(8, 112)
        Me.mecSLoanStopDate.Mask = mstr_DATE_MASK
        Me.mecSLoanStopDate.Name = "mecSLoanStopDate"
        Me.mecSLoanStopDate.Size = New System.Drawing.Size(70, 20)
        Me.mecSLoanStopDate.TabIndex = 1480
        Me._lblFormLabel_83.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_83.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_83.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_83.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_83, CType(83, Short))
        Me._lblFormLabel_83.Location = New System.Drawing.Point(8, 96)
        Me._lblFormLabel_83.Name = "_lblFormLabel_83"
        Me._lblFormLabel_83.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_83.Size = New System.Drawing.Size(57, 19)
        Me._lblFormLabel_83.TabIndex = 363
        Me._lblFormLabel_83.Text = "Stop Date"
        Me.lblStudentLoanStartDate.BackColor = System.Drawing.SystemColors.Control
        Me.lblStudentLoanStartDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStudentLoanStartDate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStudentLoanStartDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStudentLoanStartDate.Location = New System.Drawing.Point(8, 56)
        Me.lblStudentLoanStartDate.Name = "lblStudentLoanStartDate"
        Me.lblStudentLoanStartDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStudentLoanStartDate.Size = New System.Drawing.Size(57, 17)
        Me.lblStudentLoanStartDate.TabIndex = 356
        Me.lblStudentLoanStartDate.Text = "Start Date"
        Me.fraSSP.BackColor = System.Drawing.SystemColors.Control
        Me.fraSSP.Controls.Add(Me.mecLongTermSick)
        Me.fraSSP.Controls.Add(Me.Label7)
        Me.fraSSP.Controls.Add(Me._chkQualifyingDays_6)
        Me.fraSSP.Controls.Add(Me._chkQualifyingDays_5)
        Me.fraSSP.Controls.Add(Me._chkQualifyingDays_4)
        Me.fraSSP.Controls.Add(Me._chkQualifyingDays_3)
        Me.fraSSP.Controls.Add(Me._chkQualifyingDays_2)
        Me.fraSSP.Controls.Add(Me._chkQualifyingDays_1)
        Me.fraSSP.Controls.Add(Me._chkQualifyingDays_0)
        Me.fraSSP.Controls.Add(Me.chkAllowed)
        Me.fraSSP.Controls.Add(Me.txtBFSSPWeeksPaid)
        Me.fraSSP.Controls.Add(Me.mecSSPStartDate)
        Me.fraSSP.Controls.Add(Me.mecBFLastPIWEndDate)
        Me.fraSSP.Controls.Add(Me._lblFormLabel_116)
        Me.fraSSP.Controls.Add(Me._lblFormLabel_115)
        Me.fraSSP.Controls.Add(Me._lblFormLabel_114)
        Me.fraSSP.Controls.Add(Me._lblFormLabel_105)
        Me.fraSSP.Controls.Add(Me._lblFormLabel_104)
        Me.fraSSP.Controls.Add(Me._lblFormLabel_103)
        Me.fraSSP.Controls.Add(Me._lblFormLabel_92)
        Me.fraSSP.Controls.Add(Me._lblFormLabel_85)
        Me.fraSSP.Controls.Add(Me._lblFormLabel_36)
        Me.fraSSP.Controls.Add(Me._lblFormLabel_37)
        Me.fraSSP.Controls.Add(Me._lblFormLabel_74)
        Me.fraSSP.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraSSP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraSSP.Location = New System.Drawing.Point(0, 0)
        Me.fraSSP.Name = "fraSSP"
        Me.fraSSP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraSSP.Size = New System.Drawing.Size(750, mlng_MALE_RETIRING_AGE)
        Me.fraSSP.TabIndex = 1250
        Me.fraSSP.TabStop = False
        Me.fraSSP.Text = "SSP"
        Me.mecLongTermSick.AllowPromptAsInput = False
        Me.mecLongTermSick.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mecLongTermSick.Location = New System.Drawing.Point(472, 37)
        Me.mecLongTermSick.Mask = mstr_DATE_MASK
        Me.mecLongTermSick.Name = "mecLongTermSick"
        Me.mecLongTermSick.Size = New System.Drawing.Size(70, 20)
        Me.mecLongTermSick.TabIndex = 1345
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(312, 40)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(158, 22)
        Me.Label7.TabIndex = 1361
        Me.Label7.Text = "Long Term Sickness end date"
        Me._chkQualifyingDays_6.BackColor = System.Drawing.SystemColors.Control
        Me._chkQualifyingDays_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkQualifyingDays_6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkQualifyingDays_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQualifyingDays.SetIndex(Me._chkQualifyingDays_6, CType(6, Short))
        Me._chkQualifyingDays_6.Location = New System.Drawing.Point(290, 32)
        Me._chkQualifyingDays_6.Name = "_chkQualifyingDays_6"
        Me._chkQualifyingDays_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkQualifyingDays_6.Size = New System.Drawing.Size(16, 17)
        Me._chkQualifyingDays_6.TabIndex = 1330
        Me._chkQualifyingDays_6.UseVisualStyleBackColor = False
        Me._chkQualifyingDays_5.BackColor = System.Drawing.SystemColors.Control
        Me._chkQualifyingDays_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkQualifyingDays_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkQualifyingDays_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQualifyingDays.SetIndex(Me._chkQualifyingDays_5, CType(5, Short))
        Me._chkQualifyingDays_5.Location = New System.Drawing.Point(267, 32)
        Me._chkQualifyingDays_5.Name = "_chkQualifyingDays_5"
        Me._chkQualifyingDays_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkQualifyingDays_5.Size = New System.Drawing.Size(16, 17)
        Me._chkQualifyingDays_5.TabIndex = 1320
        Me._chkQualifyingDays_5.UseVisualStyleBackColor = False
        Me._chkQualifyingDays_4.BackColor = System.Drawing.SystemColors.Control
        Me._chkQualifyingDays_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkQualifyingDays_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkQualifyingDays_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQualifyingDays.SetIndex(Me._chkQualifyingDays_4, CType(4, Short))
        Me._chkQualifyingDays_4.Location = New System.Drawing.Point(236, 32)
        Me._chkQualifyingDays_4.Name = "_chkQualifyingDays_4"
        Me._chkQualifyingDays_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkQualifyingDays_4.Size = New System.Drawing.Size(16, 17)
        Me._chkQualifyingDays_4.TabIndex = 1310
        Me._chkQualifyingDays_4.UseVisualStyleBackColor = False
        Me._chkQualifyingDays_3.BackColor = System.Drawing.SystemColors.Control
        Me._chkQualifyingDays_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkQualifyingDays_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkQualifyingDays_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQualifyingDays.SetIndex(Me._chkQualifyingDays_3, CType(3, Short))
        Me._chkQualifyingDays_3.Location = New System.Drawing.Point(203, 32)
        Me._chkQualifyingDays_3.Name = "_chkQualifyingDays_3"
        Me._chkQualifyingDays_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkQualifyingDays_3.Size = New System.Drawing.Size(16, 17)
        Me._chkQualifyingDays_3.TabIndex = 1300
        Me._chkQualifyingDays_3.UseVisualStyleBackColor = False
        Me._chkQualifyingDays_2.BackColor = System.Drawing.SystemColors.Control
        Me._chkQualifyingDays_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkQualifyingDays_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkQualifyingDays_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQualifyingDays.SetIndex(Me._chkQualifyingDays_2, CType(2, Short))
        Me._chkQualifyingDays_2.Location = New System.Drawing.Point(171, 32)
        Me._chkQualifyingDays_2.Name = "_chkQualifyingDays_2"
        Me._chkQualifyingDays_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkQualifyingDays_2.Size = New System.Drawing.Size(16, 17)
        Me._chkQualifyingDays_2.TabIndex = 1290
        Me._chkQualifyingDays_2.UseVisualStyleBackColor = False
        Me._chkQualifyingDays_1.BackColor = System.Drawing.SystemColors.Control
        Me._chkQualifyingDays_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkQualifyingDays_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkQualifyingDays_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQualifyingDays.SetIndex(Me._chkQualifyingDays_1, CType(1, Short))
        Me._chkQualifyingDays_1.Location = New System.Drawing.Point(140, 32)
        Me._chkQualifyingDays_1.Name = "_chkQualifyingDays_1"
        Me._chkQualifyingDays_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkQualifyingDays_1.Size = New System.Drawing.Size(16, 17)
        Me._chkQualifyingDays_1.TabIndex = 1280
        Me._chkQualifyingDays_1.UseVisualStyleBackColor = False
        Me._chkQualifyingDays_0.BackColor = System.Drawing.SystemColors.Control
        Me._chkQualifyingDays_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkQualifyingDays_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkQualifyingDays_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQualifyingDays.SetIndex(Me._chkQualifyingDays_0, CType(0, Short))
        Me._chkQualifyingDays_0.Location = New System.Drawing.Point(106, 32)
        Me._chkQualifyingDays_0.Name = "_chkQualifyingDays_0"
        Me._chkQualifyingDays_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkQualifyingDays_0.Size = New System.Drawing.Size(16, 17)
        Me._chkQualifyingDays_0.TabIndex = 1270
        Me._chkQualifyingDays_0.UseVisualStyleBackColor = False
        Me.chkAllowed.BackColor = System.Drawing.SystemColors.Control
        Me.chkAllowed.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkAllowed.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAllowed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAllowed.Location = New System.Drawing.Point(11, 14)
        Me.chkAllowed.Name = "chkAllowed"
        Me.chkAllowed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkAllowed.Size = New System.Drawing.Size(72, 17)
        Me.chkAllowed.TabIndex = 1260
        Me.chkAllowed.Text = "Allowed?"
        Me.chkAllowed.UseVisualStyleBackColor = False
        Me.txtBFSSPWeeksPaid.AcceptsReturn = True
        Me.txtBFSSPWeeksPaid.BackColor = System.Drawing.SystemColors.Window
        Me.txtBFSSPWeeksPaid.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBFSSPWeeksPaid.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBFSSPWeeksPaid.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBFSSPWeeksPaid.Location = New System.Drawing.Point(664, 37)
        Me.txtBFSSPWeeksPaid.MaxLength = 7
        Me.txtBFSSPWeeksPaid.Name = "txtBFSSPWeeksPaid"
        Me.txtBFSSPWeeksPaid.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBFSSPWeeksPaid.Size = New System.Drawing.Size(32, 20)
        Me.txtBFSSPWeeksPaid.TabIndex = 1360
        Me.txtBFSSPWeeksPaid.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.mecSSPStartDate.AllowPromptAsInput = False
        Me.mecSSPStartDate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mecSSPStartDate.Location = New System.Drawing.Point(472, 10)
        Me.mecSSPStartDate.Mask = mstr_DATE_MASK
        Me.mecSSPStartDate.Name = "mecSSPStartDate"
        Me.mecSSPStartDate.Size = New System.Drawing.Size(70, 20)
        Me.mecSSPStartDate.TabIndex = 1340
        Me.mecBFLastPIWEndDate.AllowPromptAsInput = False
        Me.mecBFLastPIWEndDate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mecBFLastPIWEndDate.Location = New System.Drawing.Point(664, 10)
        Me.mecBFLastPIWEndDate.Mask = mstr_DATE_MASK
        Me.mecBFLastPIWEndDate.Name = "mecBFLastPIWEndDate"
        Me.mecBFLastPIWEndDate.Size = New System.Drawing.Size(72, 20)
        Me.mecBFLastPIWEndDate.TabIndex = 1350
        Me._lblFormLabel_116.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_116.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_116.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_116.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_116, CType(116, Short))
        Me._lblFormLabel_116.Location = New System.Drawing.Point(287, 16)
        Me._lblFormLabel_116.Margin = New System.Windows.Forms.Padding(0)
        Me._lblFormLabel_116.Name = "_lblFormLabel_116"
        Me._lblFormLabel_116.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_116.Size = New System.Drawing.Size(23, 17)
        Me._lblFormLabel_116.TabIndex = 389
        Me._lblFormLabel_116.Text = "Sat"
        Me._lblFormLabel_115.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_115.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_115.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_115.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_115, CType(115, Short))
        Me._lblFormLabel_115.Location = New System.Drawing.Point(137, 16)
        Me._lblFormLabel_115.Name = "_lblFormLabel_115"
        Me._lblFormLabel_115.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_115.Size = New System.Drawing.Size(28, 17)
        Me._lblFormLabel_115.TabIndex = 388
        Me._lblFormLabel_115.Text = "Mon"
        Me._lblFormLabel_114.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_114.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_114.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_114.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_114, CType(114, Short))
        Me._lblFormLabel_114.Location = New System.Drawing.Point(168, 16)
        Me._lblFormLabel_114.Name = "_lblFormLabel_114"
        Me._lblFormLabel_114.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_114.Size = New System.Drawing.Size(26, 17)
        Me._lblFormLabel_114.TabIndex = 387
        Me._lblFormLabel_114.Text = "Tue"
        Me._lblFormLabel_105.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_105.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_105.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_105.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_105, CType(105, Short))
        Me._lblFormLabel_105.Location = New System.Drawing.Point(200, 16)
        Me._lblFormLabel_105.Name = "_lblFormLabel_105"
        Me._lblFormLabel_105.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_105.Size = New System.Drawing.Size(36, 19)
        Me._lblFormLabel_105.TabIndex = 386
        Me._lblFormLabel_105.Text = "Wed"
        Me._lblFormLabel_104.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_104.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_104.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_104.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_104, CType(104, Short))
        Me._lblFormLabel_104.Location = New System.Drawing.Point(233, 16)
        Me._lblFormLabel_104.Name = "_lblFormLabel_104"
        Me._lblFormLabel_104.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_104.Size = New System.Drawing.Size(28, 17)
        Me._lblFormLabel_104.TabIndex = 385
        Me._lblFormLabel_104.Text = "Thur"
        Me._lblFormLabel_103.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_103.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_103.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_103.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_103, CType(103, Short))
        Me._lblFormLabel_103.Location = New System.Drawing.Point(264, 16)
        Me._lblFormLabel_103.Name = "_lblFormLabel_103"
        Me._lblFormLabel_103.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_103.Size = New System.Drawing.Size(28, 17)
        Me._lblFormLabel_103.TabIndex = 384
        Me._lblFormLabel_103.Text = "Fri"
        Me._lblFormLabel_92.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_92.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_92.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_92.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_92, CType(92, Short))
        Me._lblFormLabel_92.Location = New System.Drawing.Point(103, 16)
        Me._lblFormLabel_92.Name = "_lblFormLabel_92"
        Me._lblFormLabel_92.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_92.Size = New System.Drawing.Size(28, 17)
        Me._lblFormLabel_92.TabIndex = 383
        Me._lblFormLabel_92.Text = "Sun"
        Me._lblFormLabel_85.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_85.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_85.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_85.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_85, CType(85, Short))
        Me._lblFormLabel_85.Location = New System.Drawing.Point(543, 10)
        Me._lblFormLabel_85.Name = "_lblFormLabel_85"
        Me._lblFormLabel_85.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_85.Size = New System.Drawing.Size(115, 30)
        Me._lblFormLabel_85.TabIndex = 364
        Me._lblFormLabel_85.Text = "B/F Last PIW End Date"
        Me._lblFormLabel_36.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_36.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_36.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_36.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_36, CType(36, Short))
        Me._lblFormLabel_36.Location = New System.Drawing.Point(8, 32)
        Me._lblFormLabel_36.Name = "_lblFormLabel_36"
        Me._lblFormLabel_36.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_36.Size = New System.Drawing.Size(91, 30)
        Me._lblFormLabel_36.TabIndex = 329
        Me._lblFormLabel_36.Text = "Normal Working Week:"
        Me._lblFormLabel_37.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_37.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_37.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_37.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_37, CType(37, Short))
        Me._lblFormLabel_37.Location = New System.Drawing.Point(313, 10)
        Me._lblFormLabel_37.Name = "_lblFormLabel_37"
        Me._lblFormLabel_37.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_37.Size = New System.Drawing.Size(112, 30)
        Me._lblFormLabel_37.TabIndex = 328
        Me._lblFormLabel_37.Text = "Date from which SSP can be paid"
        Me._lblFormLabel_74.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_74.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_74.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_74.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_74, CType(74, Short))
        Me._lblFormLabel_74.Location = New System.Drawing.Point(543, 40)
        Me._lblFormLabel_74.Name = "_lblFormLabel_74"
        Me._lblFormLabel_74.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_74.Size = New System.Drawing.Size(115, 20)
        Me._lblFormLabel_74.TabIndex = 327
        Me._lblFormLabel_74.Text = "B/F SSP Weeks Paid"
        Me.txtStartPayWM.AcceptsReturn = True
        Me.txtStartPayWM.BackColor = System.Drawing.SystemColors.Window
        Me.txtStartPayWM.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtStartPayWM.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStartPayWM.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtStartPayWM.Location = New System.Drawing.Point(212, 335)
        Me.txtStartPayWM.MaxLength = 2
        Me.txtStartPayWM.Name = "txtStartPayWM"
        Me.txtStartPayWM.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtStartPayWM.Size = New System.Drawing.Size(32, 20)
        Me.txtStartPayWM.TabIndex = 1500
        Me.txtStartPayWM.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.lblStartPayWeekMonth.BackColor = System.Drawing.SystemColors.Control
        Me.lblStartPayWeekMonth.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStartPayWeekMonth.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStartPayWeekMonth.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStartPayWeekMonth.Location = New System.Drawing.Point(108, 338)
        Me.lblStartPayWeekMonth.Name = "lblStartPayWeekMonth"
        Me.lblStartPayWeekMonth.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStartPayWeekMonth.Size = New System.Drawing.Size(95, 20)
        Me.lblStartPayWeekMonth.TabIndex = 315
        Me.lblStartPayWeekMonth.Text = "Start on PayWM"
        Me._tabEmployee_TabPage5.Controls.Add(Me.fraAddition)
        Me._tabEmployee_TabPage5.Location = New System.Drawing.Point(4, 22)
        Me._tabEmployee_TabPage5.Name = "_tabEmployee_TabPage5"
        Me._tabEmployee_TabPage5.Size = New System.Drawing.Size(889, 480)
        Me._tabEmployee_TabPage5.TabIndex = 5
        Me._tabEmployee_TabPage5.Text = "Additions"
        Me._tabEmployee_TabPage5.UseVisualStyleBackColor = True
        Me.fraAddition.BackColor = System.Drawing.SystemColors.Control
        Me.fraAddition.Controls.Add(Me.cboGLCodeAddition)
        Me.fraAddition.Controls.Add(Me.lblAddGLCode)
        Me.fraAddition.Controls.Add(Me.lblDeptCosting)
        Me.fraAddition.Controls.Add(Me.cboAddDepartment)
        Me.fraAddition.Controls.Add(Me.chkVar)
        Me.fraAddition.Controls.Add(Me.chkUmbrellaExp)
        Me.fraAddition.Controls.Add(Me.txtPayandBillRef)
        Me.fraAddition.Controls.Add(Me.chkCISDedn)
        Me.fraAddition.Controls.Add(Me.cboBillingRateCode)
        Me.fraAddition.Controls.Add(Me.cboCustomerCode)
        Me.fraAddition.Controls.Add(Me.chkAdditionHolCredits)
        Me.fraAddition.Controls.Add(Me.chkAdditionHol)
        Me.fraAddition.Controls.Add(Me.cmdAdditionMoveNext)
        Me.fraAddition.Controls.Add(Me.cmdUndoAddition)
        Me.fraAddition.Controls.Add(Me.cmdSaveAddition)
        Me.fraAddition.Controls.Add(Me.cmdDeleteAddition)
        Me.fraAddition.Controls.Add(Me.cmdAddNewAddition)
        Me.fraAddition.Controls.Add(Me.chkAdditionNI)
        Me.fraAddition.Controls.Add(Me.lvwAddition)
        Me.fraAddition.Controls.Add(Me.chkAdditionTax)
        Me.fraAddition.Controls.Add(Me.chkAdditionPension)
        Me.fraAddition.Controls.Add(Me.chkAdditionGrossUp)
        Me.fraAddition.Controls.Add(Me.txtAdditionRateHours)
        Me.fraAddition.Controls.Add(Me.cboAdditionDescription)
        Me.fraAddition.Controls.Add(Me.txtAdditionRateFactor)
        Me.fraAddition.Controls.Add(Me.txtAdditionAmount)
        Me.fraAddition.Controls.Add(Me.lblUmbrellaExpenses)
        Me.fraAddition.Controls.Add(Me._lblPayandBill_2)
        Me.fraAddition.Controls.Add(Me._lblFormLabel_93)
        Me.fraAddition.Controls.Add(Me._lblFormLabel_90)
        Me.fraAddition.Controls.Add(Me._lblFormLabel_89)
        Me.fraAddition.Controls.Add(Me._lblPayandBill_1)
        Me.fraAddition.Controls.Add(Me._lblPayandBill_0)
        Me.fraAddition.Controls.Add(Me._lblFormLabel_111)
        Me.fraAddition.Controls.Add(Me._lblFormLabel_109)
        Me.fraAddition.Controls.Add(Me._lblFormLabel_106)
        Me.fraAddition.Controls.Add(Me._lblFormLabel_38)
        Me.fraAddition.Controls.Add(Me._lblFormLabel_39)
        Me.fraAddition.Controls.Add(Me._lblFormLabel_40)
        Me.fraAddition.Controls.Add(Me._lblFormLabel_41)
        Me.fraAddition.Controls.Add(Me._lblFormLabel_42)
        Me.fraAddition.Controls.Add(Me._lblFormLabel_43)
        Me.fraAddition.Controls.Add(Me._lblFormLabel_44)
        Me.fraAddition.Controls.Add(Me._lblFormLabel_45)
        Me.fraAddition.Cursor = System.Windows.Forms.Cursors.Default
        Me.fraAddition.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraAddition.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraAddition.Location = New System.Drawing.Point(4, 34)
        Me.fraAddition.Name = "fraAddition"
        Me.fraAddition.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraAddition.Size = New System.Drawing.Size(882, 342)
        Me.fraAddition.TabIndex = 1560
        Me.fraAddition.Text = "fraAddition"
        Me.lblAddGLCode.BackColor = System.Drawing.SystemColors.Control
        Me.lblAddGLCode.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAddGLCode.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAddGLCode.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAddGLCode.Location = New System.Drawing.Point(755, 15)
        Me.lblAddGLCode.Name = "lblAddGLCode"
        Me.lblAddGLCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAddGLCode.Size = New System.Drawing.Size(53, 16)
        Me.lblAddGLCode.TabIndex = 1783
        Me.lblAddGLCode.Text = "GL Code"
        Me.lblDeptCosting.BackColor = System.Drawing.SystemColors.Control
        Me.lblDeptCosting.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDeptCosting.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDeptCosting.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDeptCosting.Location = New System.Drawing.Point(648, 1)
        Me.lblDeptCosting.Name = "lblDeptCosting"
        Me.lblDeptCosting.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDeptCosting.Size = New System.Drawing.Size(81, 29)
        Me.lblDeptCosting.TabIndex = 1782
        Me.lblDeptCosting.Text = "Department Costing"
        Me.chkVar.BackColor = System.Drawing.SystemColors.Control
        Me.chkVar.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkVar.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkVar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkVar.Location = New System.Drawing.Point(352, 256)
        Me.chkVar.Name = "chkVar"
        Me.chkVar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkVar.Size = New System.Drawing.Size(16, 17)
        Me.chkVar.TabIndex = 1710
        Me.chkVar.UseVisualStyleBackColor = False
        Me.chkVar.Visible = False
        Me.txtPayandBillRef.AcceptsReturn = True
        Me.txtPayandBillRef.BackColor = System.Drawing.SystemColors.Window
        Me.txtPayandBillRef.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPayandBillRef.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPayandBillRef.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPayandBillRef.Location = New System.Drawing.Point(512, 264)
        Me.txtPayandBillRef.MaxLength = 15
        Me.txtPayandBillRef.Name = "txtPayandBillRef"
        Me.txtPayandBillRef.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPayandBillRef.Size = New System.Drawing.Size(186, 20)
        Me.txtPayandBillRef.TabIndex = 1770
        Me.txtPayandBillRef.Text = "WWWWWWWWWWWWWWW"
        Me.cmdUndoAddition.BackColor = System.Drawing.SystemColors.Control
        Me.cmdUndoAddition.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdUndoAddition.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdUndoAddition.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdUndoAddition.Location = New System.Drawing.Point(162, 262)
        Me.cmdUndoAddition.Name = "cmdUndoAddition"
        Me.cmdUndoAddition.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdUndoAddition.Size = New System.Drawing.Size(76, 36)
        Me.cmdUndoAddition.TabIndex = 1750
        Me.cmdUndoAddition.Text = "Undo Addition"
        Me.cmdUndoAddition.UseVisualStyleBackColor = False
        Me.cmdSaveAddition.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSaveAddition.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSaveAddition.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSaveAddition.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSaveAddition.Location = New System.Drawing.Point(238, 262)
        Me.cmdSaveAddition.Name = "cmdSaveAddition"
        Me.cmdSaveAddition.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSaveAddition.Size = New System.Drawing.Size(76, 36)
        Me.cmdSaveAddition.TabIndex = 1760
        Me.cmdSaveAddition.Text = "Save Addition"
        Me.cmdSaveAddition.UseVisualStyleBackColor = False
        Me.cmdDeleteAddition.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDeleteAddition.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDeleteAddition.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDeleteAddition.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDeleteAddition.Location = New System.Drawing.Point(86, 262)
        Me.cmdDeleteAddition.Name = "cmdDeleteAddition"
        Me.cmdDeleteAddition.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDeleteAddition.Size = New System.Drawing.Size(76, 36)
        Me.cmdDeleteAddition.TabIndex = 1740
        Me.cmdDeleteAddition.Text = "Delete Addition"
        Me.cmdDeleteAddition.UseVisualStyleBackColor = False
        Me.cmdAddNewAddition.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAddNewAddition.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAddNewAddition.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAddNewAddition.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAddNewAddition.Location = New System.Drawing.Point(10, 262)
        Me.cmdAddNewAddition.Name = "cmdAddNewAddition"
        Me.cmdAddNewAddition.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAddNewAddition.Size = New System.Drawing.Size(76, 36)
        Me.cmdAddNewAddition.TabIndex = 1730
        Me.cmdAddNewAddition.Text = "Add New Addition"
        Me.cmdAddNewAddition.UseVisualStyleBackColor = False
        Me.lvwAddition.BackColor = System.Drawing.SystemColors.Window
        Me.lvwAddition.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvwAddition.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lvwAddition.LargeImageList = Me.ilsIcons
        Me.lvwAddition.Location = New System.Drawing.Point(2, 34)
        Me.lvwAddition.MultiSelect = False
        Me.lvwAddition.Name = "lvwAddition"
        Me.lvwAddition.Size = New System.Drawing.Size(877, 187)
        Me.lvwAddition.SmallImageList = Me.ilsIcons
        Me.lvwAddition.TabIndex = 137
        Me.lvwAddition.UseCompatibleStateImageBehavior = False
        Me.lblUmbrellaExpenses.BackColor = System.Drawing.SystemColors.Control
        Me.lblUmbrellaExpenses.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblUmbrellaExpenses.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUmbrellaExpenses.ForeColor = System.Drawing.SystemColors.ControlText
    End Sub 
#End Region 
End Class
