Partial Class frmCompany
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart6()

        'Label68
        '
        Me.Label68.Location = New System.Drawing.Point(6, 255)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(199, 14)
        Me.Label68.TabIndex = 20
        Me.Label68.Text = "Delay assessment of all employees until"
        '
        'lblStagingPostponeLabel3
        '
        Me.lblStagingPostponeLabel3.AutoSize = True
        Me.lblStagingPostponeLabel3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStagingPostponeLabel3.Location = New System.Drawing.Point(6, 237)
        Me.lblStagingPostponeLabel3.Name = "lblStagingPostponeLabel3"
        Me.lblStagingPostponeLabel3.Size = New System.Drawing.Size(0, 14)
        Me.lblStagingPostponeLabel3.TabIndex = 19
        '
        'lblStagingPostponeLabel2
        '
        Me.lblStagingPostponeLabel2.AutoSize = True
        Me.lblStagingPostponeLabel2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStagingPostponeLabel2.Location = New System.Drawing.Point(6, 223)
        Me.lblStagingPostponeLabel2.Name = "lblStagingPostponeLabel2"
        Me.lblStagingPostponeLabel2.Size = New System.Drawing.Size(173, 14)
        Me.lblStagingPostponeLabel2.TabIndex = 18
        Me.lblStagingPostponeLabel2.Text = "3 months from the Duty Start Date."
        '
        'lblStagingPostponeLabel1
        '
        Me.lblStagingPostponeLabel1.AutoSize = True
        Me.lblStagingPostponeLabel1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStagingPostponeLabel1.Location = New System.Drawing.Point(6, 209)
        Me.lblStagingPostponeLabel1.Name = "lblStagingPostponeLabel1"
        Me.lblStagingPostponeLabel1.Size = New System.Drawing.Size(364, 14)
        Me.lblStagingPostponeLabel1.TabIndex = 17
        Me.lblStagingPostponeLabel1.Text = "Employers can postpone assessment of employees on duty start for up to"
        '
        'radStagingOwnPostponement
        '
        Me.radStagingOwnPostponement.AutoSize = True
        Me.radStagingOwnPostponement.Location = New System.Drawing.Point(7, 193)
        Me.radStagingOwnPostponement.Name = "radStagingOwnPostponement"
        Me.radStagingOwnPostponement.Size = New System.Drawing.Size(192, 18)
        Me.radStagingOwnPostponement.TabIndex = 626
        Me.radStagingOwnPostponement.TabStop = True
        Me.radStagingOwnPostponement.Text = "Use Pay Period Postponement"
        Me.radStagingOwnPostponement.UseVisualStyleBackColor = True
        '
        'lblStagingDeferal4Weekly
        '
        Me.lblStagingDeferal4Weekly.AutoSize = True
        Me.lblStagingDeferal4Weekly.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStagingDeferal4Weekly.Location = New System.Drawing.Point(274, 146)
        Me.lblStagingDeferal4Weekly.Name = "lblStagingDeferal4Weekly"
        Me.lblStagingDeferal4Weekly.Size = New System.Drawing.Size(73, 14)
        Me.lblStagingDeferal4Weekly.TabIndex = 15
        Me.lblStagingDeferal4Weekly.Text = "(dd/MM/yyyy)"
        Me.lblStagingDeferal4Weekly.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblStagingDeferal2Weekly
        '
        Me.lblStagingDeferal2Weekly.AutoSize = True
        Me.lblStagingDeferal2Weekly.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStagingDeferal2Weekly.Location = New System.Drawing.Point(274, 121)
        Me.lblStagingDeferal2Weekly.Name = "lblStagingDeferal2Weekly"
        Me.lblStagingDeferal2Weekly.Size = New System.Drawing.Size(73, 14)
        Me.lblStagingDeferal2Weekly.TabIndex = 14
        Me.lblStagingDeferal2Weekly.Text = "(dd/MM/yyyy)"
        Me.lblStagingDeferal2Weekly.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblStagingDeferalWeekly
        '
        Me.lblStagingDeferalWeekly.AutoSize = True
        Me.lblStagingDeferalWeekly.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStagingDeferalWeekly.Location = New System.Drawing.Point(274, 93)
        Me.lblStagingDeferalWeekly.Name = "lblStagingDeferalWeekly"
        Me.lblStagingDeferalWeekly.Size = New System.Drawing.Size(73, 14)
        Me.lblStagingDeferalWeekly.TabIndex = 13
        Me.lblStagingDeferalWeekly.Text = "(dd/MM/yyyy)"
        Me.lblStagingDeferalWeekly.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblStagingDeferalMonthly
        '
        Me.lblStagingDeferalMonthly.AutoSize = True
        Me.lblStagingDeferalMonthly.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStagingDeferalMonthly.Location = New System.Drawing.Point(274, 67)
        Me.lblStagingDeferalMonthly.Name = "lblStagingDeferalMonthly"
        Me.lblStagingDeferalMonthly.Size = New System.Drawing.Size(73, 14)
        Me.lblStagingDeferalMonthly.TabIndex = 12
        Me.lblStagingDeferalMonthly.Text = "(dd/MM/yyyy)"
        Me.lblStagingDeferalMonthly.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.Location = New System.Drawing.Point(6, 146)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(60, 14)
        Me.Label67.TabIndex = 7
        Me.Label67.Text = "(4-Weekly)"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.Location = New System.Drawing.Point(6, 121)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(60, 14)
        Me.Label66.TabIndex = 6
        Me.Label66.Text = "(2-Weekly)"
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.Location = New System.Drawing.Point(6, 93)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(50, 14)
        Me.Label65.TabIndex = 5
        Me.Label65.Text = "(Weekly)"
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.Location = New System.Drawing.Point(6, 67)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(52, 14)
        Me.Label64.TabIndex = 4
        Me.Label64.Text = "(Monthly)"
        '
        'lblDeferalDate
        '
        Me.lblDeferalDate.AutoSize = True
        Me.lblDeferalDate.Location = New System.Drawing.Point(274, 47)
        Me.lblDeferalDate.Name = "lblDeferalDate"
        Me.lblDeferalDate.Size = New System.Drawing.Size(73, 14)
        Me.lblDeferalDate.TabIndex = 3
        Me.lblDeferalDate.Text = "Deferal Date"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.Location = New System.Drawing.Point(6, 44)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(222, 14)
        Me.Label63.TabIndex = 2
        Me.Label63.Text = "Postpone assessment of employees until the"
        '
        'radStagingPayPeriodPostponement
        '
        Me.radStagingPayPeriodPostponement.AutoSize = True
        Me.radStagingPayPeriodPostponement.Location = New System.Drawing.Point(9, 19)
        Me.radStagingPayPeriodPostponement.Name = "radStagingPayPeriodPostponement"
        Me.radStagingPayPeriodPostponement.Size = New System.Drawing.Size(192, 18)
        Me.radStagingPayPeriodPostponement.TabIndex = 621
        Me.radStagingPayPeriodPostponement.TabStop = True
        Me.radStagingPayPeriodPostponement.Text = "Use Pay Period Postponement"
        Me.radStagingPayPeriodPostponement.UseVisualStyleBackColor = True
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.fraEJPostponement)
        Me.TabPage6.Location = New System.Drawing.Point(4, 40)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(820, 368)
        Me.TabPage6.TabIndex = 15
        Me.TabPage6.Text = "EJ Postponement"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'fraEJPostponement
        '
        Me.fraEJPostponement.BackColor = System.Drawing.SystemColors.Control
        Me.fraEJPostponement.Controls.Add(Me.grpEJPostpone)
        Me.fraEJPostponement.Controls.Add(Me.chkEnableEJPostponement)
        Me.fraEJPostponement.Controls.Add(Me.cmdEJMoveNext)
        Me.fraEJPostponement.Controls.Add(Me.Label58)
        Me.fraEJPostponement.Cursor = System.Windows.Forms.Cursors.Default
        Me.fraEJPostponement.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraEJPostponement.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraEJPostponement.Location = New System.Drawing.Point(0, 0)
        Me.fraEJPostponement.Name = "fraEJPostponement"
        Me.fraEJPostponement.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraEJPostponement.Size = New System.Drawing.Size(814, 343)
        Me.fraEJPostponement.TabIndex = 322
        '
        'grpEJPostpone
        '
        Me.grpEJPostpone.BackColor = System.Drawing.SystemColors.Control
        Me.grpEJPostpone.Controls.Add(Me.cboEJPostponeAssess)
        Me.grpEJPostpone.Controls.Add(Me.cboEJMonthly)
        Me.grpEJPostpone.Controls.Add(Me.cboEJWeekly)
        Me.grpEJPostpone.Controls.Add(Me.cboEJ2Weekly)
        Me.grpEJPostpone.Controls.Add(Me.cboEJ4Weekly)
        Me.grpEJPostpone.Controls.Add(Me.Label31)
        Me.grpEJPostpone.Controls.Add(Me.Label32)
        Me.grpEJPostpone.Controls.Add(Me.Label33)
        Me.grpEJPostpone.Controls.Add(Me.radEJOwnPostponement)
        Me.grpEJPostpone.Controls.Add(Me.Label56)
        Me.grpEJPostpone.Controls.Add(Me.Label70)
        Me.grpEJPostpone.Controls.Add(Me.Label71)
        Me.grpEJPostpone.Controls.Add(Me.Label83)
        Me.grpEJPostpone.Controls.Add(Me.Label85)
        Me.grpEJPostpone.Controls.Add(Me.radEJPayPeriodPostponement)
        Me.grpEJPostpone.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpEJPostpone.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grpEJPostpone.Location = New System.Drawing.Point(3, 27)
        Me.grpEJPostpone.Name = "grpEJPostpone"
        Me.grpEJPostpone.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.grpEJPostpone.Size = New System.Drawing.Size(411, 280)
        Me.grpEJPostpone.TabIndex = 636
        Me.grpEJPostpone.TabStop = False
        Me.grpEJPostpone.Text = "Define Postponement Period for Eligible Jobholders"
        '
        'cboEJPostponeAssess
        '
        Me.cboEJPostponeAssess.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboEJPostponeAssess.FormattingEnabled = True
        Me.cboEJPostponeAssess.Location = New System.Drawing.Point(147, 240)
        Me.cboEJPostponeAssess.Name = "cboEJPostponeAssess"
        Me.cboEJPostponeAssess.Size = New System.Drawing.Size(135, 22)
        Me.cboEJPostponeAssess.TabIndex = 643
        '
        'cboEJMonthly
        '
        Me.cboEJMonthly.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboEJMonthly.FormattingEnabled = True
        Me.cboEJMonthly.Location = New System.Drawing.Point(80, 64)
        Me.cboEJMonthly.Name = "cboEJMonthly"
        Me.cboEJMonthly.Size = New System.Drawing.Size(148, 22)
        Me.cboEJMonthly.TabIndex = 638
        '
        'cboEJWeekly
        '
        Me.cboEJWeekly.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboEJWeekly.FormattingEnabled = True
        Me.cboEJWeekly.Location = New System.Drawing.Point(80, 90)
        Me.cboEJWeekly.Name = "cboEJWeekly"
        Me.cboEJWeekly.Size = New System.Drawing.Size(148, 22)
        Me.cboEJWeekly.TabIndex = 639
        '
        'cboEJ2Weekly
        '
        Me.cboEJ2Weekly.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboEJ2Weekly.FormattingEnabled = True
        Me.cboEJ2Weekly.Location = New System.Drawing.Point(80, 116)
        Me.cboEJ2Weekly.Name = "cboEJ2Weekly"
        Me.cboEJ2Weekly.Size = New System.Drawing.Size(148, 22)
        Me.cboEJ2Weekly.TabIndex = 640
        '
        'cboEJ4Weekly
        '
        Me.cboEJ4Weekly.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboEJ4Weekly.FormattingEnabled = True
        Me.cboEJ4Weekly.Location = New System.Drawing.Point(80, 142)
        Me.cboEJ4Weekly.Name = "cboEJ4Weekly"
        Me.cboEJ4Weekly.Size = New System.Drawing.Size(148, 22)
        Me.cboEJ4Weekly.TabIndex = 641
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(79, 176)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(245, 14)
        Me.Label31.TabIndex = 628
        Me.Label31.Text = "..........proceeding the employee becoming eligible."
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(6, 243)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(131, 14)
        Me.Label32.TabIndex = 20
        Me.Label32.Text = "Postpone assessment for"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(6, 209)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(387, 14)
        Me.Label33.TabIndex = 17
        Me.Label33.Text = "Use whole months postponement regardless of the employee's pay frequency."
        '
        'radEJOwnPostponement
        '
        Me.radEJOwnPostponement.AutoSize = True
        Me.radEJOwnPostponement.Location = New System.Drawing.Point(7, 193)
        Me.radEJOwnPostponement.Name = "radEJOwnPostponement"
        Me.radEJOwnPostponement.Size = New System.Drawing.Size(275, 18)
        Me.radEJOwnPostponement.TabIndex = 642
        Me.radEJOwnPostponement.TabStop = True
        Me.radEJOwnPostponement.Text = "Postpone all employees using whole months"
        Me.radEJOwnPostponement.UseVisualStyleBackColor = True
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.Location = New System.Drawing.Point(5, 145)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(60, 14)
        Me.Label56.TabIndex = 7
        Me.Label56.Text = "(4-Weekly)"
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label70.Location = New System.Drawing.Point(5, 119)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(60, 14)
        Me.Label70.TabIndex = 6
        Me.Label70.Text = "(2-Weekly)"
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label71.Location = New System.Drawing.Point(5, 93)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(50, 14)
        Me.Label71.TabIndex = 5
        Me.Label71.Text = "(Weekly)"
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label83.Location = New System.Drawing.Point(5, 67)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(52, 14)
        Me.Label83.TabIndex = 4
        Me.Label83.Text = "(Monthly)"
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label85.Location = New System.Drawing.Point(6, 44)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(222, 14)
        Me.Label85.TabIndex = 2
        Me.Label85.Text = "Postpone assessment of employees until the"
        '
        'radEJPayPeriodPostponement
        '
        Me.radEJPayPeriodPostponement.AutoSize = True
        Me.radEJPayPeriodPostponement.Location = New System.Drawing.Point(9, 19)
        Me.radEJPayPeriodPostponement.Name = "radEJPayPeriodPostponement"
        Me.radEJPayPeriodPostponement.Size = New System.Drawing.Size(192, 18)
        Me.radEJPayPeriodPostponement.TabIndex = 637
        Me.radEJPayPeriodPostponement.TabStop = True
        Me.radEJPayPeriodPostponement.Text = "Use Pay Period Postponement"
        Me.radEJPayPeriodPostponement.UseVisualStyleBackColor = True
        '
        'chkEnableEJPostponement
        '
        Me.chkEnableEJPostponement.AutoSize = True
        Me.chkEnableEJPostponement.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEnableEJPostponement.Location = New System.Drawing.Point(3, 3)
        Me.chkEnableEJPostponement.Name = "chkEnableEJPostponement"
        Me.chkEnableEJPostponement.Size = New System.Drawing.Size(214, 18)
        Me.chkEnableEJPostponement.TabIndex = 636
        Me.chkEnableEJPostponement.Text = "Enable Eligible Jobholder Postponement"
        Me.chkEnableEJPostponement.UseVisualStyleBackColor = True
        '
        'Label58
        '
        Me.Label58.BackColor = System.Drawing.SystemColors.Control
        Me.Label58.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label58.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label58.Location = New System.Drawing.Point(8, 256)
        Me.Label58.Name = "Label58"
        Me.Label58.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label58.Size = New System.Drawing.Size(105, 33)
        Me.Label58.TabIndex = 305
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.fraCompanyAELetters)
        Me.TabPage7.Location = New System.Drawing.Point(4, 40)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Size = New System.Drawing.Size(820, 368)
        Me.TabPage7.TabIndex = 16
        Me.TabPage7.Text = "Company AE Letters"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'fraCompanyAELetters
        '
        Me.fraCompanyAELetters.BackColor = System.Drawing.SystemColors.Control
        Me.fraCompanyAELetters.Controls.Add(Me.radEmailLettersToEmployees)
        Me.fraCompanyAELetters.Controls.Add(Me.radEmailLettersToCompany)
        Me.fraCompanyAELetters.Controls.Add(Me.Label101)
        Me.fraCompanyAELetters.Controls.Add(Me.chkEmpRejoinOnceIn12months)
        Me.fraCompanyAELetters.Controls.Add(Me.cmdSaveAELetters)
        Me.fraCompanyAELetters.Controls.Add(Me.cmdUndoAELetters)
        Me.fraCompanyAELetters.Controls.Add(Me.cmdAddContacts)
        Me.fraCompanyAELetters.Controls.Add(Me.GroupBox21)
        Me.fraCompanyAELetters.Controls.Add(Me.GroupBox20)
        Me.fraCompanyAELetters.Controls.Add(Me.GroupBox19)
        Me.fraCompanyAELetters.Controls.Add(Me.GroupBox18)
        Me.fraCompanyAELetters.Controls.Add(Me.Label73)
        Me.fraCompanyAELetters.Controls.Add(Me.Label55)
        Me.fraCompanyAELetters.Controls.Add(Me.Label47)
        Me.fraCompanyAELetters.Controls.Add(Me.Label45)
        Me.fraCompanyAELetters.Controls.Add(Me.cboAELetterPension)
        Me.fraCompanyAELetters.Controls.Add(Me.cmdAELetterMoveNext)
        Me.fraCompanyAELetters.Controls.Add(Me.Label84)
        Me.fraCompanyAELetters.Cursor = System.Windows.Forms.Cursors.Default
        Me.fraCompanyAELetters.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraCompanyAELetters.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraCompanyAELetters.Location = New System.Drawing.Point(0, 0)
        Me.fraCompanyAELetters.Name = "fraCompanyAELetters"
        Me.fraCompanyAELetters.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraCompanyAELetters.Size = New System.Drawing.Size(814, 368)
        Me.fraCompanyAELetters.TabIndex = 323
        '
        'radEmailLettersToEmployees
        '
        Me.radEmailLettersToEmployees.AutoSize = True
        Me.radEmailLettersToEmployees.Location = New System.Drawing.Point(302, 314)
        Me.radEmailLettersToEmployees.Name = "radEmailLettersToEmployees"
        Me.radEmailLettersToEmployees.Size = New System.Drawing.Size(71, 18)
        Me.radEmailLettersToEmployees.TabIndex = 3027
        Me.radEmailLettersToEmployees.TabStop = True
        Me.radEmailLettersToEmployees.Text = "Employee"
        Me.radEmailLettersToEmployees.UseVisualStyleBackColor = True
        '
        'radEmailLettersToCompany
        '
        Me.radEmailLettersToCompany.AutoSize = True
        Me.radEmailLettersToCompany.Location = New System.Drawing.Point(226, 314)
        Me.radEmailLettersToCompany.Name = "radEmailLettersToCompany"
        Me.radEmailLettersToCompany.Size = New System.Drawing.Size(70, 18)
        Me.radEmailLettersToCompany.TabIndex = 3025
        Me.radEmailLettersToCompany.TabStop = True
        Me.radEmailLettersToCompany.Text = "Company"
        Me.radEmailLettersToCompany.UseVisualStyleBackColor = True
        '
        'Label101
        '
        Me.Label101.AutoSize = True
        Me.Label101.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label101.Location = New System.Drawing.Point(16, 316)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(203, 14)
        Me.Label101.TabIndex = 3024
        Me.Label101.Text = "Email employee Auto Enrolment letters to:"
        '
        'chkEmpRejoinOnceIn12months
        '
        Me.chkEmpRejoinOnceIn12months.AutoSize = True
        Me.chkEmpRejoinOnceIn12months.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEmpRejoinOnceIn12months.Location = New System.Drawing.Point(404, 318)
        Me.chkEmpRejoinOnceIn12months.Name = "chkEmpRejoinOnceIn12months"
        Me.chkEmpRejoinOnceIn12months.Size = New System.Drawing.Size(272, 18)
        Me.chkEmpRejoinOnceIn12months.TabIndex = 656
        Me.chkEmpRejoinOnceIn12months.Text = "Employee can rejoin only once in a 12 month period"
        Me.chkEmpRejoinOnceIn12months.UseVisualStyleBackColor = True
        '
        'GroupBox21
        '
        Me.GroupBox21.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox21.Controls.Add(Me.txtHowToOptInNewEmp)
        Me.GroupBox21.Controls.Add(Me.Label92)
        Me.GroupBox21.Controls.Add(Me.Label91)
        Me.GroupBox21.Controls.Add(Me.cboEmpOptIn)
        Me.GroupBox21.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox21.Location = New System.Drawing.Point(392, 178)
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox21.Size = New System.Drawing.Size(405, 136)
        Me.GroupBox21.TabIndex = 653
        Me.GroupBox21.TabStop = False
        Me.GroupBox21.Text = "Opt Ins / New Members"
        '
        'txtHowToOptInNewEmp
        '
        Me.txtHowToOptInNewEmp.AcceptsReturn = True
        Me.txtHowToOptInNewEmp.BackColor = System.Drawing.SystemColors.Window
        Me.txtHowToOptInNewEmp.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtHowToOptInNewEmp.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHowToOptInNewEmp.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtHowToOptInNewEmp.Location = New System.Drawing.Point(11, 75)
        Me.txtHowToOptInNewEmp.MaxLength = 255
        Me.txtHowToOptInNewEmp.Multiline = True
        Me.txtHowToOptInNewEmp.Name = "txtHowToOptInNewEmp"
        Me.txtHowToOptInNewEmp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtHowToOptInNewEmp.Size = New System.Drawing.Size(387, 55)
        Me.txtHowToOptInNewEmp.TabIndex = 655
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label92.Location = New System.Drawing.Point(9, 58)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(355, 14)
        Me.Label92.TabIndex = 655
        Me.Label92.Text = "Insert instructions on where to send letter/email or how to submit e-form"
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label91.Location = New System.Drawing.Point(9, 16)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(332, 14)
        Me.Label91.TabIndex = 654
        Me.Label91.Text = "Select the contact that will handle employee opt-ins / new members"
        '
        'cboEmpOptIn
        '
        Me.cboEmpOptIn.BackColor = System.Drawing.SystemColors.Window
        Me.cboEmpOptIn.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboEmpOptIn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEmpOptIn.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboEmpOptIn.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboEmpOptIn.Location = New System.Drawing.Point(12, 33)
        Me.cboEmpOptIn.Name = "cboEmpOptIn"
        Me.cboEmpOptIn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboEmpOptIn.Size = New System.Drawing.Size(199, 22)
        Me.cboEmpOptIn.TabIndex = 654
        '
        'GroupBox20
        '
        Me.GroupBox20.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox20.Controls.Add(Me.txtHowToOptOut)
        Me.GroupBox20.Controls.Add(Me.Label89)
        Me.GroupBox20.Controls.Add(Me.cboEmpOptOut)
        Me.GroupBox20.Controls.Add(Me.Label90)
        Me.GroupBox20.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox20.Location = New System.Drawing.Point(392, 50)
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox20.Size = New System.Drawing.Size(405, 125)
        Me.GroupBox20.TabIndex = 650
        Me.GroupBox20.TabStop = False
        Me.GroupBox20.Text = "Opt Outs"
        '
        'txtHowToOptOut
        '
        Me.txtHowToOptOut.AcceptsReturn = True
        Me.txtHowToOptOut.BackColor = System.Drawing.SystemColors.Window
        Me.txtHowToOptOut.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtHowToOptOut.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHowToOptOut.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtHowToOptOut.Location = New System.Drawing.Point(12, 73)
        Me.txtHowToOptOut.MaxLength = 255
        Me.txtHowToOptOut.Multiline = True
        Me.txtHowToOptOut.Name = "txtHowToOptOut"
        Me.txtHowToOptOut.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtHowToOptOut.Size = New System.Drawing.Size(387, 48)
        Me.txtHowToOptOut.TabIndex = 652
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label89.Location = New System.Drawing.Point(6, 58)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(156, 14)
        Me.Label89.TabIndex = 653
        Me.Label89.Text = "Insert details on how to opt out"
        '
        'cboEmpOptOut
        '
        Me.cboEmpOptOut.BackColor = System.Drawing.SystemColors.Window
        Me.cboEmpOptOut.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboEmpOptOut.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEmpOptOut.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboEmpOptOut.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboEmpOptOut.Location = New System.Drawing.Point(12, 33)
        Me.cboEmpOptOut.Name = "cboEmpOptOut"
        Me.cboEmpOptOut.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboEmpOptOut.Size = New System.Drawing.Size(193, 22)
        Me.cboEmpOptOut.TabIndex = 651
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label90.Location = New System.Drawing.Point(6, 16)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(261, 14)
        Me.Label90.TabIndex = 650
        Me.Label90.Text = "Select the contact that will handle employee opt-outs"
        '
        'GroupBox19
        '
        Me.GroupBox19.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox19.Controls.Add(Me.Label98)
        Me.GroupBox19.Controls.Add(Me.Label97)
        Me.GroupBox19.Controls.Add(Me.lblFirstPhasingPeriod)
        Me.GroupBox19.Controls.Add(Me.chkApplyDCPhasing)
        Me.GroupBox19.Controls.Add(Me.Label95)
        Me.GroupBox19.Controls.Add(Me.Label94)
        Me.GroupBox19.Controls.Add(Me.lblSecondPhasingPeriod)
        Me.GroupBox19.Controls.Add(Me.Label88)
        Me.GroupBox19.Controls.Add(Me.Label87)
        Me.GroupBox19.Controls.Add(Me.lblTransitionalPeriodEnd)
        Me.GroupBox19.Controls.Add(Me.Label81)
        Me.GroupBox19.Controls.Add(Me.Label76)
        Me.GroupBox19.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox19.Location = New System.Drawing.Point(19, 155)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox19.Size = New System.Drawing.Size(367, 153)
        Me.GroupBox19.TabIndex = 648
        Me.GroupBox19.TabStop = False
        Me.GroupBox19.Text = "DC Phasing"
        '
        'Label98
        '
        Me.Label98.AutoSize = True
        Me.Label98.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label98.Location = New System.Drawing.Point(151, 84)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(97, 14)
        Me.Label98.TabIndex = 662
        Me.Label98.Text = "Minimum Total : 5%"
        '
        'Label97
        '
        Me.Label97.AutoSize = True
        Me.Label97.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label97.Location = New System.Drawing.Point(151, 70)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(119, 14)
        Me.Label97.TabIndex = 661
        Me.Label97.Text = "Minimum Employer : 2%"
        '
        'lblFirstPhasingPeriod
        '
        Me.lblFirstPhasingPeriod.AutoSize = True
        Me.lblFirstPhasingPeriod.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFirstPhasingPeriod.Location = New System.Drawing.Point(151, 56)
        Me.lblFirstPhasingPeriod.Name = "lblFirstPhasingPeriod"
        Me.lblFirstPhasingPeriod.Size = New System.Drawing.Size(96, 14)
        Me.lblFirstPhasingPeriod.TabIndex = 660
        Me.lblFirstPhasingPeriod.Text = "FirstPhasingPeriod"
        '
        'chkApplyDCPhasing
        '
        Me.chkApplyDCPhasing.AutoSize = True
        Me.chkApplyDCPhasing.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkApplyDCPhasing.Location = New System.Drawing.Point(154, 119)
        Me.chkApplyDCPhasing.Name = "chkApplyDCPhasing"
        Me.chkApplyDCPhasing.Size = New System.Drawing.Size(174, 18)
        Me.chkApplyDCPhasing.TabIndex = 649
        Me.chkApplyDCPhasing.Text = "Are You Applying DC Phasing?"
        Me.chkApplyDCPhasing.UseVisualStyleBackColor = True
        '
        'Label95
        '
        Me.Label95.AutoSize = True
        Me.Label95.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label95.Location = New System.Drawing.Point(7, 133)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(97, 14)
        Me.Label95.TabIndex = 659
        Me.Label95.Text = "Minimum Total : 8%"
        '
        'Label94
        '
        Me.Label94.AutoSize = True
        Me.Label94.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label94.Location = New System.Drawing.Point(7, 119)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(119, 14)
        Me.Label94.TabIndex = 658
        Me.Label94.Text = "Minimum Employer : 3%"
        '
        'lblSecondPhasingPeriod
        '
        Me.lblSecondPhasingPeriod.AutoSize = True
        Me.lblSecondPhasingPeriod.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSecondPhasingPeriod.Location = New System.Drawing.Point(7, 105)
        Me.lblSecondPhasingPeriod.Name = "lblSecondPhasingPeriod"
        Me.lblSecondPhasingPeriod.Size = New System.Drawing.Size(112, 14)
        Me.lblSecondPhasingPeriod.TabIndex = 657
        Me.lblSecondPhasingPeriod.Text = "SecondPhasingPeriod"
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label88.Location = New System.Drawing.Point(6, 84)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(97, 14)
        Me.Label88.TabIndex = 656
        Me.Label88.Text = "Minimum Total : 2%"
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label87.Location = New System.Drawing.Point(6, 70)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(119, 14)
        Me.Label87.TabIndex = 655
        Me.Label87.Text = "Minimum Employer : 1%"
        '
        'lblTransitionalPeriodEnd
        '
        Me.lblTransitionalPeriodEnd.AutoSize = True
        Me.lblTransitionalPeriodEnd.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTransitionalPeriodEnd.Location = New System.Drawing.Point(6, 56)
        Me.lblTransitionalPeriodEnd.Name = "lblTransitionalPeriodEnd"
        Me.lblTransitionalPeriodEnd.Size = New System.Drawing.Size(110, 14)
        Me.lblTransitionalPeriodEnd.TabIndex = 654
        Me.lblTransitionalPeriodEnd.Text = "TransitionalPeriodEnd"
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label81.Location = New System.Drawing.Point(6, 30)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(285, 14)
        Me.Label81.TabIndex = 653
        Me.Label81.Text = "minimum contributions into their selected pension scheme."
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label76.Location = New System.Drawing.Point(6, 16)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(297, 14)
        Me.Label76.TabIndex = 652
        Me.Label76.Text = "Under auto enrolment employers can choose to phase in the"
        '
        'GroupBox18
        '
        Me.GroupBox18.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox18.Controls.Add(Me.cboSignatoryAELetters)
        Me.GroupBox18.Controls.Add(Me.cboGeneralAEQueries)
        Me.GroupBox18.Controls.Add(Me.Label75)
        Me.GroupBox18.Controls.Add(Me.Label74)
        Me.GroupBox18.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox18.Location = New System.Drawing.Point(19, 50)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox18.Size = New System.Drawing.Size(367, 103)
        Me.GroupBox18.TabIndex = 646
        Me.GroupBox18.TabStop = False
        Me.GroupBox18.Text = "General"
        '
        'cboSignatoryAELetters
        '
        Me.cboSignatoryAELetters.BackColor = System.Drawing.SystemColors.Window
        Me.cboSignatoryAELetters.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboSignatoryAELetters.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSignatoryAELetters.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSignatoryAELetters.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboSignatoryAELetters.Location = New System.Drawing.Point(9, 73)
        Me.cboSignatoryAELetters.Name = "cboSignatoryAELetters"
        Me.cboSignatoryAELetters.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboSignatoryAELetters.Size = New System.Drawing.Size(199, 22)
        Me.cboSignatoryAELetters.TabIndex = 647
        '
        'cboGeneralAEQueries
        '
        Me.cboGeneralAEQueries.BackColor = System.Drawing.SystemColors.Window
        Me.cboGeneralAEQueries.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboGeneralAEQueries.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGeneralAEQueries.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboGeneralAEQueries.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboGeneralAEQueries.Location = New System.Drawing.Point(9, 33)
        Me.cboGeneralAEQueries.Name = "cboGeneralAEQueries"
        Me.cboGeneralAEQueries.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboGeneralAEQueries.Size = New System.Drawing.Size(199, 22)
        Me.cboGeneralAEQueries.TabIndex = 646
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label75.Location = New System.Drawing.Point(6, 56)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(334, 14)
        Me.Label75.TabIndex = 651
        Me.Label75.Text = "Select the contact that will appear as the signatory on the AE letters"
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label74.Location = New System.Drawing.Point(6, 16)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(340, 14)
        Me.Label74.TabIndex = 650
        Me.Label74.Text = "Select the company contact that will deal with the general AE queries"
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Location = New System.Drawing.Point(237, 38)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(307, 14)
        Me.Label73.TabIndex = 649
        Me.Label73.Text = "letters that you will use to ensure that the formatting is correct"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(237, 24)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(528, 14)
        Me.Label55.TabIndex = 648
        Me.Label55.Text = "employees. Once you have adjusted these options it's advised that you print examp" & _
            "les of the auto enrolment"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(237, 10)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(527, 14)
        Me.Label47.TabIndex = 647
        Me.Label47.Text = "This section allows you to configure infomation displayed on the statutory letter" & _
            "s that should be sent to your"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(16, 10)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(45, 14)
        Me.Label45.TabIndex = 646
        Me.Label45.Text = "Pension"
        '
        'cboAELetterPension
        '
        Me.cboAELetterPension.BackColor = System.Drawing.SystemColors.Window
        Me.cboAELetterPension.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboAELetterPension.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAELetterPension.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboAELetterPension.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboAELetterPension.Location = New System.Drawing.Point(67, 10)
        Me.cboAELetterPension.Name = "cboAELetterPension"
        Me.cboAELetterPension.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboAELetterPension.Size = New System.Drawing.Size(160, 22)
        Me.cboAELetterPension.TabIndex = 645
        '
        'Label84
        '
        Me.Label84.BackColor = System.Drawing.SystemColors.Control
        Me.Label84.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label84.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label84.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label84.Location = New System.Drawing.Point(8, 256)
        Me.Label84.Name = "Label84"
        Me.Label84.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label84.Size = New System.Drawing.Size(105, 33)
        Me.Label84.TabIndex = 305
        '
        '_tabCompany_TabPage2
        '
        Me._tabCompany_TabPage2.Controls.Add(Me.fraPayments)
        Me._tabCompany_TabPage2.Location = New System.Drawing.Point(4, 40)
        Me._tabCompany_TabPage2.Name = "_tabCompany_TabPage2"
        Me._tabCompany_TabPage2.Size = New System.Drawing.Size(820, 368)
        Me._tabCompany_TabPage2.TabIndex = 2
        Me._tabCompany_TabPage2.Text = "Payments"
        Me._tabCompany_TabPage2.UseVisualStyleBackColor = True
        '
        'fraPayments
        '
        Me.fraPayments.BackColor = System.Drawing.SystemColors.Control
        Me.fraPayments.Controls.Add(Me.GroupBox24)
        Me.fraPayments.Controls.Add(Me.grpStatutoryRecovery)
        Me.fraPayments.Controls.Add(Me.GroupBox10)
        Me.fraPayments.Controls.Add(Me.grpBasicPayAdjustment)
        Me.fraPayments.Controls.Add(Me.cmdPaymentsMoveNext)
        Me.fraPayments.Controls.Add(Me.fraBankDetails)
        Me.fraPayments.Controls.Add(Me.fraAutopay)
        Me.fraPayments.Cursor = System.Windows.Forms.Cursors.Default
        Me.fraPayments.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraPayments.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraPayments.Location = New System.Drawing.Point(0, 0)
        Me.fraPayments.Name = "fraPayments"
        Me.fraPayments.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPayments.Size = New System.Drawing.Size(756, 365)
        Me.fraPayments.TabIndex = 630
        '
        'GroupBox24
        '
        Me.GroupBox24.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox24.Controls.Add(Me.txtApprenticeLevyAllowanceOverride)
        Me.GroupBox24.Controls.Add(Me.txtApprenticeLevyOverride)
        Me.GroupBox24.Controls.Add(Me.Label93)
        Me.GroupBox24.Controls.Add(Me.Label86)
        Me.GroupBox24.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox24.Location = New System.Drawing.Point(317, 291)
        Me.GroupBox24.Name = "GroupBox24"
        Me.GroupBox24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox24.Size = New System.Drawing.Size(387, 62)
        Me.GroupBox24.TabIndex = 854
        Me.GroupBox24.TabStop = False
        Me.GroupBox24.Text = "Apprentice Levy Override for Linked Companies for EPS"
        '
        'txtApprenticeLevyAllowanceOverride
        '
        Me.txtApprenticeLevyAllowanceOverride.AcceptsReturn = True
        Me.txtApprenticeLevyAllowanceOverride.BackColor = System.Drawing.SystemColors.Window
        Me.txtApprenticeLevyAllowanceOverride.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtApprenticeLevyAllowanceOverride.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtApprenticeLevyAllowanceOverride.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtApprenticeLevyAllowanceOverride.Location = New System.Drawing.Point(224, 37)
        Me.txtApprenticeLevyAllowanceOverride.MaxLength = 8
        Me.txtApprenticeLevyAllowanceOverride.Multiline = True
        Me.txtApprenticeLevyAllowanceOverride.Name = "txtApprenticeLevyAllowanceOverride"
        Me.txtApprenticeLevyAllowanceOverride.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtApprenticeLevyAllowanceOverride.Size = New System.Drawing.Size(73, 19)
        Me.txtApprenticeLevyAllowanceOverride.TabIndex = 844
        Me.txtApprenticeLevyAllowanceOverride.Tag = ""
        Me.txtApprenticeLevyAllowanceOverride.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtApprenticeLevyOverride
        '
        Me.txtApprenticeLevyOverride.AcceptsReturn = True
        Me.txtApprenticeLevyOverride.BackColor = System.Drawing.SystemColors.Window
        Me.txtApprenticeLevyOverride.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtApprenticeLevyOverride.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtApprenticeLevyOverride.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtApprenticeLevyOverride.Location = New System.Drawing.Point(224, 16)
        Me.txtApprenticeLevyOverride.MaxLength = 10
        Me.txtApprenticeLevyOverride.Multiline = True
        Me.txtApprenticeLevyOverride.Name = "txtApprenticeLevyOverride"
        Me.txtApprenticeLevyOverride.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtApprenticeLevyOverride.Size = New System.Drawing.Size(73, 19)
        Me.txtApprenticeLevyOverride.TabIndex = 843
        Me.txtApprenticeLevyOverride.Tag = ""
        Me.txtApprenticeLevyOverride.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label93
        '
        Me.Label93.BackColor = System.Drawing.SystemColors.Control
        Me.Label93.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

#End Region

End Class
