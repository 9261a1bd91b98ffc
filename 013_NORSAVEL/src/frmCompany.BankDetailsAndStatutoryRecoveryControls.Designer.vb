Partial Class frmCompany
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart7()
		'
		'Label93
		'
		Me.Label93.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label93.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label93.Location = New System.Drawing.Point(11, 37)
		Me.Label93.Name = "Label93"
		Me.Label93.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label93.Size = New System.Drawing.Size(191, 12)
		Me.Label93.TabIndex = 354
		Me.Label93.Text = "Apprentice Levy Allowance Override"
		Me.Label93.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label86
		'
		Me.Label86.BackColor = System.Drawing.SystemColors.Control
		Me.Label86.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label86.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label86.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label86.Location = New System.Drawing.Point(11, 16)
		Me.Label86.Name = "Label86"
		Me.Label86.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label86.Size = New System.Drawing.Size(191, 21)
		Me.Label86.TabIndex = 353
		Me.Label86.Text = "Apprentice Levy Override"
		Me.Label86.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'grpStatutoryRecovery
		'
		Me.grpStatutoryRecovery.BackColor = System.Drawing.SystemColors.Control
		Me.grpStatutoryRecovery.Controls.Add(Me.Label22)
		Me.grpStatutoryRecovery.Controls.Add(Me.txtOSPPComp)
		Me.grpStatutoryRecovery.Controls.Add(Me.Label44)
		Me.grpStatutoryRecovery.Controls.Add(Me.txtSAPComp)
		Me.grpStatutoryRecovery.Controls.Add(Me.Label43)
		Me.grpStatutoryRecovery.Controls.Add(Me.txtASPPComp)
		Me.grpStatutoryRecovery.Controls.Add(Me.Label42)
		Me.grpStatutoryRecovery.Controls.Add(Me.txtSMPComp)
		Me.grpStatutoryRecovery.Controls.Add(Me.Label41)
		Me.grpStatutoryRecovery.Controls.Add(Me.txtOSPPRec)
		Me.grpStatutoryRecovery.Controls.Add(Me.Label40)
		Me.grpStatutoryRecovery.Controls.Add(Me.txtSAPRec)
		Me.grpStatutoryRecovery.Controls.Add(Me.Label39)
		Me.grpStatutoryRecovery.Controls.Add(Me.txtASPPRec)
		Me.grpStatutoryRecovery.Controls.Add(Me.Label38)
		Me.grpStatutoryRecovery.Controls.Add(Me.txtSMPRec)
		Me.grpStatutoryRecovery.Controls.Add(Me.Label37)
		Me.grpStatutoryRecovery.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.grpStatutoryRecovery.ForeColor = System.Drawing.SystemColors.ControlText
		Me.grpStatutoryRecovery.Location = New System.Drawing.Point(317, 129)
		Me.grpStatutoryRecovery.Name = "grpStatutoryRecovery"
		Me.grpStatutoryRecovery.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.grpStatutoryRecovery.Size = New System.Drawing.Size(427, 156)
		Me.grpStatutoryRecovery.TabIndex = 852
		Me.grpStatutoryRecovery.TabStop = False
		Me.grpStatutoryRecovery.Text = "BF Statutory Recovery"
		'
		'Label22
		'
		Me.Label22.BackColor = System.Drawing.SystemColors.Control
		Me.Label22.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label22.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label22.Location = New System.Drawing.Point(11, 16)
		Me.Label22.Name = "Label22"
		Me.Label22.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label22.Size = New System.Drawing.Size(376, 19)
		Me.Label22.TabIndex = 850
		Me.Label22.Text = "Amounts entered will be saved in EOY Totals for month 1"
		Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'txtOSPPComp
		'
		Me.txtOSPPComp.AcceptsReturn = True
		Me.txtOSPPComp.BackColor = System.Drawing.SystemColors.Window
		Me.txtOSPPComp.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtOSPPComp.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtOSPPComp.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtOSPPComp.Location = New System.Drawing.Point(314, 66)
		Me.txtOSPPComp.MaxLength = 10
		Me.txtOSPPComp.Multiline = True
		Me.txtOSPPComp.Name = "txtOSPPComp"
		Me.txtOSPPComp.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtOSPPComp.Size = New System.Drawing.Size(73, 19)
		Me.txtOSPPComp.TabIndex = 847
		Me.txtOSPPComp.Tag = ""
		Me.txtOSPPComp.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Label44
		'
		Me.Label44.BackColor = System.Drawing.SystemColors.Control
		Me.Label44.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label44.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label44.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label44.Location = New System.Drawing.Point(197, 66)
		Me.Label44.Name = "Label44"
		Me.Label44.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label44.Size = New System.Drawing.Size(116, 19)
		Me.Label44.TabIndex = 807
		Me.Label44.Text = "OSPP Compensation"
		Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'txtSAPComp
		'
		Me.txtSAPComp.AcceptsReturn = True
		Me.txtSAPComp.BackColor = System.Drawing.SystemColors.Window
		Me.txtSAPComp.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtSAPComp.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtSAPComp.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtSAPComp.Location = New System.Drawing.Point(314, 116)
		Me.txtSAPComp.MaxLength = 10
		Me.txtSAPComp.Multiline = True
		Me.txtSAPComp.Name = "txtSAPComp"
		Me.txtSAPComp.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtSAPComp.Size = New System.Drawing.Size(73, 19)
		Me.txtSAPComp.TabIndex = 849
		Me.txtSAPComp.Tag = ""
		Me.txtSAPComp.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Label43
		'
		Me.Label43.BackColor = System.Drawing.SystemColors.Control
		Me.Label43.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label43.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label43.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label43.Location = New System.Drawing.Point(197, 116)
		Me.Label43.Name = "Label43"
		Me.Label43.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label43.Size = New System.Drawing.Size(109, 19)
		Me.Label43.TabIndex = 805
		Me.Label43.Text = "SAP Compensation"
		Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'txtASPPComp
		'
		Me.txtASPPComp.AcceptsReturn = True
		Me.txtASPPComp.BackColor = System.Drawing.SystemColors.Window
		Me.txtASPPComp.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtASPPComp.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtASPPComp.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtASPPComp.Location = New System.Drawing.Point(314, 92)
		Me.txtASPPComp.MaxLength = 10
		Me.txtASPPComp.Multiline = True
		Me.txtASPPComp.Name = "txtASPPComp"
		Me.txtASPPComp.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtASPPComp.Size = New System.Drawing.Size(73, 19)
		Me.txtASPPComp.TabIndex = 848
		Me.txtASPPComp.Tag = ""
		Me.txtASPPComp.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Label42
		'
		Me.Label42.BackColor = System.Drawing.SystemColors.Control
		Me.Label42.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label42.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label42.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label42.Location = New System.Drawing.Point(197, 92)
		Me.Label42.Name = "Label42"
		Me.Label42.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label42.Size = New System.Drawing.Size(109, 19)
		Me.Label42.TabIndex = 803
		Me.Label42.Text = "ASPP Compensation"
		Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'txtSMPComp
		'
		Me.txtSMPComp.AcceptsReturn = True
		Me.txtSMPComp.BackColor = System.Drawing.SystemColors.Window
		Me.txtSMPComp.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtSMPComp.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtSMPComp.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtSMPComp.Location = New System.Drawing.Point(314, 42)
		Me.txtSMPComp.MaxLength = 10
		Me.txtSMPComp.Multiline = True
		Me.txtSMPComp.Name = "txtSMPComp"
		Me.txtSMPComp.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtSMPComp.Size = New System.Drawing.Size(73, 19)
		Me.txtSMPComp.TabIndex = 846
		Me.txtSMPComp.Tag = ""
		Me.txtSMPComp.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Label41
		'
		Me.Label41.BackColor = System.Drawing.SystemColors.Control
		Me.Label41.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label41.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label41.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label41.Location = New System.Drawing.Point(197, 42)
		Me.Label41.Name = "Label41"
		Me.Label41.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label41.Size = New System.Drawing.Size(116, 19)
		Me.Label41.TabIndex = 801
		Me.Label41.Text = "SMP Compensation"
		Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'txtOSPPRec
		'
		Me.txtOSPPRec.AcceptsReturn = True
		Me.txtOSPPRec.BackColor = System.Drawing.SystemColors.Window
		Me.txtOSPPRec.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtOSPPRec.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtOSPPRec.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtOSPPRec.Location = New System.Drawing.Point(108, 66)
		Me.txtOSPPRec.MaxLength = 10
		Me.txtOSPPRec.Multiline = True
		Me.txtOSPPRec.Name = "txtOSPPRec"
		Me.txtOSPPRec.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtOSPPRec.Size = New System.Drawing.Size(73, 19)
		Me.txtOSPPRec.TabIndex = 843
		Me.txtOSPPRec.Tag = ""
		Me.txtOSPPRec.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Label40
		'
		Me.Label40.BackColor = System.Drawing.SystemColors.Control
		Me.Label40.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label40.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label40.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label40.Location = New System.Drawing.Point(11, 66)
		Me.Label40.Name = "Label40"
		Me.Label40.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label40.Size = New System.Drawing.Size(91, 19)
		Me.Label40.TabIndex = 799
		Me.Label40.Text = "OSPP Recovery"
		Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'txtSAPRec
		'
		Me.txtSAPRec.AcceptsReturn = True
		Me.txtSAPRec.BackColor = System.Drawing.SystemColors.Window
		Me.txtSAPRec.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtSAPRec.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtSAPRec.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtSAPRec.Location = New System.Drawing.Point(108, 116)
		Me.txtSAPRec.MaxLength = 10
		Me.txtSAPRec.Multiline = True
		Me.txtSAPRec.Name = "txtSAPRec"
		Me.txtSAPRec.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtSAPRec.Size = New System.Drawing.Size(73, 19)
		Me.txtSAPRec.TabIndex = 845
		Me.txtSAPRec.Tag = ""
		Me.txtSAPRec.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Label39
		'
		Me.Label39.BackColor = System.Drawing.SystemColors.Control
		Me.Label39.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label39.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label39.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label39.Location = New System.Drawing.Point(11, 116)
		Me.Label39.Name = "Label39"
		Me.Label39.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label39.Size = New System.Drawing.Size(79, 19)
		Me.Label39.TabIndex = 797
		Me.Label39.Text = "SAP Recovery"
		Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'txtASPPRec
		'
		Me.txtASPPRec.AcceptsReturn = True
		Me.txtASPPRec.BackColor = System.Drawing.SystemColors.Window
		Me.txtASPPRec.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtASPPRec.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtASPPRec.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtASPPRec.Location = New System.Drawing.Point(108, 92)
		Me.txtASPPRec.MaxLength = 10
		Me.txtASPPRec.Multiline = True
		Me.txtASPPRec.Name = "txtASPPRec"
		Me.txtASPPRec.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtASPPRec.Size = New System.Drawing.Size(73, 19)
		Me.txtASPPRec.TabIndex = 844
		Me.txtASPPRec.Tag = ""
		Me.txtASPPRec.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Label38
		'
		Me.Label38.BackColor = System.Drawing.SystemColors.Control
		Me.Label38.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label38.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label38.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label38.Location = New System.Drawing.Point(11, 92)
		Me.Label38.Name = "Label38"
		Me.Label38.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label38.Size = New System.Drawing.Size(107, 19)
		Me.Label38.TabIndex = 795
		Me.Label38.Text = "ASPP Recovery"
		Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'txtSMPRec
		'
		Me.txtSMPRec.AcceptsReturn = True
		Me.txtSMPRec.BackColor = System.Drawing.SystemColors.Window
		Me.txtSMPRec.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtSMPRec.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtSMPRec.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtSMPRec.Location = New System.Drawing.Point(108, 42)
		Me.txtSMPRec.MaxLength = 10
		Me.txtSMPRec.Multiline = True
		Me.txtSMPRec.Name = "txtSMPRec"
		Me.txtSMPRec.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtSMPRec.Size = New System.Drawing.Size(73, 19)
		Me.txtSMPRec.TabIndex = 842
		Me.txtSMPRec.Tag = ""
		Me.txtSMPRec.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Label37
		'
		Me.Label37.BackColor = System.Drawing.SystemColors.Control
		Me.Label37.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label37.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label37.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label37.Location = New System.Drawing.Point(11, 42)
		Me.Label37.Name = "Label37"
		Me.Label37.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label37.Size = New System.Drawing.Size(79, 19)
		Me.Label37.TabIndex = 793
		Me.Label37.Text = "SMP Recovery"
		Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'GroupBox10
		'
		Me.GroupBox10.BackColor = System.Drawing.SystemColors.Control
		Me.GroupBox10.Controls.Add(Me.chkExcludeOnHold)
		Me.GroupBox10.Controls.Add(Me.chkPayEmpNoHours)
		Me.GroupBox10.Controls.Add(Me.txtRounding)
		Me.GroupBox10.Controls.Add(Me.Label30)
		Me.GroupBox10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.GroupBox10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.GroupBox10.Location = New System.Drawing.Point(317, 8)
		Me.GroupBox10.Name = "GroupBox10"
		Me.GroupBox10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.GroupBox10.Size = New System.Drawing.Size(260, 113)
		Me.GroupBox10.TabIndex = 851
		Me.GroupBox10.TabStop = False
		Me.GroupBox10.Text = "Default Pay Details"
		'
		'chkExcludeOnHold
		'
		Me.chkExcludeOnHold.BackColor = System.Drawing.SystemColors.Control
		Me.chkExcludeOnHold.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.chkExcludeOnHold.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkExcludeOnHold.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkExcludeOnHold.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkExcludeOnHold.Location = New System.Drawing.Point(14, 83)
		Me.chkExcludeOnHold.Name = "chkExcludeOnHold"
		Me.chkExcludeOnHold.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkExcludeOnHold.Size = New System.Drawing.Size(204, 24)
		Me.chkExcludeOnHold.TabIndex = 801
		Me.chkExcludeOnHold.Text = "Exclude On-Hold from error reports"
		Me.chkExcludeOnHold.UseVisualStyleBackColor = False
		'
		'chkPayEmpNoHours
		'
		Me.chkPayEmpNoHours.BackColor = System.Drawing.SystemColors.Control
		Me.chkPayEmpNoHours.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.chkPayEmpNoHours.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkPayEmpNoHours.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkPayEmpNoHours.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkPayEmpNoHours.Location = New System.Drawing.Point(14, 66)
		Me.chkPayEmpNoHours.Name = "chkPayEmpNoHours"
		Me.chkPayEmpNoHours.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkPayEmpNoHours.Size = New System.Drawing.Size(204, 18)
		Me.chkPayEmpNoHours.TabIndex = 800
		Me.chkPayEmpNoHours.Text = "Pay Employees if no Hours"
		Me.chkPayEmpNoHours.UseVisualStyleBackColor = False
		'
		'txtRounding
		'
		Me.txtRounding.AcceptsReturn = True
		Me.txtRounding.BackColor = System.Drawing.SystemColors.Window
		Me.txtRounding.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtRounding.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtRounding.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtRounding.Location = New System.Drawing.Point(185, 22)
		Me.txtRounding.MaxLength = 4
		Me.txtRounding.Multiline = True
		Me.txtRounding.Name = "txtRounding"
		Me.txtRounding.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtRounding.Size = New System.Drawing.Size(57, 19)
		Me.txtRounding.TabIndex = 790
		Me.txtRounding.Tag = "Rounding|2"
		Me.txtRounding.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Label30
		'
		Me.Label30.BackColor = System.Drawing.SystemColors.Control
		Me.Label30.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label30.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label30.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label30.Location = New System.Drawing.Point(11, 22)
		Me.Label30.Name = "Label30"
		Me.Label30.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label30.Size = New System.Drawing.Size(165, 16)
		Me.Label30.TabIndex = 219
		Me.Label30.Text = "Cash Net Pay Round down to ..."
		Me.Label30.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'grpBasicPayAdjustment
		'
		Me.grpBasicPayAdjustment.BackColor = System.Drawing.SystemColors.Control
		Me.grpBasicPayAdjustment.Controls.Add(Me.optBasicPayAdjustmentPayAsEntered)
		Me.grpBasicPayAdjustment.Controls.Add(Me.optBasicPayAdjustmentNoPay)
		Me.grpBasicPayAdjustment.Controls.Add(Me.optBasicPayAdjustmentStat)
		Me.grpBasicPayAdjustment.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.grpBasicPayAdjustment.ForeColor = System.Drawing.SystemColors.ControlText
		Me.grpBasicPayAdjustment.Location = New System.Drawing.Point(583, 14)
		Me.grpBasicPayAdjustment.Name = "grpBasicPayAdjustment"
		Me.grpBasicPayAdjustment.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.grpBasicPayAdjustment.Size = New System.Drawing.Size(161, 107)
		Me.grpBasicPayAdjustment.TabIndex = 810
		Me.grpBasicPayAdjustment.TabStop = False
		Me.grpBasicPayAdjustment.Text = "Basic Pay Adjustment"
		'
		'optBasicPayAdjustmentPayAsEntered
		'
		Me.optBasicPayAdjustmentPayAsEntered.BackColor = System.Drawing.SystemColors.Control
		Me.optBasicPayAdjustmentPayAsEntered.Cursor = System.Windows.Forms.Cursors.Default
		Me.optBasicPayAdjustmentPayAsEntered.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optBasicPayAdjustmentPayAsEntered.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optBasicPayAdjustmentPayAsEntered.Location = New System.Drawing.Point(8, 76)
		Me.optBasicPayAdjustmentPayAsEntered.Name = "optBasicPayAdjustmentPayAsEntered"
		Me.optBasicPayAdjustmentPayAsEntered.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optBasicPayAdjustmentPayAsEntered.Size = New System.Drawing.Size(150, 19)
		Me.optBasicPayAdjustmentPayAsEntered.TabIndex = 840
		Me.optBasicPayAdjustmentPayAsEntered.TabStop = True
		Me.optBasicPayAdjustmentPayAsEntered.Text = "Pay Basic Pay as entered"
		Me.optBasicPayAdjustmentPayAsEntered.UseVisualStyleBackColor = False
		'
		'optBasicPayAdjustmentNoPay
		'
		Me.optBasicPayAdjustmentNoPay.BackColor = System.Drawing.SystemColors.Control
		Me.optBasicPayAdjustmentNoPay.Cursor = System.Windows.Forms.Cursors.Default
		Me.optBasicPayAdjustmentNoPay.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optBasicPayAdjustmentNoPay.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optBasicPayAdjustmentNoPay.Location = New System.Drawing.Point(8, 52)
		Me.optBasicPayAdjustmentNoPay.Name = "optBasicPayAdjustmentNoPay"
		Me.optBasicPayAdjustmentNoPay.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optBasicPayAdjustmentNoPay.Size = New System.Drawing.Size(149, 18)
		Me.optBasicPayAdjustmentNoPay.TabIndex = 830
		Me.optBasicPayAdjustmentNoPay.TabStop = True
		Me.optBasicPayAdjustmentNoPay.Text = "Do not pay Basic Pay"
		Me.optBasicPayAdjustmentNoPay.UseVisualStyleBackColor = False
		'
		'optBasicPayAdjustmentStat
		'
		Me.optBasicPayAdjustmentStat.BackColor = System.Drawing.SystemColors.Control
		Me.optBasicPayAdjustmentStat.Cursor = System.Windows.Forms.Cursors.Default
		Me.optBasicPayAdjustmentStat.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optBasicPayAdjustmentStat.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optBasicPayAdjustmentStat.Location = New System.Drawing.Point(8, 19)
		Me.optBasicPayAdjustmentStat.Name = "optBasicPayAdjustmentStat"
		Me.optBasicPayAdjustmentStat.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optBasicPayAdjustmentStat.Size = New System.Drawing.Size(149, 32)
		Me.optBasicPayAdjustmentStat.TabIndex = 820
		Me.optBasicPayAdjustmentStat.TabStop = True
		Me.optBasicPayAdjustmentStat.Text = "Reduce Standard Basic Pay by Statutory Pay"
		Me.optBasicPayAdjustmentStat.UseVisualStyleBackColor = False
		'
		'fraBankDetails
		'
		Me.fraBankDetails.BackColor = System.Drawing.SystemColors.Control
		Me.fraBankDetails.Controls.Add(Me.cmdAddBank)
		Me.fraBankDetails.Controls.Add(Me.cboBankSortCode)
		Me.fraBankDetails.Controls.Add(Me.txtAccountNumber)
		Me.fraBankDetails.Controls.Add(Me.lblBankName)
		Me.fraBankDetails.Controls.Add(Me.lblBankBranch)
		Me.fraBankDetails.Controls.Add(Me._lblFormLabel_11)
		Me.fraBankDetails.Controls.Add(Me._lblFormLabel_12)
		Me.fraBankDetails.Controls.Add(Me._lblFormLabel_13)
		Me.fraBankDetails.Controls.Add(Me._lblFormLabel_14)
		Me.fraBankDetails.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraBankDetails.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraBankDetails.Location = New System.Drawing.Point(16, 8)
		Me.fraBankDetails.Name = "fraBankDetails"
		Me.fraBankDetails.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraBankDetails.Size = New System.Drawing.Size(293, 113)
		Me.fraBankDetails.TabIndex = 640
		Me.fraBankDetails.TabStop = False
		Me.fraBankDetails.Text = "Bank Details"
		'
		'cmdAddBank
		'
		Me.cmdAddBank.BackColor = System.Drawing.SystemColors.Control
		Me.cmdAddBank.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdAddBank.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdAddBank.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdAddBank.Location = New System.Drawing.Point(197, 14)
		Me.cmdAddBank.Name = "cmdAddBank"
		Me.cmdAddBank.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdAddBank.Size = New System.Drawing.Size(89, 25)
		Me.cmdAddBank.TabIndex = 660
		Me.cmdAddBank.Text = "Add New Bank"
		Me.cmdAddBank.UseVisualStyleBackColor = False
		'
		'cboBankSortCode
		'
		Me.cboBankSortCode.BackColor = System.Drawing.SystemColors.Window
		Me.cboBankSortCode.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboBankSortCode.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboBankSortCode.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboBankSortCode.Location = New System.Drawing.Point(96, 16)
		Me.cboBankSortCode.MaxLength = 6
		Me.cboBankSortCode.Name = "cboBankSortCode"
		Me.cboBankSortCode.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboBankSortCode.Size = New System.Drawing.Size(97, 22)
		Me.cboBankSortCode.TabIndex = 650
		'
		'txtAccountNumber
		'
		Me.txtAccountNumber.AcceptsReturn = True
		Me.txtAccountNumber.BackColor = System.Drawing.SystemColors.Window
		Me.txtAccountNumber.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtAccountNumber.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtAccountNumber.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtAccountNumber.Location = New System.Drawing.Point(96, 88)
		Me.txtAccountNumber.MaxLength = 15
		Me.txtAccountNumber.Name = "txtAccountNumber"
		Me.txtAccountNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtAccountNumber.Size = New System.Drawing.Size(137, 20)
		Me.txtAccountNumber.TabIndex = 690
		'
		'lblBankName
		'
		Me.lblBankName.BackColor = System.Drawing.SystemColors.Window
		Me.lblBankName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblBankName.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblBankName.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblBankName.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblBankName.Location = New System.Drawing.Point(96, 40)
		Me.lblBankName.Name = "lblBankName"
		Me.lblBankName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblBankName.Size = New System.Drawing.Size(181, 19)
		Me.lblBankName.TabIndex = 670
		'
		'lblBankBranch
		'
		Me.lblBankBranch.BackColor = System.Drawing.SystemColors.Window
		Me.lblBankBranch.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblBankBranch.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblBankBranch.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblBankBranch.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblBankBranch.Location = New System.Drawing.Point(96, 64)
		Me.lblBankBranch.Name = "lblBankBranch"
		Me.lblBankBranch.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblBankBranch.Size = New System.Drawing.Size(181, 19)
		Me.lblBankBranch.TabIndex = 680
		'
		'_lblFormLabel_11
		'
		Me._lblFormLabel_11.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_11.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_11.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_11, CType(11, Short))
		Me._lblFormLabel_11.Location = New System.Drawing.Point(10, 17)
		Me._lblFormLabel_11.Name = "_lblFormLabel_11"
		Me._lblFormLabel_11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_11.Size = New System.Drawing.Size(83, 17)
		Me._lblFormLabel_11.TabIndex = 213
		Me._lblFormLabel_11.Text = "Bank Sort Code"
		Me._lblFormLabel_11.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_lblFormLabel_12
		'
		Me._lblFormLabel_12.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_12.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_12.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_12, CType(12, Short))
		Me._lblFormLabel_12.Location = New System.Drawing.Point(10, 41)
		Me._lblFormLabel_12.Name = "_lblFormLabel_12"
		Me._lblFormLabel_12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_12.Size = New System.Drawing.Size(76, 17)
		Me._lblFormLabel_12.TabIndex = 212
		Me._lblFormLabel_12.Text = "Bank Name"
		Me._lblFormLabel_12.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_lblFormLabel_13
		'
		Me._lblFormLabel_13.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_13.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_13.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_13, CType(13, Short))
		Me._lblFormLabel_13.Location = New System.Drawing.Point(10, 64)
		Me._lblFormLabel_13.Name = "_lblFormLabel_13"
		Me._lblFormLabel_13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_13.Size = New System.Drawing.Size(76, 17)
		Me._lblFormLabel_13.TabIndex = 211
		Me._lblFormLabel_13.Text = "Bank Branch"
		Me._lblFormLabel_13.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_lblFormLabel_14
		'
		Me._lblFormLabel_14.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_14.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_14.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_14.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_14, CType(14, Short))
		Me._lblFormLabel_14.Location = New System.Drawing.Point(3, 88)
		Me._lblFormLabel_14.Name = "_lblFormLabel_14"
		Me._lblFormLabel_14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_14.Size = New System.Drawing.Size(89, 17)
		Me._lblFormLabel_14.TabIndex = 210
		Me._lblFormLabel_14.Text = "Account Number"
		Me._lblFormLabel_14.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'fraAutopay
		'
		Me.fraAutopay.BackColor = System.Drawing.SystemColors.Control
		Me.fraAutopay.Controls.Add(Me.txtBACSReference)
		Me.fraAutopay.Controls.Add(Me.chkBACSTEL)
		Me.fraAutopay.Controls.Add(Me.chkChapsAdvice)
		Me.fraAutopay.Controls.Add(Me.chkShowBACSHeader)
		Me.fraAutopay.Controls.Add(Me.cboBACSFileFormat)
		Me.fraAutopay.Controls.Add(Me.txtAutopayCustomerNumber)
		Me.fraAutopay.Controls.Add(Me.txtAutopayReference)
		Me.fraAutopay.Controls.Add(Me.lblReference)
		Me.fraAutopay.Controls.Add(Me.lblCustNo)
		Me.fraAutopay.Controls.Add(Me._lblFormLabel_31)
		Me.fraAutopay.Controls.Add(Me._lblFormLabel_27)
		Me.fraAutopay.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraAutopay.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraAutopay.Location = New System.Drawing.Point(16, 128)
		Me.fraAutopay.Name = "fraAutopay"
		Me.fraAutopay.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraAutopay.Size = New System.Drawing.Size(293, 161)
		Me.fraAutopay.TabIndex = 700
		Me.fraAutopay.TabStop = False
		Me.fraAutopay.Text = "BACS/Autopay/BOBS/Faxpay/Telepay"
		'
		'txtBACSReference
		'
		Me.txtBACSReference.AcceptsReturn = True
		Me.txtBACSReference.BackColor = System.Drawing.SystemColors.Window
		Me.txtBACSReference.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtBACSReference.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtBACSReference.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtBACSReference.Location = New System.Drawing.Point(190, 112)
		Me.txtBACSReference.MaxLength = 18
		Me.txtBACSReference.Name = "txtBACSReference"
		Me.txtBACSReference.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtBACSReference.Size = New System.Drawing.Size(93, 20)
		Me.txtBACSReference.TabIndex = 756
		'
		'chkBACSTEL
		'
		Me.chkBACSTEL.BackColor = System.Drawing.SystemColors.Control
		Me.chkBACSTEL.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.chkBACSTEL.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkBACSTEL.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkBACSTEL.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkBACSTEL.Location = New System.Drawing.Point(27, 137)
		Me.chkBACSTEL.Name = "chkBACSTEL"
		Me.chkBACSTEL.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkBACSTEL.Size = New System.Drawing.Size(143, 17)
		Me.chkBACSTEL.TabIndex = 755
		Me.chkBACSTEL.Text = "BACSTEL-IP BACS"
		Me.chkBACSTEL.UseVisualStyleBackColor = False
		'
		'chkChapsAdvice
		'
		Me.chkChapsAdvice.BackColor = System.Drawing.SystemColors.Control
		Me.chkChapsAdvice.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.chkChapsAdvice.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkChapsAdvice.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkChapsAdvice.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkChapsAdvice.Location = New System.Drawing.Point(27, 112)
		Me.chkChapsAdvice.Name = "chkChapsAdvice"
		Me.chkChapsAdvice.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkChapsAdvice.Size = New System.Drawing.Size(143, 24)
		Me.chkChapsAdvice.TabIndex = 750
		Me.chkChapsAdvice.Text = "CHAPS Advice Indicator"
		Me.chkChapsAdvice.UseVisualStyleBackColor = False
		'
		'chkShowBACSHeader
		'
		Me.chkShowBACSHeader.BackColor = System.Drawing.SystemColors.Control
		Me.chkShowBACSHeader.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkShowBACSHeader.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkShowBACSHeader.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkShowBACSHeader.Location = New System.Drawing.Point(156, 91)
		Me.chkShowBACSHeader.Name = "chkShowBACSHeader"
		Me.chkShowBACSHeader.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkShowBACSHeader.Size = New System.Drawing.Size(17, 13)
		Me.chkShowBACSHeader.TabIndex = 740
		Me.chkShowBACSHeader.UseVisualStyleBackColor = False
		'
		'cboBACSFileFormat
		'
		Me.cboBACSFileFormat.BackColor = System.Drawing.SystemColors.Window
		Me.cboBACSFileFormat.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboBACSFileFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboBACSFileFormat.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboBACSFileFormat.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboBACSFileFormat.Location = New System.Drawing.Point(154, 66)
		Me.cboBACSFileFormat.Name = "cboBACSFileFormat"
		Me.cboBACSFileFormat.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboBACSFileFormat.Size = New System.Drawing.Size(129, 22)
		Me.cboBACSFileFormat.TabIndex = 730
		'
		'txtAutopayCustomerNumber
		'
		Me.txtAutopayCustomerNumber.AcceptsReturn = True
		Me.txtAutopayCustomerNumber.BackColor = System.Drawing.SystemColors.Window
		Me.txtAutopayCustomerNumber.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtAutopayCustomerNumber.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtAutopayCustomerNumber.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtAutopayCustomerNumber.Location = New System.Drawing.Point(154, 18)
		Me.txtAutopayCustomerNumber.MaxLength = 8
		Me.txtAutopayCustomerNumber.Name = "txtAutopayCustomerNumber"
		Me.txtAutopayCustomerNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtAutopayCustomerNumber.Size = New System.Drawing.Size(129, 20)
		Me.txtAutopayCustomerNumber.TabIndex = 710
		'
		'txtAutopayReference
		'
		Me.txtAutopayReference.AcceptsReturn = True
		Me.txtAutopayReference.BackColor = System.Drawing.SystemColors.Window
		Me.txtAutopayReference.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtAutopayReference.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtAutopayReference.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtAutopayReference.Location = New System.Drawing.Point(154, 43)
		Me.txtAutopayReference.MaxLength = 4
		Me.txtAutopayReference.Name = "txtAutopayReference"
		Me.txtAutopayReference.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtAutopayReference.Size = New System.Drawing.Size(129, 20)
		Me.txtAutopayReference.TabIndex = 720
		'
		'lblReference
		'
		Me.lblReference.BackColor = System.Drawing.SystemColors.Control
		Me.lblReference.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblReference.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblReference.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblReference.Location = New System.Drawing.Point(8, 48)
		Me.lblReference.Name = "lblReference"
		Me.lblReference.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblReference.Size = New System.Drawing.Size(137, 17)
		Me.lblReference.TabIndex = 353
		Me.lblReference.Text = "Reference"
		Me.lblReference.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblCustNo
		'
		Me.lblCustNo.BackColor = System.Drawing.SystemColors.Control
		Me.lblCustNo.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblCustNo.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCustNo.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblCustNo.Location = New System.Drawing.Point(8, 24)
		Me.lblCustNo.Name = "lblCustNo"
		Me.lblCustNo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCustNo.Size = New System.Drawing.Size(137, 17)
		Me.lblCustNo.TabIndex = 352
		Me.lblCustNo.Text = "Customer Number"
		Me.lblCustNo.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_lblFormLabel_31
		'
		Me._lblFormLabel_31.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_31.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_31.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_31.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_31, CType(31, Short))
		Me._lblFormLabel_31.Location = New System.Drawing.Point(45, 91)
		Me._lblFormLabel_31.Name = "_lblFormLabel_31"
		Me._lblFormLabel_31.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_31.Size = New System.Drawing.Size(107, 17)
		Me._lblFormLabel_31.TabIndex = 216
		Me._lblFormLabel_31.Text = "Show BACS Header"
		'
		'_lblFormLabel_27
		'
		Me._lblFormLabel_27.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_27.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_27.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_27.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_27, CType(27, Short))
		Me._lblFormLabel_27.Location = New System.Drawing.Point(56, 70)
		Me._lblFormLabel_27.Name = "_lblFormLabel_27"
		Me._lblFormLabel_27.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_27.Size = New System.Drawing.Size(96, 17)
		Me._lblFormLabel_27.TabIndex = 215
		Me._lblFormLabel_27.Text = "BACS File Format"
		Me._lblFormLabel_27.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_tabCompany_TabPage4
		'
		Me._tabCompany_TabPage4.Controls.Add(Me.fraReports)
		Me._tabCompany_TabPage4.Location = New System.Drawing.Point(4, 40)
		Me._tabCompany_TabPage4.Name = "_tabCompany_TabPage4"
		Me._tabCompany_TabPage4.Size = New System.Drawing.Size(820, 368)
		Me._tabCompany_TabPage4.TabIndex = 4
		Me._tabCompany_TabPage4.Text = "Reports"
		Me._tabCompany_TabPage4.UseVisualStyleBackColor = True
		'
		'fraReports
		'
		Me.fraReports.BackColor = System.Drawing.SystemColors.Control
		Me.fraReports.Controls.Add(Me.grpEmailOptions)
		Me.fraReports.Controls.Add(Me.grpEmailingReports)
		Me.fraReports.Controls.Add(Me.txtQuarterlyTaxText)
		Me.fraReports.Controls.Add(Me.lblQuarterlyTaxText)
		Me.fraReports.Controls.Add(Me.fraOtherReports)
		Me.fraReports.Controls.Add(Me.cmdReportsMoveNext)
		Me.fraReports.Cursor = System.Windows.Forms.Cursors.Default
		Me.fraReports.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraReports.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraReports.Location = New System.Drawing.Point(0, 0)
		Me.fraReports.Name = "fraReports"
		Me.fraReports.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraReports.Size = New System.Drawing.Size(760, 343)
		Me.fraReports.TabIndex = 1090
		'
		'grpEmailOptions
		'
		Me.grpEmailOptions.Controls.Add(Me.txtEmailOptionsSenderAddress)
		Me.grpEmailOptions.Controls.Add(Me.Label107)
		Me.grpEmailOptions.Controls.Add(Me.chkEmailOptionsUseSSL)
		Me.grpEmailOptions.Controls.Add(Me.txtEmailOptionsLoginPassword)
		Me.grpEmailOptions.Controls.Add(Me.Label106)
		Me.grpEmailOptions.Controls.Add(Me.txtEmailOptionsLoginName)
		Me.grpEmailOptions.Controls.Add(Me.Label105)
		Me.grpEmailOptions.Controls.Add(Me.txtEmailOptionsSMTPPortNo)
		Me.grpEmailOptions.Controls.Add(Me.Label104)
		Me.grpEmailOptions.Controls.Add(Me.txtEmailOptionsSMTPServer)
		Me.grpEmailOptions.Controls.Add(Me.Label103)
		Me.grpEmailOptions.Controls.Add(Me.txtEmailOptionsSenderName)
		Me.grpEmailOptions.Controls.Add(Me.Label100)
		Me.grpEmailOptions.Controls.Add(Me.lblEmailOptionsDistribution)
		Me.grpEmailOptions.Controls.Add(Me.cboEmailOptionsDistributionType)
		Me.grpEmailOptions.Location = New System.Drawing.Point(327, 187)
		Me.grpEmailOptions.Name = "grpEmailOptions"
		Me.grpEmailOptions.Size = New System.Drawing.Size(425, 131)
		Me.grpEmailOptions.TabIndex = 1247
		Me.grpEmailOptions.TabStop = False
		Me.grpEmailOptions.Text = "Email Options"
		'
		'txtEmailOptionsSenderAddress
		'
		Me.txtEmailOptionsSenderAddress.Location = New System.Drawing.Point(288, 48)
		Me.txtEmailOptionsSenderAddress.Name = "txtEmailOptionsSenderAddress"
		Me.txtEmailOptionsSenderAddress.Size = New System.Drawing.Size(127, 20)
		Me.txtEmailOptionsSenderAddress.TabIndex = 1253
		'
		'Label107
		'
		Me.Label107.AutoSize = True
		Me.Label107.Location = New System.Drawing.Point(237, 51)
		Me.Label107.Name = "Label107"
		Me.Label107.Size = New System.Drawing.Size(45, 14)
		Me.Label107.TabIndex = 14
		Me.Label107.Text = "Sender:"
		'
		'chkEmailOptionsUseSSL
		'
		Me.chkEmailOptionsUseSSL.AutoSize = True
		Me.chkEmailOptionsUseSSL.Location = New System.Drawing.Point(347, 76)
		Me.chkEmailOptionsUseSSL.Name = "chkEmailOptionsUseSSL"
		Me.chkEmailOptionsUseSSL.Size = New System.Drawing.Size(68, 18)
		Me.chkEmailOptionsUseSSL.TabIndex = 1256
		Me.chkEmailOptionsUseSSL.Text = "Use SSL"
		Me.chkEmailOptionsUseSSL.UseVisualStyleBackColor = True
		'
		'txtEmailOptionsLoginPassword
		'
		Me.txtEmailOptionsLoginPassword.Location = New System.Drawing.Point(288, 101)
		Me.txtEmailOptionsLoginPassword.Name = "txtEmailOptionsLoginPassword"
		Me.txtEmailOptionsLoginPassword.Size = New System.Drawing.Size(130, 20)
		Me.txtEmailOptionsLoginPassword.TabIndex = 12578
		Me.txtEmailOptionsLoginPassword.UseSystemPasswordChar = True
		'
		'Label106
		'
		Me.Label106.AutoSize = True
		Me.Label106.Location = New System.Drawing.Point(228, 104)
		Me.Label106.Name = "Label106"
		Me.Label106.Size = New System.Drawing.Size(60, 14)
		Me.Label106.TabIndex = 11
		Me.Label106.Text = "Password:"
		'
		'txtEmailOptionsLoginName
		'
		Me.txtEmailOptionsLoginName.Location = New System.Drawing.Point(84, 101)
		Me.txtEmailOptionsLoginName.Name = "txtEmailOptionsLoginName"
		Me.txtEmailOptionsLoginName.Size = New System.Drawing.Size(135, 20)
		Me.txtEmailOptionsLoginName.TabIndex = 1257
		'
		'Label105
		'
		Me.Label105.AutoSize = True
		Me.Label105.Location = New System.Drawing.Point(13, 103)
		Me.Label105.Name = "Label105"
		Me.Label105.Size = New System.Drawing.Size(66, 14)
		Me.Label105.TabIndex = 9
		Me.Label105.Text = "Login Name:"
		'
		'txtEmailOptionsSMTPPortNo
		'
		Me.txtEmailOptionsSMTPPortNo.Location = New System.Drawing.Point(299, 75)
		Me.txtEmailOptionsSMTPPortNo.Name = "txtEmailOptionsSMTPPortNo"
		Me.txtEmailOptionsSMTPPortNo.Size = New System.Drawing.Size(39, 20)
		Me.txtEmailOptionsSMTPPortNo.TabIndex = 1255
		'
		'Label104
		'
		Me.Label104.AutoSize = True
		Me.Label104.Location = New System.Drawing.Point(228, 78)
		Me.Label104.Name = "Label104"
		Me.Label104.Size = New System.Drawing.Size(69, 14)
		Me.Label104.TabIndex = 7
		Me.Label104.Text = "Port Number:"
		'
		'txtEmailOptionsSMTPServer
		'
		Me.txtEmailOptionsSMTPServer.Location = New System.Drawing.Point(101, 74)
		Me.txtEmailOptionsSMTPServer.Name = "txtEmailOptionsSMTPServer"
		Me.txtEmailOptionsSMTPServer.Size = New System.Drawing.Size(118, 20)
		Me.txtEmailOptionsSMTPServer.TabIndex = 1254
		'
		'Label103
		'
		Me.Label103.AutoSize = True
		Me.Label103.Location = New System.Drawing.Point(13, 77)
		Me.Label103.Name = "Label103"
		Me.Label103.Size = New System.Drawing.Size(87, 14)
		Me.Label103.TabIndex = 5
		Me.Label103.Text = "Server Address:"
	End Sub
#End Region 
End Class
