Imports System.Windows.Forms

Partial Class frmTaxRates
	Inherits System.Windows.Forms.Form
    
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart15()

        Me.fraNMWOctober.Controls.Add(Me.lbl25Plus1Oct)
        Me.fraNMWOctober.Controls.Add(Me.Label8)
        Me.fraNMWOctober.Controls.Add(Me.lblNMWApprenticePostOct)
        Me.fraNMWOctober.Controls.Add(Me._lblNMW1Oct_2)
        Me.fraNMWOctober.Controls.Add(Me._lblNMW1Oct_1)
        Me.fraNMWOctober.Controls.Add(Me._lblNMW1Oct_0)
        Me.fraNMWOctober.Controls.Add(Me.lblNMW3)
        Me.fraNMWOctober.Controls.Add(Me.lblNMW2)
        Me.fraNMWOctober.Controls.Add(Me.lblNMW1)
        Me.fraNMWOctober.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraNMWOctober.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraNMWOctober.Location = New System.Drawing.Point(232, 51)
        Me.fraNMWOctober.Name = "fraNMWOctober"
        Me.fraNMWOctober.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraNMWOctober.Size = New System.Drawing.Size(169, 203)
        Me.fraNMWOctober.TabIndex = 368
        Me.fraNMWOctober.TabStop = False
        Me.fraNMWOctober.Text = "From 1st October"
        '
        'lblNLW1Oct
        '
        Me.lblNLW1Oct.BackColor = System.Drawing.SystemColors.Info
        Me.lblNLW1Oct.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblNLW1Oct.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNLW1Oct.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNLW1Oct.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNLW1Oct.Location = New System.Drawing.Point(80, 33)
        Me.lblNLW1Oct.Name = "lblNLW1Oct"
        Me.lblNLW1Oct.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNLW1Oct.Size = New System.Drawing.Size(73, 17)
        Me.lblNLW1Oct.TabIndex = 384
        Me.lblNLW1Oct.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbl25Plus1Oct
        '
        Me.lbl25Plus1Oct.BackColor = System.Drawing.SystemColors.Control
        Me.lbl25Plus1Oct.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl25Plus1Oct.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl25Plus1Oct.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl25Plus1Oct.Location = New System.Drawing.Point(8, 32)
        Me.lbl25Plus1Oct.Name = "lbl25Plus1Oct"
        Me.lbl25Plus1Oct.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl25Plus1Oct.Size = New System.Drawing.Size(73, 25)
        Me.lbl25Plus1Oct.TabIndex = 383
        Me.lbl25Plus1Oct.Text = "25 and older"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(8, 164)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(66, 25)
        Me.Label8.TabIndex = 382
        Me.Label8.Text = "Apprentice"
        '
        'lblNMWApprenticePostOct
        '
        Me.lblNMWApprenticePostOct.BackColor = System.Drawing.SystemColors.Info
        Me.lblNMWApprenticePostOct.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblNMWApprenticePostOct.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNMWApprenticePostOct.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNMWApprenticePostOct.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNMWApprenticePostOct.Location = New System.Drawing.Point(80, 164)
        Me.lblNMWApprenticePostOct.Name = "lblNMWApprenticePostOct"
        Me.lblNMWApprenticePostOct.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNMWApprenticePostOct.Size = New System.Drawing.Size(73, 17)
        Me.lblNMWApprenticePostOct.TabIndex = 381
        Me.lblNMWApprenticePostOct.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblNMW1Oct_2
        '
        Me._lblNMW1Oct_2.BackColor = System.Drawing.SystemColors.Info
        Me._lblNMW1Oct_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblNMW1Oct_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblNMW1Oct_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblNMW1Oct_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNMW1Oct.SetIndex(Me._lblNMW1Oct_2, CType(2, Short))
        Me._lblNMW1Oct_2.Location = New System.Drawing.Point(80, 131)
        Me._lblNMW1Oct_2.Name = "_lblNMW1Oct_2"
        Me._lblNMW1Oct_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblNMW1Oct_2.Size = New System.Drawing.Size(73, 17)
        Me._lblNMW1Oct_2.TabIndex = 380
        Me._lblNMW1Oct_2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblNMW1Oct_1
        '
        Me._lblNMW1Oct_1.BackColor = System.Drawing.SystemColors.Info
        Me._lblNMW1Oct_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblNMW1Oct_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblNMW1Oct_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblNMW1Oct_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNMW1Oct.SetIndex(Me._lblNMW1Oct_1, CType(1, Short))
        Me._lblNMW1Oct_1.Location = New System.Drawing.Point(80, 99)
        Me._lblNMW1Oct_1.Name = "_lblNMW1Oct_1"
        Me._lblNMW1Oct_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblNMW1Oct_1.Size = New System.Drawing.Size(73, 17)
        Me._lblNMW1Oct_1.TabIndex = 379
        Me._lblNMW1Oct_1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblNMW1Oct_0
        '
        Me._lblNMW1Oct_0.BackColor = System.Drawing.SystemColors.Info
        Me._lblNMW1Oct_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblNMW1Oct_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblNMW1Oct_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblNMW1Oct_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNMW1Oct.SetIndex(Me._lblNMW1Oct_0, CType(0, Short))
        Me._lblNMW1Oct_0.Location = New System.Drawing.Point(80, 67)
        Me._lblNMW1Oct_0.Name = "_lblNMW1Oct_0"
        Me._lblNMW1Oct_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblNMW1Oct_0.Size = New System.Drawing.Size(73, 17)
        Me._lblNMW1Oct_0.TabIndex = 378
        Me._lblNMW1Oct_0.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblNMW3
        '
        Me.lblNMW3.BackColor = System.Drawing.SystemColors.Control
        Me.lblNMW3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNMW3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNMW3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNMW3.Location = New System.Drawing.Point(8, 131)
        Me.lblNMW3.Name = "lblNMW3"
        Me.lblNMW3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNMW3.Size = New System.Drawing.Size(73, 25)
        Me.lblNMW3.TabIndex = 374
        Me.lblNMW3.Text = "Under 18"
        '
        'lblNMW2
        '
        Me.lblNMW2.BackColor = System.Drawing.SystemColors.Control
        Me.lblNMW2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNMW2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNMW2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNMW2.Location = New System.Drawing.Point(8, 99)
        Me.lblNMW2.Name = "lblNMW2"
        Me.lblNMW2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNMW2.Size = New System.Drawing.Size(73, 25)
        Me.lblNMW2.TabIndex = 373
        Me.lblNMW2.Text = "18 to 21"
        '
        'lblNMW1
        '
        Me.lblNMW1.BackColor = System.Drawing.SystemColors.Control
        Me.lblNMW1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNMW1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNMW1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNMW1.Location = New System.Drawing.Point(8, 67)
        Me.lblNMW1.Name = "lblNMW1"
        Me.lblNMW1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNMW1.Size = New System.Drawing.Size(73, 25)
        Me.lblNMW1.TabIndex = 372
        Me.lblNMW1.Text = "22 to 24"
        '
        'Frame7
        '
        Me.Frame7.BackColor = System.Drawing.SystemColors.Control
        Me.Frame7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Frame7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame7.Location = New System.Drawing.Point(8, 271)
        Me.Frame7.Name = "Frame7"
        Me.Frame7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame7.Size = New System.Drawing.Size(401, 121)
        Me.Frame7.TabIndex = 381
        '
        'tabWorkplacePensions
        '
        Me.tabWorkplacePensions.BackColor = System.Drawing.SystemColors.Control
        Me.tabWorkplacePensions.Controls.Add(Me.grpWorkPensions)
        Me.tabWorkplacePensions.Location = New System.Drawing.Point(4, 40)
        Me.tabWorkplacePensions.Name = "tabWorkplacePensions"
        Me.tabWorkplacePensions.Size = New System.Drawing.Size(606, 395)
        Me.tabWorkplacePensions.TabIndex = 11
        Me.tabWorkplacePensions.Text = "Pensions"
        '
        'grpWorkPensions
        '
        Me.grpWorkPensions.BackColor = System.Drawing.SystemColors.Control
        Me.grpWorkPensions.Controls.Add(Me.Label40)
        Me.grpWorkPensions.Controls.Add(Me.lblWPenAutoEnroleTrigBiannual)
        Me.grpWorkPensions.Controls.Add(Me.Label43)
        Me.grpWorkPensions.Controls.Add(Me.lblWPenAutoEnroleTrigQuarterly)
        Me.grpWorkPensions.Controls.Add(Me.Label45)
        Me.grpWorkPensions.Controls.Add(Me.lblWPenAutoEnroleTrig4Weekly)
        Me.grpWorkPensions.Controls.Add(Me.Label47)
        Me.grpWorkPensions.Controls.Add(Me.lblWPenAutoEnroleTrig2Weekly)
        Me.grpWorkPensions.Controls.Add(Me.Label49)
        Me.grpWorkPensions.Controls.Add(Me.lblWPenAutoEnroleTrigMonthly)
        Me.grpWorkPensions.Controls.Add(Me.Label53)
        Me.grpWorkPensions.Controls.Add(Me.lblWPenAutoEnroleTrigWeekly)
        Me.grpWorkPensions.Controls.Add(Me.Label57)
        Me.grpWorkPensions.Controls.Add(Me.lblWPenAutoEnroleTrigAnnual)
        Me.grpWorkPensions.Controls.Add(Me.Label21)
        Me.grpWorkPensions.Controls.Add(Me.lblWPenQEUETBiannual)
        Me.grpWorkPensions.Controls.Add(Me.Label23)
        Me.grpWorkPensions.Controls.Add(Me.lblWPenQEUETQuarterly)
        Me.grpWorkPensions.Controls.Add(Me.Label25)
        Me.grpWorkPensions.Controls.Add(Me.lblWPenQEUET4Weekly)
        Me.grpWorkPensions.Controls.Add(Me.Label27)
        Me.grpWorkPensions.Controls.Add(Me.lblWPenQEUET2Weekly)
        Me.grpWorkPensions.Controls.Add(Me.Label29)
        Me.grpWorkPensions.Controls.Add(Me.lblWPenQEUETMonthly)
        Me.grpWorkPensions.Controls.Add(Me.Label36)
        Me.grpWorkPensions.Controls.Add(Me.lblWPenQEUETWeekly)
        Me.grpWorkPensions.Controls.Add(Me.Label38)
        Me.grpWorkPensions.Controls.Add(Me.lblWPenQEUETAnnual)
        Me.grpWorkPensions.Controls.Add(Me.Label34)
        Me.grpWorkPensions.Controls.Add(Me.lblWPenQELETBiannual)
        Me.grpWorkPensions.Controls.Add(Me.Label32)
        Me.grpWorkPensions.Controls.Add(Me.lblWPenQELETQuarterly)
        Me.grpWorkPensions.Controls.Add(Me.Label31)
        Me.grpWorkPensions.Controls.Add(Me.lblWPenQELET4Weekly)
        Me.grpWorkPensions.Controls.Add(Me.Label41)
        Me.grpWorkPensions.Controls.Add(Me.Label19)
        Me.grpWorkPensions.Controls.Add(Me.Label16)
        Me.grpWorkPensions.Controls.Add(Me.Label9)
        Me.grpWorkPensions.Controls.Add(Me.Label7)
        Me.grpWorkPensions.Controls.Add(Me.Label5)
        Me.grpWorkPensions.Controls.Add(Me.Label50)
        Me.grpWorkPensions.Controls.Add(Me.lblWPenQELET2Weekly)
        Me.grpWorkPensions.Controls.Add(Me.Label54)
        Me.grpWorkPensions.Controls.Add(Me.lblWPenQELETMonthly)
        Me.grpWorkPensions.Controls.Add(Me.Label58)
        Me.grpWorkPensions.Controls.Add(Me.lblWPenQELETWeekly)
        Me.grpWorkPensions.Controls.Add(Me.Label62)
        Me.grpWorkPensions.Controls.Add(Me.lblWPenQELETAnnual)
        Me.grpWorkPensions.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpWorkPensions.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grpWorkPensions.Location = New System.Drawing.Point(15, 23)
        Me.grpWorkPensions.Name = "grpWorkPensions"
        Me.grpWorkPensions.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.grpWorkPensions.Size = New System.Drawing.Size(409, 354)
        Me.grpWorkPensions.TabIndex = 430
        Me.grpWorkPensions.TabStop = False
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(274, 270)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(48, 14)
        Me.Label40.TabIndex = 518
        Me.Label40.Text = "Biannual"
        '
        'lblWPenAutoEnroleTrigBiannual
        '
        Me.lblWPenAutoEnroleTrigBiannual.BackColor = System.Drawing.SystemColors.Info
        Me.lblWPenAutoEnroleTrigBiannual.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblWPenAutoEnroleTrigBiannual.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblWPenAutoEnroleTrigBiannual.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWPenAutoEnroleTrigBiannual.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWPenAutoEnroleTrigBiannual.Location = New System.Drawing.Point(326, 271)
        Me.lblWPenAutoEnroleTrigBiannual.Name = "lblWPenAutoEnroleTrigBiannual"
        Me.lblWPenAutoEnroleTrigBiannual.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblWPenAutoEnroleTrigBiannual.Size = New System.Drawing.Size(57, 17)
        Me.lblWPenAutoEnroleTrigBiannual.TabIndex = 517
        Me.lblWPenAutoEnroleTrigBiannual.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(274, 235)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(52, 14)
        Me.Label43.TabIndex = 516
        Me.Label43.Text = "Quarterly"
        '
        'lblWPenAutoEnroleTrigQuarterly
        '
        Me.lblWPenAutoEnroleTrigQuarterly.BackColor = System.Drawing.SystemColors.Info
        Me.lblWPenAutoEnroleTrigQuarterly.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblWPenAutoEnroleTrigQuarterly.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblWPenAutoEnroleTrigQuarterly.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWPenAutoEnroleTrigQuarterly.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWPenAutoEnroleTrigQuarterly.Location = New System.Drawing.Point(326, 236)
        Me.lblWPenAutoEnroleTrigQuarterly.Name = "lblWPenAutoEnroleTrigQuarterly"
        Me.lblWPenAutoEnroleTrigQuarterly.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblWPenAutoEnroleTrigQuarterly.Size = New System.Drawing.Size(57, 17)
        Me.lblWPenAutoEnroleTrigQuarterly.TabIndex = 515
        Me.lblWPenAutoEnroleTrigQuarterly.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(274, 203)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(51, 14)
        Me.Label45.TabIndex = 514
        Me.Label45.Text = "4 Weekly"
        '
        'lblWPenAutoEnroleTrig4Weekly
        '
        Me.lblWPenAutoEnroleTrig4Weekly.BackColor = System.Drawing.SystemColors.Info
        Me.lblWPenAutoEnroleTrig4Weekly.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblWPenAutoEnroleTrig4Weekly.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblWPenAutoEnroleTrig4Weekly.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWPenAutoEnroleTrig4Weekly.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWPenAutoEnroleTrig4Weekly.Location = New System.Drawing.Point(326, 204)
        Me.lblWPenAutoEnroleTrig4Weekly.Name = "lblWPenAutoEnroleTrig4Weekly"
        Me.lblWPenAutoEnroleTrig4Weekly.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblWPenAutoEnroleTrig4Weekly.Size = New System.Drawing.Size(57, 17)
        Me.lblWPenAutoEnroleTrig4Weekly.TabIndex = 513
        Me.lblWPenAutoEnroleTrig4Weekly.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label47
        '
        Me.Label47.BackColor = System.Drawing.SystemColors.Control
        Me.Label47.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label47.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label47.Location = New System.Drawing.Point(274, 172)
        Me.Label47.Name = "Label47"
        Me.Label47.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label47.Size = New System.Drawing.Size(51, 17)
        Me.Label47.TabIndex = 512
        Me.Label47.Text = "2 Weekly"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblWPenAutoEnroleTrig2Weekly
        '
        Me.lblWPenAutoEnroleTrig2Weekly.BackColor = System.Drawing.SystemColors.Info
        Me.lblWPenAutoEnroleTrig2Weekly.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblWPenAutoEnroleTrig2Weekly.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblWPenAutoEnroleTrig2Weekly.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWPenAutoEnroleTrig2Weekly.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWPenAutoEnroleTrig2Weekly.Location = New System.Drawing.Point(326, 172)
        Me.lblWPenAutoEnroleTrig2Weekly.Name = "lblWPenAutoEnroleTrig2Weekly"
        Me.lblWPenAutoEnroleTrig2Weekly.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblWPenAutoEnroleTrig2Weekly.Size = New System.Drawing.Size(57, 17)
        Me.lblWPenAutoEnroleTrig2Weekly.TabIndex = 511
        Me.lblWPenAutoEnroleTrig2Weekly.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label49
        '
        Me.Label49.BackColor = System.Drawing.SystemColors.Control
        Me.Label49.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label49.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label49.Location = New System.Drawing.Point(274, 140)
        Me.Label49.Name = "Label49"
        Me.Label49.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label49.Size = New System.Drawing.Size(45, 17)
        Me.Label49.TabIndex = 510
        Me.Label49.Text = "Monthly"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblWPenAutoEnroleTrigMonthly
        '
        Me.lblWPenAutoEnroleTrigMonthly.BackColor = System.Drawing.SystemColors.Info
        Me.lblWPenAutoEnroleTrigMonthly.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblWPenAutoEnroleTrigMonthly.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblWPenAutoEnroleTrigMonthly.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWPenAutoEnroleTrigMonthly.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWPenAutoEnroleTrigMonthly.Location = New System.Drawing.Point(326, 140)
        Me.lblWPenAutoEnroleTrigMonthly.Name = "lblWPenAutoEnroleTrigMonthly"
        Me.lblWPenAutoEnroleTrigMonthly.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblWPenAutoEnroleTrigMonthly.Size = New System.Drawing.Size(57, 17)
        Me.lblWPenAutoEnroleTrigMonthly.TabIndex = 509
        Me.lblWPenAutoEnroleTrigMonthly.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label53
        '
        Me.Label53.BackColor = System.Drawing.SystemColors.Control
        Me.Label53.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label53.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label53.Location = New System.Drawing.Point(276, 108)
        Me.Label53.Name = "Label53"
        Me.Label53.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label53.Size = New System.Drawing.Size(43, 17)
        Me.Label53.TabIndex = 508
        Me.Label53.Text = "Weekly"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblWPenAutoEnroleTrigWeekly
        '
        Me.lblWPenAutoEnroleTrigWeekly.BackColor = System.Drawing.SystemColors.Info
        Me.lblWPenAutoEnroleTrigWeekly.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblWPenAutoEnroleTrigWeekly.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblWPenAutoEnroleTrigWeekly.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWPenAutoEnroleTrigWeekly.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWPenAutoEnroleTrigWeekly.Location = New System.Drawing.Point(326, 108)
        Me.lblWPenAutoEnroleTrigWeekly.Name = "lblWPenAutoEnroleTrigWeekly"
        Me.lblWPenAutoEnroleTrigWeekly.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblWPenAutoEnroleTrigWeekly.Size = New System.Drawing.Size(57, 17)
        Me.lblWPenAutoEnroleTrigWeekly.TabIndex = 507
        Me.lblWPenAutoEnroleTrigWeekly.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label57
        '
        Me.Label57.BackColor = System.Drawing.Color.Transparent
        Me.Label57.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label57.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label57.Location = New System.Drawing.Point(278, 76)
        Me.Label57.Name = "Label57"
        Me.Label57.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label57.Size = New System.Drawing.Size(41, 17)
        Me.Label57.TabIndex = 506
        Me.Label57.Text = "Annual"
        Me.Label57.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblWPenAutoEnroleTrigAnnual
        '
        Me.lblWPenAutoEnroleTrigAnnual.BackColor = System.Drawing.SystemColors.Info
        Me.lblWPenAutoEnroleTrigAnnual.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblWPenAutoEnroleTrigAnnual.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblWPenAutoEnroleTrigAnnual.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWPenAutoEnroleTrigAnnual.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWPenAutoEnroleTrigAnnual.Location = New System.Drawing.Point(326, 76)
        Me.lblWPenAutoEnroleTrigAnnual.Name = "lblWPenAutoEnroleTrigAnnual"
        Me.lblWPenAutoEnroleTrigAnnual.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblWPenAutoEnroleTrigAnnual.Size = New System.Drawing.Size(57, 17)
        Me.lblWPenAutoEnroleTrigAnnual.TabIndex = 505
        Me.lblWPenAutoEnroleTrigAnnual.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(150, 270)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(48, 14)
        Me.Label21.TabIndex = 504
        Me.Label21.Text = "Biannual"
        '
        'lblWPenQEUETBiannual
        '
        Me.lblWPenQEUETBiannual.BackColor = System.Drawing.SystemColors.Info
        Me.lblWPenQEUETBiannual.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblWPenQEUETBiannual.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblWPenQEUETBiannual.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWPenQEUETBiannual.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWPenQEUETBiannual.Location = New System.Drawing.Point(202, 271)
        Me.lblWPenQEUETBiannual.Name = "lblWPenQEUETBiannual"
        Me.lblWPenQEUETBiannual.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblWPenQEUETBiannual.Size = New System.Drawing.Size(57, 17)
        Me.lblWPenQEUETBiannual.TabIndex = 503
        Me.lblWPenQEUETBiannual.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(150, 235)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(52, 14)
        Me.Label23.TabIndex = 502
        Me.Label23.Text = "Quarterly"
        '
        'lblWPenQEUETQuarterly
        '
        Me.lblWPenQEUETQuarterly.BackColor = System.Drawing.SystemColors.Info
        Me.lblWPenQEUETQuarterly.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblWPenQEUETQuarterly.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblWPenQEUETQuarterly.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWPenQEUETQuarterly.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWPenQEUETQuarterly.Location = New System.Drawing.Point(202, 236)
        Me.lblWPenQEUETQuarterly.Name = "lblWPenQEUETQuarterly"
        Me.lblWPenQEUETQuarterly.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblWPenQEUETQuarterly.Size = New System.Drawing.Size(57, 17)
        Me.lblWPenQEUETQuarterly.TabIndex = 501
        Me.lblWPenQEUETQuarterly.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(150, 203)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(51, 14)
        Me.Label25.TabIndex = 500
        Me.Label25.Text = "4 Weekly"
        '
        'lblWPenQEUET4Weekly
        '
        Me.lblWPenQEUET4Weekly.BackColor = System.Drawing.SystemColors.Info
        Me.lblWPenQEUET4Weekly.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblWPenQEUET4Weekly.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblWPenQEUET4Weekly.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWPenQEUET4Weekly.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWPenQEUET4Weekly.Location = New System.Drawing.Point(202, 204)
        Me.lblWPenQEUET4Weekly.Name = "lblWPenQEUET4Weekly"
        Me.lblWPenQEUET4Weekly.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblWPenQEUET4Weekly.Size = New System.Drawing.Size(57, 17)
        Me.lblWPenQEUET4Weekly.TabIndex = 499
        Me.lblWPenQEUET4Weekly.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.SystemColors.Control
        Me.Label27.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label27.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.Location = New System.Drawing.Point(150, 172)
        Me.Label27.Name = "Label27"
        Me.Label27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label27.Size = New System.Drawing.Size(51, 17)
        Me.Label27.TabIndex = 498
        Me.Label27.Text = "2 Weekly"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblWPenQEUET2Weekly
        '
        Me.lblWPenQEUET2Weekly.BackColor = System.Drawing.SystemColors.Info
        Me.lblWPenQEUET2Weekly.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblWPenQEUET2Weekly.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblWPenQEUET2Weekly.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWPenQEUET2Weekly.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWPenQEUET2Weekly.Location = New System.Drawing.Point(202, 172)
        Me.lblWPenQEUET2Weekly.Name = "lblWPenQEUET2Weekly"
        Me.lblWPenQEUET2Weekly.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblWPenQEUET2Weekly.Size = New System.Drawing.Size(57, 17)
        Me.lblWPenQEUET2Weekly.TabIndex = 497
        Me.lblWPenQEUET2Weekly.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.SystemColors.Control
        Me.Label29.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label29.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label29.Location = New System.Drawing.Point(150, 140)
        Me.Label29.Name = "Label29"
        Me.Label29.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label29.Size = New System.Drawing.Size(45, 17)
        Me.Label29.TabIndex = 496
        Me.Label29.Text = "Monthly"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblWPenQEUETMonthly
        '
        Me.lblWPenQEUETMonthly.BackColor = System.Drawing.SystemColors.Info
        Me.lblWPenQEUETMonthly.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblWPenQEUETMonthly.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblWPenQEUETMonthly.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWPenQEUETMonthly.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWPenQEUETMonthly.Location = New System.Drawing.Point(202, 140)
        Me.lblWPenQEUETMonthly.Name = "lblWPenQEUETMonthly"
        Me.lblWPenQEUETMonthly.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblWPenQEUETMonthly.Size = New System.Drawing.Size(57, 17)
        Me.lblWPenQEUETMonthly.TabIndex = 495
        Me.lblWPenQEUETMonthly.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label36
        '
        Me.Label36.BackColor = System.Drawing.SystemColors.Control
        Me.Label36.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label36.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label36.Location = New System.Drawing.Point(152, 108)
        Me.Label36.Name = "Label36"
        Me.Label36.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label36.Size = New System.Drawing.Size(43, 17)
        Me.Label36.TabIndex = 494
        Me.Label36.Text = "Weekly"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblWPenQEUETWeekly
        '
        Me.lblWPenQEUETWeekly.BackColor = System.Drawing.SystemColors.Info
        Me.lblWPenQEUETWeekly.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblWPenQEUETWeekly.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblWPenQEUETWeekly.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWPenQEUETWeekly.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWPenQEUETWeekly.Location = New System.Drawing.Point(202, 108)
        Me.lblWPenQEUETWeekly.Name = "lblWPenQEUETWeekly"
        Me.lblWPenQEUETWeekly.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblWPenQEUETWeekly.Size = New System.Drawing.Size(57, 17)
        Me.lblWPenQEUETWeekly.TabIndex = 493
        Me.lblWPenQEUETWeekly.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label38
        '
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label38.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label38.Location = New System.Drawing.Point(154, 76)
        Me.Label38.Name = "Label38"
        Me.Label38.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label38.Size = New System.Drawing.Size(41, 17)
        Me.Label38.TabIndex = 492
        Me.Label38.Text = "Annual"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblWPenQEUETAnnual
        '
        Me.lblWPenQEUETAnnual.BackColor = System.Drawing.SystemColors.Info
        Me.lblWPenQEUETAnnual.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblWPenQEUETAnnual.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblWPenQEUETAnnual.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWPenQEUETAnnual.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWPenQEUETAnnual.Location = New System.Drawing.Point(202, 76)
        Me.lblWPenQEUETAnnual.Name = "lblWPenQEUETAnnual"
        Me.lblWPenQEUETAnnual.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblWPenQEUETAnnual.Size = New System.Drawing.Size(57, 17)
        Me.lblWPenQEUETAnnual.TabIndex = 491
        Me.lblWPenQEUETAnnual.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(12, 270)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(48, 14)
        Me.Label34.TabIndex = 490
        Me.Label34.Text = "Biannual"
        '
        'lblWPenQELETBiannual
        '
        Me.lblWPenQELETBiannual.BackColor = System.Drawing.SystemColors.Info
        Me.lblWPenQELETBiannual.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblWPenQELETBiannual.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblWPenQELETBiannual.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWPenQELETBiannual.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWPenQELETBiannual.Location = New System.Drawing.Point(64, 271)
        Me.lblWPenQELETBiannual.Name = "lblWPenQELETBiannual"
        Me.lblWPenQELETBiannual.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblWPenQELETBiannual.Size = New System.Drawing.Size(57, 17)
        Me.lblWPenQELETBiannual.TabIndex = 489
        Me.lblWPenQELETBiannual.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(12, 235)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(52, 14)
        Me.Label32.TabIndex = 488
        Me.Label32.Text = "Quarterly"
        '
        'lblWPenQELETQuarterly
        '
        Me.lblWPenQELETQuarterly.BackColor = System.Drawing.SystemColors.Info
        Me.lblWPenQELETQuarterly.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblWPenQELETQuarterly.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblWPenQELETQuarterly.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWPenQELETQuarterly.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWPenQELETQuarterly.Location = New System.Drawing.Point(64, 236)
        Me.lblWPenQELETQuarterly.Name = "lblWPenQELETQuarterly"
        Me.lblWPenQELETQuarterly.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblWPenQELETQuarterly.Size = New System.Drawing.Size(57, 17)
        Me.lblWPenQELETQuarterly.TabIndex = 487
        Me.lblWPenQELETQuarterly.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(12, 203)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(51, 14)
        Me.Label31.TabIndex = 486
        Me.Label31.Text = "4 Weekly"
        '
        'lblWPenQELET4Weekly
        '
        Me.lblWPenQELET4Weekly.BackColor = System.Drawing.SystemColors.Info
        Me.lblWPenQELET4Weekly.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblWPenQELET4Weekly.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblWPenQELET4Weekly.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWPenQELET4Weekly.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWPenQELET4Weekly.Location = New System.Drawing.Point(64, 204)
        Me.lblWPenQELET4Weekly.Name = "lblWPenQELET4Weekly"
        Me.lblWPenQELET4Weekly.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblWPenQELET4Weekly.Size = New System.Drawing.Size(57, 17)
        Me.lblWPenQELET4Weekly.TabIndex = 485
        Me.lblWPenQELET4Weekly.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(323, 48)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(41, 14)
        Me.Label41.TabIndex = 484
        Me.Label41.Text = "Trigger"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(323, 31)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(60, 14)
        Me.Label19.TabIndex = 483
        Me.Label19.Text = "Enrolement"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(323, 16)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(55, 14)
        Me.Label16.TabIndex = 482
        Me.Label16.Text = "Automatic"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(179, 46)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(87, 14)
        Me.Label9.TabIndex = 481
        Me.Label9.Text = "Upper Threshold"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(20, 46)

    End Sub

End Class
