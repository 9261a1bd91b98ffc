Partial Class frmPayAdditionDeductions
	Inherits System.Windows.Forms.Form
	
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Me.txtSAPTotal.Size = New System.Drawing.Size(mlng_MALE_RETIRING_AGE, 20)
        Me.txtSAPTotal.TabIndex = 59
        Me.txtSAPTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtSPPTotal.AcceptsReturn = True
        Me.txtSPPTotal.BackColor = System.Drawing.SystemColors.Window
        Me.txtSPPTotal.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSPPTotal.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSPPTotal.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSPPTotal.Location = New System.Drawing.Point(56, 64)
        Me.txtSPPTotal.MaxLength = 10
        Me.txtSPPTotal.Name = "txtSPPTotal"
        Me.txtSPPTotal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSPPTotal.Size = New System.Drawing.Size(mlng_MALE_RETIRING_AGE, 20)
        Me.txtSPPTotal.TabIndex = 61
        Me.txtSPPTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chkEnterTotalsManually.BackColor = System.Drawing.SystemColors.Control
        Me.chkEnterTotalsManually.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkEnterTotalsManually.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEnterTotalsManually.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkEnterTotalsManually.Location = New System.Drawing.Point(136, 24)
        Me.chkEnterTotalsManually.Name = "chkEnterTotalsManually"
        Me.chkEnterTotalsManually.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkEnterTotalsManually.Size = New System.Drawing.Size(113, 17)
        Me.chkEnterTotalsManually.TabIndex = 64
        Me.chkEnterTotalsManually.Text = "Enter Manually"
        Me.chkEnterTotalsManually.UseVisualStyleBackColor = False
        Me.chkEnterTotalsManually.Visible = False
        Me._lblFormLabel_41.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_41.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_41.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_41.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_41, CType(41, Short))
        Me._lblFormLabel_41.Location = New System.Drawing.Point(24, 40)
        Me._lblFormLabel_41.Name = "_lblFormLabel_41"
        Me._lblFormLabel_41.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_41.Size = New System.Drawing.Size(33, 17)
        Me._lblFormLabel_41.TabIndex = 207
        Me._lblFormLabel_41.Text = "SMP"
        Me._lblFormLabel_40.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_40.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_40.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_40.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_40, CType(40, Short))
        Me._lblFormLabel_40.Location = New System.Drawing.Point(24, 16)
        Me._lblFormLabel_40.Name = "_lblFormLabel_40"
        Me._lblFormLabel_40.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_40.Size = New System.Drawing.Size(29, 17)
        Me._lblFormLabel_40.TabIndex = 206
        Me._lblFormLabel_40.Text = "SAP"
        Me._lblFormLabel_42.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_42.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_42.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_42.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_42, CType(42, Short))
        Me._lblFormLabel_42.Location = New System.Drawing.Point(8, 64)
        Me._lblFormLabel_42.Name = "_lblFormLabel_42"
        Me._lblFormLabel_42.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_42.Size = New System.Drawing.Size(44, 17)
        Me._lblFormLabel_42.TabIndex = 205
        Me._lblFormLabel_42.Text = "OSPP"
        Me._lblFormLabel_42.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.cmdSaveAbsence.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSaveAbsence.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSaveAbsence.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSaveAbsence.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSaveAbsence.Location = New System.Drawing.Point(224, 311)
        Me.cmdSaveAbsence.Name = "cmdSaveAbsence"
        Me.cmdSaveAbsence.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSaveAbsence.Size = New System.Drawing.Size(mlng_MALE_RETIRING_AGE, 42)
        Me.cmdSaveAbsence.TabIndex = 67
        Me.cmdSaveAbsence.Text = "&Save Absence"
        Me.cmdSaveAbsence.UseVisualStyleBackColor = False
        Me.cmdUndoAbsence.BackColor = System.Drawing.SystemColors.Control
        Me.cmdUndoAbsence.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdUndoAbsence.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdUndoAbsence.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdUndoAbsence.Location = New System.Drawing.Point(152, 311)
        Me.cmdUndoAbsence.Name = "cmdUndoAbsence"
        Me.cmdUndoAbsence.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdUndoAbsence.Size = New System.Drawing.Size(mlng_MALE_RETIRING_AGE, 42)
        Me.cmdUndoAbsence.TabIndex = 66
        Me.cmdUndoAbsence.Text = "Und&o Absence"
        Me.cmdUndoAbsence.UseVisualStyleBackColor = False
        Me.cmdDeleteAbsence.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDeleteAbsence.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDeleteAbsence.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDeleteAbsence.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDeleteAbsence.Location = New System.Drawing.Point(80, 311)
        Me.cmdDeleteAbsence.Name = "cmdDeleteAbsence"
        Me.cmdDeleteAbsence.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDeleteAbsence.Size = New System.Drawing.Size(mlng_MALE_RETIRING_AGE, 42)
        Me.cmdDeleteAbsence.TabIndex = mlng_MALE_RETIRING_AGE
        Me.cmdDeleteAbsence.Text = "&Delete Absence"
        Me.cmdDeleteAbsence.UseVisualStyleBackColor = False
        Me.cmdAddNewAbsence.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAddNewAbsence.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAddNewAbsence.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAddNewAbsence.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAddNewAbsence.Location = New System.Drawing.Point(8, 312)
        Me.cmdAddNewAbsence.Name = "cmdAddNewAbsence"
        Me.cmdAddNewAbsence.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAddNewAbsence.Size = New System.Drawing.Size(mlng_MALE_RETIRING_AGE, 41)
        Me.cmdAddNewAbsence.TabIndex = 64
        Me.cmdAddNewAbsence.Text = "Add &New Absence"
        Me.cmdAddNewAbsence.UseVisualStyleBackColor = False
        Me.fraSPPDetails.BackColor = System.Drawing.SystemColors.Control
        Me.fraSPPDetails.Controls.Add(Me.txtAverageWeeklySPP)
        Me.fraSPPDetails.Controls.Add(Me._lblFormLabel_49)
        Me.fraSPPDetails.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraSPPDetails.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraSPPDetails.Location = New System.Drawing.Point(32, 248)
        Me.fraSPPDetails.Name = "fraSPPDetails"
        Me.fraSPPDetails.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraSPPDetails.Size = New System.Drawing.Size(313, 57)
        Me.fraSPPDetails.TabIndex = 106
        Me.fraSPPDetails.TabStop = False
        Me.fraSPPDetails.Text = "SPP Details for Pay Period"
        Me.txtAverageWeeklySPP.AcceptsReturn = True
        Me.txtAverageWeeklySPP.BackColor = System.Drawing.SystemColors.Window
        Me.txtAverageWeeklySPP.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAverageWeeklySPP.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAverageWeeklySPP.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAverageWeeklySPP.Location = New System.Drawing.Point(208, 24)
        Me.txtAverageWeeklySPP.MaxLength = 10
        Me.txtAverageWeeklySPP.Name = "txtAverageWeeklySPP"
        Me.txtAverageWeeklySPP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAverageWeeklySPP.Size = New System.Drawing.Size(89, 20)
        Me.txtAverageWeeklySPP.TabIndex = 63
        Me.txtAverageWeeklySPP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._lblFormLabel_49.BackColor = System.Drawing.Color.Transparent
        Me._lblFormLabel_49.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_49.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_49.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_49, CType(49, Short))
        Me._lblFormLabel_49.Location = New System.Drawing.Point(16, 16)
        Me._lblFormLabel_49.Name = "_lblFormLabel_49"
        Me._lblFormLabel_49.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_49.Size = New System.Drawing.Size(137, 33)
        Me._lblFormLabel_49.TabIndex = 108
        Me._lblFormLabel_49.Text = "Average Weekly Earnings at Qualifying Week:"
        Me._lblFormLabel_49.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.fraSSPDetails.BackColor = System.Drawing.SystemColors.Control
        Me.fraSSPDetails.Controls.Add(Me.txtAverageWeeklySSP)
        Me.fraSSPDetails.Controls.Add(Me.lblSSPRelevantPeriod)
        Me.fraSSPDetails.Controls.Add(Me._lblFormLabel_48)
        Me.fraSSPDetails.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraSSPDetails.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraSSPDetails.Location = New System.Drawing.Point(32, 248)
        Me.fraSSPDetails.Name = "fraSSPDetails"
        Me.fraSSPDetails.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraSSPDetails.Size = New System.Drawing.Size(313, 57)
        Me.fraSSPDetails.TabIndex = 109
        Me.fraSSPDetails.TabStop = False
        Me.fraSSPDetails.Text = "SSP Details for Pay Period"
        Me.txtAverageWeeklySSP.AcceptsReturn = True
        Me.txtAverageWeeklySSP.BackColor = System.Drawing.SystemColors.Window
        Me.txtAverageWeeklySSP.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAverageWeeklySSP.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAverageWeeklySSP.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAverageWeeklySSP.Location = New System.Drawing.Point(216, 24)
        Me.txtAverageWeeklySSP.MaxLength = 10
        Me.txtAverageWeeklySSP.Name = "txtAverageWeeklySSP"
        Me.txtAverageWeeklySSP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAverageWeeklySSP.Size = New System.Drawing.Size(89, 20)
        Me.txtAverageWeeklySSP.TabIndex = 110
        Me.txtAverageWeeklySSP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.lblSSPRelevantPeriod.BackColor = System.Drawing.SystemColors.Control
        Me.lblSSPRelevantPeriod.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSSPRelevantPeriod.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSSPRelevantPeriod.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSSPRelevantPeriod.Location = New System.Drawing.Point(72, 48)
        Me.lblSSPRelevantPeriod.Name = "lblSSPRelevantPeriod"
        Me.lblSSPRelevantPeriod.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSSPRelevantPeriod.Size = New System.Drawing.Size(145, 1)
        Me.lblSSPRelevantPeriod.TabIndex = 142
        Me.lblSSPRelevantPeriod.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblFormLabel_48.BackColor = System.Drawing.Color.Transparent
        Me._lblFormLabel_48.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_48.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_48.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_48, CType(48, Short))
        Me._lblFormLabel_48.Location = New System.Drawing.Point(24, 16)
        Me._lblFormLabel_48.Name = "_lblFormLabel_48"
        Me._lblFormLabel_48.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_48.Size = New System.Drawing.Size(137, 33)
        Me._lblFormLabel_48.TabIndex = 111
        Me._lblFormLabel_48.Text = "Average Weekly Earnings in Relevant Period:"
        Me._lblFormLabel_48.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.fraSMPDetails.BackColor = System.Drawing.SystemColors.Control
        Me.fraSMPDetails.Controls.Add(Me.txtAverageWeeklySMP)
        Me.fraSMPDetails.Controls.Add(Me.lblSMPQualifyingWeek)
        Me.fraSMPDetails.Controls.Add(Me._lblFormLabel_47)
        Me.fraSMPDetails.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraSMPDetails.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraSMPDetails.Location = New System.Drawing.Point(32, 248)
        Me.fraSMPDetails.Name = "fraSMPDetails"
        Me.fraSMPDetails.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraSMPDetails.Size = New System.Drawing.Size(313, 57)
        Me.fraSMPDetails.TabIndex = 112
        Me.fraSMPDetails.TabStop = False
        Me.fraSMPDetails.Text = "SMP Details for Pay Period"
        Me.txtAverageWeeklySMP.AcceptsReturn = True
        Me.txtAverageWeeklySMP.BackColor = System.Drawing.SystemColors.Window
        Me.txtAverageWeeklySMP.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAverageWeeklySMP.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAverageWeeklySMP.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAverageWeeklySMP.Location = New System.Drawing.Point(216, 24)
        Me.txtAverageWeeklySMP.MaxLength = 10
        Me.txtAverageWeeklySMP.Name = "txtAverageWeeklySMP"
        Me.txtAverageWeeklySMP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAverageWeeklySMP.Size = New System.Drawing.Size(89, 20)
        Me.txtAverageWeeklySMP.TabIndex = 113
        Me.txtAverageWeeklySMP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.lblSMPQualifyingWeek.BackColor = System.Drawing.SystemColors.Control
        Me.lblSMPQualifyingWeek.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSMPQualifyingWeek.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSMPQualifyingWeek.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSMPQualifyingWeek.Location = New System.Drawing.Point(192, 32)
        Me.lblSMPQualifyingWeek.Name = "lblSMPQualifyingWeek"
        Me.lblSMPQualifyingWeek.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSMPQualifyingWeek.Size = New System.Drawing.Size(25, 9)
        Me.lblSMPQualifyingWeek.TabIndex = 143
        Me.lblSMPQualifyingWeek.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblFormLabel_47.BackColor = System.Drawing.Color.Transparent
        Me._lblFormLabel_47.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_47.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_47.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_47, CType(47, Short))
        Me._lblFormLabel_47.Location = New System.Drawing.Point(24, 16)
        Me._lblFormLabel_47.Name = "_lblFormLabel_47"
        Me._lblFormLabel_47.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_47.Size = New System.Drawing.Size(150, 33)
        Me._lblFormLabel_47.TabIndex = 114
        Me._lblFormLabel_47.Text = "Average Weekly Earnings at Qualifying Week:"
        Me._lblFormLabel_47.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.fraSAPDetails.BackColor = System.Drawing.SystemColors.Control
        Me.fraSAPDetails.Controls.Add(Me.txtAverageWeeklySAP)
        Me.fraSAPDetails.Controls.Add(Me.lblSAPQualifyingWeek)
        Me.fraSAPDetails.Controls.Add(Me._lblFormLabel_46)
        Me.fraSAPDetails.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraSAPDetails.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraSAPDetails.Location = New System.Drawing.Point(32, 248)
        Me.fraSAPDetails.Name = "fraSAPDetails"
        Me.fraSAPDetails.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraSAPDetails.Size = New System.Drawing.Size(313, 57)
        Me.fraSAPDetails.TabIndex = 115
        Me.fraSAPDetails.TabStop = False
        Me.fraSAPDetails.Text = "SAP Details for Pay Period"
        Me.txtAverageWeeklySAP.AcceptsReturn = True
        Me.txtAverageWeeklySAP.BackColor = System.Drawing.SystemColors.Window
        Me.txtAverageWeeklySAP.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAverageWeeklySAP.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAverageWeeklySAP.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAverageWeeklySAP.Location = New System.Drawing.Point(216, 24)
        Me.txtAverageWeeklySAP.MaxLength = 10
        Me.txtAverageWeeklySAP.Name = "txtAverageWeeklySAP"
        Me.txtAverageWeeklySAP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAverageWeeklySAP.Size = New System.Drawing.Size(89, 20)
        Me.txtAverageWeeklySAP.TabIndex = 116
        Me.txtAverageWeeklySAP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.lblSAPQualifyingWeek.BackColor = System.Drawing.SystemColors.Control
        Me.lblSAPQualifyingWeek.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSAPQualifyingWeek.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSAPQualifyingWeek.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSAPQualifyingWeek.Location = New System.Drawing.Point(216, 48)
        Me.lblSAPQualifyingWeek.Name = "lblSAPQualifyingWeek"
        Me.lblSAPQualifyingWeek.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSAPQualifyingWeek.Size = New System.Drawing.Size(9, 1)
        Me.lblSAPQualifyingWeek.TabIndex = 144
        Me.lblSAPQualifyingWeek.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblFormLabel_46.BackColor = System.Drawing.Color.Transparent
        Me._lblFormLabel_46.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_46.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_46.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_46, CType(46, Short))
        Me._lblFormLabel_46.Location = New System.Drawing.Point(0, 16)
        Me._lblFormLabel_46.Name = "_lblFormLabel_46"
        Me._lblFormLabel_46.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_46.Size = New System.Drawing.Size(161, 33)
        Me._lblFormLabel_46.TabIndex = 117
        Me._lblFormLabel_46.Text = "Average Weekly Earnings at Qualifying Week:"
        Me._lblFormLabel_46.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.fraASPPDetails.BackColor = System.Drawing.SystemColors.Control
        Me.fraASPPDetails.Controls.Add(Me.txtAverageWeeklyASPP)
        Me.fraASPPDetails.Controls.Add(Me.Label2)
        Me.fraASPPDetails.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraASPPDetails.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraASPPDetails.Location = New System.Drawing.Point(32, 248)
        Me.fraASPPDetails.Name = "fraASPPDetails"
        Me.fraASPPDetails.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraASPPDetails.Size = New System.Drawing.Size(313, 57)
        Me.fraASPPDetails.TabIndex = 236
        Me.fraASPPDetails.TabStop = False
        Me.fraASPPDetails.Text = "ASPP Details for Pay Period"
        Me.txtAverageWeeklyASPP.AcceptsReturn = True
        Me.txtAverageWeeklyASPP.BackColor = System.Drawing.SystemColors.Window
        Me.txtAverageWeeklyASPP.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAverageWeeklyASPP.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAverageWeeklyASPP.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAverageWeeklyASPP.Location = New System.Drawing.Point(208, 24)
        Me.txtAverageWeeklyASPP.MaxLength = 10
        Me.txtAverageWeeklyASPP.Name = "txtAverageWeeklyASPP"
        Me.txtAverageWeeklyASPP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAverageWeeklyASPP.Size = New System.Drawing.Size(89, 20)
        Me.txtAverageWeeklyASPP.TabIndex = 63
        Me.txtAverageWeeklyASPP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(16, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(137, 33)
        Me.Label2.TabIndex = 108
        Me.Label2.Text = "Average Weekly Earnings at Qualifying Week:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.fraAbsenceDetails.BackColor = System.Drawing.SystemColors.Control
        Me.fraAbsenceDetails.Controls.Add(Me.chkPRI)
        Me.fraAbsenceDetails.Controls.Add(Me.chkPayable)
        Me.fraAbsenceDetails.Controls.Add(Me.txtAbsenceDescription)
        Me.fraAbsenceDetails.Controls.Add(Me.lblAbsenceDescription)
        Me.fraAbsenceDetails.Cursor = System.Windows.Forms.Cursors.Default
        Me.fraAbsenceDetails.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraAbsenceDetails.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraAbsenceDetails.Location = New System.Drawing.Point(16, 176)
        Me.fraAbsenceDetails.Name = "fraAbsenceDetails"
        Me.fraAbsenceDetails.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraAbsenceDetails.Size = New System.Drawing.Size(329, mlng_MALE_RETIRING_AGE)
        Me.fraAbsenceDetails.TabIndex = 94
        Me.fraAbsenceDetails.Text = "Frame3"
        Me.chkPRI.BackColor = System.Drawing.SystemColors.Control
        Me.chkPRI.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkPRI.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkPRI.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPRI.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPRI.Location = New System.Drawing.Point(0, 0)
        Me.chkPRI.Name = "chkPRI"
        Me.chkPRI.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkPRI.Size = New System.Drawing.Size(145, 17)
        Me.chkPRI.TabIndex = 50
        Me.chkPRI.Text = "Pregnancy related illness"
        Me.chkPRI.UseVisualStyleBackColor = False
        Me.chkPayable.BackColor = System.Drawing.SystemColors.Control
        Me.chkPayable.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkPayable.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkPayable.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPayable.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPayable.Location = New System.Drawing.Point(181, -2)
        Me.chkPayable.Name = "chkPayable"
        Me.chkPayable.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkPayable.Size = New System.Drawing.Size(145, 17)
        Me.chkPayable.TabIndex = 51
        Me.chkPayable.Text = "SMP Payable"
        Me.chkPayable.UseVisualStyleBackColor = False
        Me.chkPayable.Visible = False
        Me.txtAbsenceDescription.AcceptsReturn = True
        Me.txtAbsenceDescription.BackColor = System.Drawing.SystemColors.Window
        Me.txtAbsenceDescription.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAbsenceDescription.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAbsenceDescription.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAbsenceDescription.Location = New System.Drawing.Point(128, 21)
        Me.txtAbsenceDescription.MaxLength = 50
        Me.txtAbsenceDescription.Multiline = True
        Me.txtAbsenceDescription.Name = "txtAbsenceDescription"
        Me.txtAbsenceDescription.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAbsenceDescription.Size = New System.Drawing.Size(193, 36)
        Me.txtAbsenceDescription.TabIndex = 62
        Me.txtAbsenceDescription.Visible = False
        Me.lblAbsenceDescription.BackColor = System.Drawing.SystemColors.Control
        Me.lblAbsenceDescription.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAbsenceDescription.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAbsenceDescription.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAbsenceDescription.Location = New System.Drawing.Point(-5, 24)
        Me.lblAbsenceDescription.Name = "lblAbsenceDescription"
        Me.lblAbsenceDescription.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAbsenceDescription.Size = New System.Drawing.Size(129, 57)
        Me.lblAbsenceDescription.TabIndex = 95
        Me.lblAbsenceDescription.Text = "Absence Description"
        Me.lblAbsenceDescription.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblAbsenceDescription.Visible = False
        Me.fraQualifyingDays.BackColor = System.Drawing.SystemColors.Control
        Me.fraQualifyingDays.Controls.Add(Me._chkQualifyingDays_6)
        Me.fraQualifyingDays.Controls.Add(Me._chkQualifyingDays_5)
        Me.fraQualifyingDays.Controls.Add(Me._chkQualifyingDays_4)
        Me.fraQualifyingDays.Controls.Add(Me._chkQualifyingDays_3)
        Me.fraQualifyingDays.Controls.Add(Me._chkQualifyingDays_2)
        Me.fraQualifyingDays.Controls.Add(Me._chkQualifyingDays_1)
        Me.fraQualifyingDays.Controls.Add(Me._chkQualifyingDays_0)
        Me.fraQualifyingDays.Controls.Add(Me._lblQualifyingDays_6)
        Me.fraQualifyingDays.Controls.Add(Me._lblQualifyingDays_5)
        Me.fraQualifyingDays.Controls.Add(Me._lblQualifyingDays_4)
        Me.fraQualifyingDays.Controls.Add(Me._lblQualifyingDays_3)
        Me.fraQualifyingDays.Controls.Add(Me._lblQualifyingDays_2)
        Me.fraQualifyingDays.Controls.Add(Me._lblQualifyingDays_0)
        Me.fraQualifyingDays.Controls.Add(Me._lblQualifyingDays_1)
        Me.fraQualifyingDays.Controls.Add(Me._lblFormLabel_45)
        Me.fraQualifyingDays.Cursor = System.Windows.Forms.Cursors.Default
        Me.fraQualifyingDays.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraQualifyingDays.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraQualifyingDays.Location = New System.Drawing.Point(24, 200)
        Me.fraQualifyingDays.Name = "fraQualifyingDays"
        Me.fraQualifyingDays.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraQualifyingDays.Size = New System.Drawing.Size(297, 41)
        Me.fraQualifyingDays.TabIndex = 213
        Me.fraQualifyingDays.Text = "Frame2"
        Me.fraQualifyingDays.Visible = False
        Me._chkQualifyingDays_6.BackColor = System.Drawing.SystemColors.Control
        Me._chkQualifyingDays_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkQualifyingDays_6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkQualifyingDays_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQualifyingDays.SetIndex(Me._chkQualifyingDays_6, CType(6, Short))
        Me._chkQualifyingDays_6.Location = New System.Drawing.Point(256, 16)
        Me._chkQualifyingDays_6.Name = "_chkQualifyingDays_6"
        Me._chkQualifyingDays_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkQualifyingDays_6.Size = New System.Drawing.Size(17, 17)
        Me._chkQualifyingDays_6.TabIndex = 58
        Me._chkQualifyingDays_6.Text = "Check7"
        Me._chkQualifyingDays_6.UseVisualStyleBackColor = False
        Me._chkQualifyingDays_5.BackColor = System.Drawing.SystemColors.Control
        Me._chkQualifyingDays_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkQualifyingDays_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkQualifyingDays_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQualifyingDays.SetIndex(Me._chkQualifyingDays_5, CType(5, Short))
        Me._chkQualifyingDays_5.Location = New System.Drawing.Point(224, 16)
        Me._chkQualifyingDays_5.Name = "_chkQualifyingDays_5"
        Me._chkQualifyingDays_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkQualifyingDays_5.Size = New System.Drawing.Size(17, 17)
        Me._chkQualifyingDays_5.TabIndex = 57
        Me._chkQualifyingDays_5.Text = "Check6"
        Me._chkQualifyingDays_5.UseVisualStyleBackColor = False
        Me._chkQualifyingDays_4.BackColor = System.Drawing.SystemColors.Control
        Me._chkQualifyingDays_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkQualifyingDays_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkQualifyingDays_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQualifyingDays.SetIndex(Me._chkQualifyingDays_4, CType(4, Short))
        Me._chkQualifyingDays_4.Location = New System.Drawing.Point(192, 16)
        Me._chkQualifyingDays_4.Name = "_chkQualifyingDays_4"
        Me._chkQualifyingDays_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkQualifyingDays_4.Size = New System.Drawing.Size(17, 17)
        Me._chkQualifyingDays_4.TabIndex = 56
        Me._chkQualifyingDays_4.Text = "Check5"
        Me._chkQualifyingDays_4.UseVisualStyleBackColor = False
        Me._chkQualifyingDays_3.BackColor = System.Drawing.SystemColors.Control
        Me._chkQualifyingDays_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkQualifyingDays_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkQualifyingDays_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQualifyingDays.SetIndex(Me._chkQualifyingDays_3, CType(3, Short))
        Me._chkQualifyingDays_3.Location = New System.Drawing.Point(160, 16)
        Me._chkQualifyingDays_3.Name = "_chkQualifyingDays_3"
        Me._chkQualifyingDays_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkQualifyingDays_3.Size = New System.Drawing.Size(17, 17)
        Me._chkQualifyingDays_3.TabIndex = 55
        Me._chkQualifyingDays_3.Text = "Check4"
        Me._chkQualifyingDays_3.UseVisualStyleBackColor = False
        Me._chkQualifyingDays_2.BackColor = System.Drawing.SystemColors.Control
        Me._chkQualifyingDays_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkQualifyingDays_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkQualifyingDays_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQualifyingDays.SetIndex(Me._chkQualifyingDays_2, CType(2, Short))
        Me._chkQualifyingDays_2.Location = New System.Drawing.Point(128, 16)
        Me._chkQualifyingDays_2.Name = "_chkQualifyingDays_2"
        Me._chkQualifyingDays_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkQualifyingDays_2.Size = New System.Drawing.Size(17, 17)
        Me._chkQualifyingDays_2.TabIndex = 54
        Me._chkQualifyingDays_2.Text = "Check3"
        Me._chkQualifyingDays_2.UseVisualStyleBackColor = False
        Me._chkQualifyingDays_1.BackColor = System.Drawing.SystemColors.Control
        Me._chkQualifyingDays_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkQualifyingDays_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkQualifyingDays_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQualifyingDays.SetIndex(Me._chkQualifyingDays_1, CType(1, Short))
        Me._chkQualifyingDays_1.Location = New System.Drawing.Point(96, 16)
        Me._chkQualifyingDays_1.Name = "_chkQualifyingDays_1"
        Me._chkQualifyingDays_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkQualifyingDays_1.Size = New System.Drawing.Size(17, 17)
        Me._chkQualifyingDays_1.TabIndex = 53
        Me._chkQualifyingDays_1.Text = "Check2"
        Me._chkQualifyingDays_1.UseVisualStyleBackColor = False
        Me._chkQualifyingDays_0.BackColor = System.Drawing.SystemColors.Control
        Me._chkQualifyingDays_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkQualifyingDays_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkQualifyingDays_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQualifyingDays.SetIndex(Me._chkQualifyingDays_0, CType(0, Short))
        Me._chkQualifyingDays_0.Location = New System.Drawing.Point(64, 16)
        Me._chkQualifyingDays_0.Name = "_chkQualifyingDays_0"
        Me._chkQualifyingDays_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkQualifyingDays_0.Size = New System.Drawing.Size(17, 17)
        Me._chkQualifyingDays_0.TabIndex = 52
        Me._chkQualifyingDays_0.Text = "Check1"
        Me._chkQualifyingDays_0.UseVisualStyleBackColor = False
        Me._lblQualifyingDays_6.BackColor = System.Drawing.SystemColors.Control
        Me._lblQualifyingDays_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblQualifyingDays_6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblQualifyingDays_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblQualifyingDays.SetIndex(Me._lblQualifyingDays_6, CType(6, Short))
        Me._lblQualifyingDays_6.Location = New System.Drawing.Point(256, 0)
        Me._lblQualifyingDays_6.Name = "_lblQualifyingDays_6"
        Me._lblQualifyingDays_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblQualifyingDays_6.Size = New System.Drawing.Size(33, 17)
        Me._lblQualifyingDays_6.TabIndex = 221
        Me._lblQualifyingDays_6.Text = "Sat"
        Me._lblQualifyingDays_5.BackColor = System.Drawing.SystemColors.Control
        Me._lblQualifyingDays_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblQualifyingDays_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblQualifyingDays_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblQualifyingDays.SetIndex(Me._lblQualifyingDays_5, CType(5, Short))
        Me._lblQualifyingDays_5.Location = New System.Drawing.Point(224, 0)
        Me._lblQualifyingDays_5.Name = "_lblQualifyingDays_5"
        Me._lblQualifyingDays_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblQualifyingDays_5.Size = New System.Drawing.Size(33, 25)
        Me._lblQualifyingDays_5.TabIndex = 220
        Me._lblQualifyingDays_5.Text = "Fri"
        Me._lblQualifyingDays_4.BackColor = System.Drawing.SystemColors.Control
        Me._lblQualifyingDays_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblQualifyingDays_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblQualifyingDays_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblQualifyingDays.SetIndex(Me._lblQualifyingDays_4, CType(4, Short))
        Me._lblQualifyingDays_4.Location = New System.Drawing.Point(184, 0)
        Me._lblQualifyingDays_4.Name = "_lblQualifyingDays_4"
        Me._lblQualifyingDays_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblQualifyingDays_4.Size = New System.Drawing.Size(25, 17)
        Me._lblQualifyingDays_4.TabIndex = 219
        Me._lblQualifyingDays_4.Text = "Thu"
        Me._lblQualifyingDays_3.BackColor = System.Drawing.SystemColors.Control
        Me._lblQualifyingDays_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblQualifyingDays_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblQualifyingDays_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblQualifyingDays.SetIndex(Me._lblQualifyingDays_3, CType(3, Short))
        Me._lblQualifyingDays_3.Location = New System.Drawing.Point(152, 0)
        Me._lblQualifyingDays_3.Name = "_lblQualifyingDays_3"
        Me._lblQualifyingDays_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblQualifyingDays_3.Size = New System.Drawing.Size(33, 17)
        Me._lblQualifyingDays_3.TabIndex = 218
        Me._lblQualifyingDays_3.Text = "Wed"
        Me._lblQualifyingDays_2.BackColor = System.Drawing.SystemColors.Control
        Me._lblQualifyingDays_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblQualifyingDays_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblQualifyingDays_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblQualifyingDays.SetIndex(Me._lblQualifyingDays_2, CType(2, Short))
        Me._lblQualifyingDays_2.Location = New System.Drawing.Point(120, 0)
        Me._lblQualifyingDays_2.Name = "_lblQualifyingDays_2"
        Me._lblQualifyingDays_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblQualifyingDays_2.Size = New System.Drawing.Size(25, 17)
        Me._lblQualifyingDays_2.TabIndex = 217
        Me._lblQualifyingDays_2.Text = "Tue"
        Me._lblQualifyingDays_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblQualifyingDays_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblQualifyingDays_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblQualifyingDays_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblQualifyingDays.SetIndex(Me._lblQualifyingDays_0, CType(0, Short))
        Me._lblQualifyingDays_0.Location = New System.Drawing.Point(56, 0)
        Me._lblQualifyingDays_0.Name = "_lblQualifyingDays_0"
        Me._lblQualifyingDays_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblQualifyingDays_0.Size = New System.Drawing.Size(25, 17)
        Me._lblQualifyingDays_0.TabIndex = 216
        Me._lblQualifyingDays_0.Text = "Sun"
        Me._lblQualifyingDays_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblQualifyingDays_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblQualifyingDays_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblQualifyingDays_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblQualifyingDays.SetIndex(Me._lblQualifyingDays_1, CType(1, Short))
        Me._lblQualifyingDays_1.Location = New System.Drawing.Point(88, 0)
        Me._lblQualifyingDays_1.Name = "_lblQualifyingDays_1"
        Me._lblQualifyingDays_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblQualifyingDays_1.Size = New System.Drawing.Size(25, 17)
        Me._lblQualifyingDays_1.TabIndex = 215
        Me._lblQualifyingDays_1.Text = "Mon"
        Me._lblFormLabel_45.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_45.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_45.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_45.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_45, CType(45, Short))
        Me._lblFormLabel_45.Location = New System.Drawing.Point(0, 0)
        Me._lblFormLabel_45.Name = "_lblFormLabel_45"
        Me._lblFormLabel_45.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_45.Size = New System.Drawing.Size(mlng_MALE_RETIRING_AGE, 33)
        Me._lblFormLabel_45.TabIndex = 214
        Me._lblFormLabel_45.Text = "Qualifying Days:"
        Me.fraSSP.BackColor = System.Drawing.SystemColors.Control
        Me.fraSSP.Controls.Add(Me.fraBasicPayAdjustmment)
        Me.fraSSP.Controls.Add(Me.txtSSPPaid)
        Me.fraSSP.Controls.Add(Me.txtQualifyingDays)
        Me.fraSSP.Controls.Add(Me.txtSSPValue)
        Me.fraSSP.Controls.Add(Me.chkDays)
        Me.fraSSP.Controls.Add(Me._lblFormLabel_20)
        Me.fraSSP.Controls.Add(Me._lblFormLabel_15)
        Me.fraSSP.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraSSP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraSSP.Location = New System.Drawing.Point(288, 116)
        Me.fraSSP.Name = "fraSSP"
        Me.fraSSP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraSSP.Size = New System.Drawing.Size(33, 17)
        Me.fraSSP.TabIndex = 83
        Me.fraSSP.TabStop = False
        Me.fraSSP.Text = "SSP"
        Me.fraBasicPayAdjustmment.BackColor = System.Drawing.SystemColors.Control
        Me.fraBasicPayAdjustmment.Controls.Add(Me.txtNewBasic)
        Me.fraBasicPayAdjustmment.Controls.Add(Me._lblFormLabel_12)
        Me.fraBasicPayAdjustmment.Cursor = System.Windows.Forms.Cursors.Default
        Me.fraBasicPayAdjustmment.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraBasicPayAdjustmment.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraBasicPayAdjustmment.Location = New System.Drawing.Point(152, 104)
        Me.fraBasicPayAdjustmment.Name = "fraBasicPayAdjustmment"
        Me.fraBasicPayAdjustmment.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraBasicPayAdjustmment.Size = New System.Drawing.Size(209, 121)
        Me.fraBasicPayAdjustmment.TabIndex = 84
        Me.fraBasicPayAdjustmment.Text = "Basic Pay Adjustment"
        Me.txtNewBasic.AcceptsReturn = True
        Me.txtNewBasic.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtNewBasic.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNewBasic.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNewBasic.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNewBasic.Location = New System.Drawing.Point(72, 80)
        Me.txtNewBasic.MaxLength = 0
        Me.txtNewBasic.Multiline = True
        Me.txtNewBasic.Name = "txtNewBasic"
        Me.txtNewBasic.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNewBasic.Size = New System.Drawing.Size(137, 20)
        Me.txtNewBasic.TabIndex = 72
        Me.txtNewBasic.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._lblFormLabel_12.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_12.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_12.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_12, CType(12, Short))
        Me._lblFormLabel_12.Location = New System.Drawing.Point(16, 83)
        Me._lblFormLabel_12.Name = "_lblFormLabel_12"
        Me._lblFormLabel_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_12.Size = New System.Drawing.Size(57, 20)
        Me._lblFormLabel_12.TabIndex = 85
        Me._lblFormLabel_12.Text = "Basic Pay"
        Me.txtSSPPaid.AcceptsReturn = True
        Me.txtSSPPaid.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtSSPPaid.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSSPPaid.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSSPPaid.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtSSPPaid.Location = New System.Drawing.Point(16, 107)
        Me.txtSSPPaid.MaxLength = 0
        Me.txtSSPPaid.Multiline = True
        Me.txtSSPPaid.Name = "txtSSPPaid"
        Me.txtSSPPaid.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSSPPaid.Size = New System.Drawing.Size(113, 20)
        Me.txtSSPPaid.TabIndex = 71
        Me.txtSSPPaid.TabStop = False
        Me.txtSSPPaid.Text = "Text1"
        Me.txtSSPPaid.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtQualifyingDays.AcceptsReturn = True
        Me.txtQualifyingDays.BackColor = System.Drawing.SystemColors.Window
        Me.txtQualifyingDays.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtQualifyingDays.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQualifyingDays.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtQualifyingDays.Location = New System.Drawing.Point(80, 64)
        Me.txtQualifyingDays.MaxLength = 2
        Me.txtQualifyingDays.Multiline = True
        Me.txtQualifyingDays.Name = "txtQualifyingDays"
        Me.txtQualifyingDays.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtQualifyingDays.Size = New System.Drawing.Size(25, 20)
        Me.txtQualifyingDays.TabIndex = 70
        Me.txtQualifyingDays.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtSSPValue.AcceptsReturn = True
        Me.txtSSPValue.BackColor = System.Drawing.SystemColors.Window
        Me.txtSSPValue.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSSPValue.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSSPValue.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSSPValue.Location = New System.Drawing.Point(16, 32)
        Me.txtSSPValue.MaxLength = 10
        Me.txtSSPValue.Multiline = True
        Me.txtSSPValue.Name = "txtSSPValue"
        Me.txtSSPValue.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSSPValue.Size = New System.Drawing.Size(113, 20)
        Me.txtSSPValue.TabIndex = 69
        Me.txtSSPValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chkDays.BackColor = System.Drawing.SystemColors.Control
        Me.chkDays.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkDays.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDays.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDays.Location = New System.Drawing.Point(200, 16)
        Me.chkDays.Name = "chkDays"
        Me.chkDays.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkDays.Size = New System.Drawing.Size(mlng_MALE_RETIRING_AGE, 20)
        Me.chkDays.TabIndex = 68
        Me.chkDays.Text = "Days?"
        Me.chkDays.UseVisualStyleBackColor = False
        Me._lblFormLabel_20.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_20.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_20.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_20, CType(20, Short))
        Me._lblFormLabel_20.Location = New System.Drawing.Point(16, 56)
        Me._lblFormLabel_20.Name = "_lblFormLabel_20"
        Me._lblFormLabel_20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_20.Size = New System.Drawing.Size(mlng_MALE_RETIRING_AGE, 33)
        Me._lblFormLabel_20.TabIndex = 87
        Me._lblFormLabel_20.Text = "Qualifying Days"
        Me._lblFormLabel_15.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_15.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_15.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_15, CType(15, Short))
        Me._lblFormLabel_15.Location = New System.Drawing.Point(8, 24)
        Me._lblFormLabel_15.Name = "_lblFormLabel_15"
        Me._lblFormLabel_15.RightToLeft = System.Windows.Forms.RightToLeft.No
    End Sub

End Class
