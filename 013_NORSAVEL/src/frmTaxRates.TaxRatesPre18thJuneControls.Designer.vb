Partial Class frmTaxRates
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart2()
		Me.GroupBox2.Controls.Add(_lblSCRate_3)
		Me.GroupBox2.Controls.Add(_lblFormLabel_12)
		Me.GroupBox2.Controls.Add(_lblRebLimit_0)
		Me.GroupBox2.Controls.Add(_lblGpointer_0)
		Me.GroupBox2.Controls.Add(_lblFormLabel_10)
		Me.GroupBox2.Controls.Add(_lblMaxrate_0)
		Me.GroupBox2.Controls.Add(_lblFormLabel_11)
		Me.GroupBox2.Controls.Add(_lblFormLabel_19)
		Me.GroupBox2.Controls.Add(_lblFormLabel_18)
		Me.GroupBox2.Controls.Add(_lblFormLabel_9)
		Me.GroupBox2.Controls.Add(_lblSCRate_0)
		Me.GroupBox2.Controls.Add(_lblFormLabel_31)
		Me.GroupBox2.Controls.Add(_lblETaxCode_0)
		Me.GroupBox2.Location = New System.Drawing.Point(8, 220)
		Me.GroupBox2.Name = "GroupBox2"
		Me.GroupBox2.Size = New System.Drawing.Size(565, 172)
		Me.GroupBox2.TabIndex = 320
		Me.GroupBox2.TabStop = False
		Me._lblFormLabel_139.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_139.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_139.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_139.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblFormLabel_139.Location = New System.Drawing.Point(240, 70)
		Me._lblFormLabel_139.Name = "_lblFormLabel_139"
		Me._lblFormLabel_139.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_139.Size = New System.Drawing.Size(17, 17)
		Me._lblFormLabel_139.TabIndex = 379
		Me._lblFormLabel_139.Text = "%"
		Me._lblFormLabel_138.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_138.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_138.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_138.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblFormLabel_138.Location = New System.Drawing.Point(32, 67)
		Me._lblFormLabel_138.Name = "_lblFormLabel_138"
		Me._lblFormLabel_138.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_138.Size = New System.Drawing.Size(153, 17)
		Me._lblFormLabel_138.TabIndex = 378
		Me._lblFormLabel_138.Text = "Sub-contractor Higher Rate"
		Me._lblFormLabel_138.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblSCRate_3.BackColor = System.Drawing.SystemColors.Info
		Me._lblSCRate_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblSCRate_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblSCRate_3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblSCRate_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblSCRate_3.Location = New System.Drawing.Point(192, 66)
		Me._lblSCRate_3.Name = "_lblSCRate_3"
		Me._lblSCRate_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblSCRate_3.Size = New System.Drawing.Size(41, 17)
		Me._lblSCRate_3.TabIndex = 377
		Me._lblSCRate_3.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblFormLabel_12.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_12.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_12.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_12.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblFormLabel_12.Location = New System.Drawing.Point(64, 142)
		Me._lblFormLabel_12.Name = "_lblFormLabel_12"
		Me._lblFormLabel_12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_12.Size = New System.Drawing.Size(121, 17)
		Me._lblFormLabel_12.TabIndex = 376
		Me._lblFormLabel_12.Text = "Tax Rebate Limit"
		Me._lblFormLabel_12.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblRebLimit_0.BackColor = System.Drawing.SystemColors.Info
		Me._lblRebLimit_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblRebLimit_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblRebLimit_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblRebLimit_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblRebLimit_0.Location = New System.Drawing.Point(192, 141)
		Me._lblRebLimit_0.Name = "_lblRebLimit_0"
		Me._lblRebLimit_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblRebLimit_0.Size = New System.Drawing.Size(41, 17)
		Me._lblRebLimit_0.TabIndex = 375
		Me._lblRebLimit_0.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblGpointer_0.BackColor = System.Drawing.SystemColors.Info
		Me._lblGpointer_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblGpointer_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblGpointer_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblGpointer_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblGpointer_0.Location = New System.Drawing.Point(192, 91)
		Me._lblGpointer_0.Name = "_lblGpointer_0"
		Me._lblGpointer_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblGpointer_0.Size = New System.Drawing.Size(41, 17)
		Me._lblGpointer_0.TabIndex = 374
		Me._lblGpointer_0.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblFormLabel_10.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_10.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_10.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_10.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblFormLabel_10.Location = New System.Drawing.Point(32, 92)
		Me._lblFormLabel_10.Name = "_lblFormLabel_10"
		Me._lblFormLabel_10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_10.Size = New System.Drawing.Size(153, 17)
		Me._lblFormLabel_10.TabIndex = 373
		Me._lblFormLabel_10.Text = "Basic Rate Pointer"
		Me._lblFormLabel_10.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblMaxrate_0.BackColor = System.Drawing.SystemColors.Info
		Me._lblMaxrate_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblMaxrate_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblMaxrate_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblMaxrate_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblMaxrate_0.Location = New System.Drawing.Point(192, 116)
		Me._lblMaxrate_0.Name = "_lblMaxrate_0"
		Me._lblMaxrate_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblMaxrate_0.Size = New System.Drawing.Size(41, 17)
		Me._lblMaxrate_0.TabIndex = 372
		Me._lblMaxrate_0.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblFormLabel_11.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_11.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_11.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_11.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblFormLabel_11.Location = New System.Drawing.Point(24, 117)
		Me._lblFormLabel_11.Name = "_lblFormLabel_11"
		Me._lblFormLabel_11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_11.Size = New System.Drawing.Size(161, 17)
		Me._lblFormLabel_11.TabIndex = 371
		Me._lblFormLabel_11.Text = "Overriding Regulatory Limit"
		Me._lblFormLabel_11.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblFormLabel_19.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_19.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_19.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_19.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblFormLabel_19.Location = New System.Drawing.Point(240, 118)
		Me._lblFormLabel_19.Name = "_lblFormLabel_19"
		Me._lblFormLabel_19.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_19.Size = New System.Drawing.Size(17, 17)
		Me._lblFormLabel_19.TabIndex = 370
		Me._lblFormLabel_19.Text = "%"
		Me._lblFormLabel_18.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_18.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_18.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_18.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblFormLabel_18.Location = New System.Drawing.Point(240, 46)
		Me._lblFormLabel_18.Name = "_lblFormLabel_18"
		Me._lblFormLabel_18.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_18.Size = New System.Drawing.Size(17, 17)
		Me._lblFormLabel_18.TabIndex = 369
		Me._lblFormLabel_18.Text = "%"
		Me._lblFormLabel_9.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_9.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_9.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_9.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblFormLabel_9.Location = New System.Drawing.Point(32, 42)
		Me._lblFormLabel_9.Name = "_lblFormLabel_9"
		Me._lblFormLabel_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_9.Size = New System.Drawing.Size(153, 17)
		Me._lblFormLabel_9.TabIndex = 368
		Me._lblFormLabel_9.Text = "Sub-contractor Net Rate"
		Me._lblFormLabel_9.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblSCRate_0.BackColor = System.Drawing.SystemColors.Info
		Me._lblSCRate_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblSCRate_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblSCRate_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblSCRate_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblSCRate_0.Location = New System.Drawing.Point(192, 41)
		Me._lblSCRate_0.Name = "_lblSCRate_0"
		Me._lblSCRate_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblSCRate_0.Size = New System.Drawing.Size(41, 17)
		Me._lblSCRate_0.TabIndex = 367
		Me._lblSCRate_0.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblFormLabel_31.BackColor = System.Drawing.Color.Transparent
		Me._lblFormLabel_31.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_31.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_31.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblFormLabel_31.Location = New System.Drawing.Point(59, 17)
		Me._lblFormLabel_31.Name = "_lblFormLabel_31"
		Me._lblFormLabel_31.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_31.Size = New System.Drawing.Size(126, 17)
		Me._lblFormLabel_31.TabIndex = 321
		Me._lblFormLabel_31.Text = "Emergency Tax Code"
		Me._lblFormLabel_31.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me._lblETaxCode_0.BackColor = System.Drawing.SystemColors.Info
		Me._lblETaxCode_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblETaxCode_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblETaxCode_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblETaxCode_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblETaxCode_0.Location = New System.Drawing.Point(192, 16)
		Me._lblETaxCode_0.Name = "_lblETaxCode_0"
		Me._lblETaxCode_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblETaxCode_0.Size = New System.Drawing.Size(41, 17)
		Me._lblETaxCode_0.TabIndex = 320
		Me._lblETaxCode_0.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.GroupBox1.Controls.Add(Label42)
		Me.GroupBox1.Controls.Add(Label48)
		Me.GroupBox1.Controls.Add(Label52)
		Me.GroupBox1.Controls.Add(Label55)
		Me.GroupBox1.Controls.Add(Label56)
		Me.GroupBox1.Controls.Add(Label65)
		Me.GroupBox1.Controls.Add(Label66)
		Me.GroupBox1.Controls.Add(Label67)
		Me.GroupBox1.Controls.Add(_lblFormLabel_30)
		Me.GroupBox1.Controls.Add(_lblFormLabel_29)
		Me.GroupBox1.Controls.Add(_lblFormLabel_28)
		Me.GroupBox1.Controls.Add(_lblFormLabel_27)
		Me.GroupBox1.Controls.Add(_lblFormLabel_26)
		Me.GroupBox1.Controls.Add(_lblFormLabel_25)
		Me.GroupBox1.Controls.Add(_lblSTxRate_4)
		Me.GroupBox1.Controls.Add(_lblFormLabel_24)
		Me.GroupBox1.Controls.Add(_lblSTxRate_3)
		Me.GroupBox1.Controls.Add(_lblFormLabel_23)
		Me.GroupBox1.Controls.Add(_lblSTxRate_2)
		Me.GroupBox1.Controls.Add(_lblFormLabel_22)
		Me.GroupBox1.Controls.Add(_lblSTxRate_1)
		Me.GroupBox1.Controls.Add(_lblFormLabel_21)
		Me.GroupBox1.Controls.Add(_lblSTxRate_0)
		Me.GroupBox1.Location = New System.Drawing.Point(287, 20)
		Me.GroupBox1.Name = "GroupBox1"
		Me.GroupBox1.Size = New System.Drawing.Size(286, 193)
		Me.GroupBox1.TabIndex = 313
		Me.GroupBox1.TabStop = False
		Me.GroupBox1.Text = "Scottish Tax Rates"
		Me.Label42.BackColor = System.Drawing.SystemColors.Info
		Me.Label42.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Label42.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label42.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label42.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label42.Location = New System.Drawing.Point(67, 31)
		Me.Label42.Name = "Label42"
		Me.Label42.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label42.Size = New System.Drawing.Size(57, 17)
		Me.Label42.TabIndex = 398
		Me.Label42.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.Label48.BackColor = System.Drawing.Color.Transparent
		Me.Label48.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label48.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label48.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label48.Location = New System.Drawing.Point(19, 31)
		Me.Label48.Name = "Label48"
		Me.Label48.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label48.Size = New System.Drawing.Size(41, 17)
		Me.Label48.TabIndex = 397
		Me.Label48.Text = "Band 1"
		Me.Label48.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.Label52.BackColor = System.Drawing.SystemColors.Info
		Me.Label52.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Label52.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label52.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label52.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label52.Location = New System.Drawing.Point(67, 63)
		Me.Label52.Name = "Label52"
		Me.Label52.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label52.Size = New System.Drawing.Size(57, 17)
		Me.Label52.TabIndex = 396
		Me.Label52.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.Label55.BackColor = System.Drawing.SystemColors.Control
		Me.Label55.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label55.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label55.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label55.Location = New System.Drawing.Point(19, 63)
		Me.Label55.Name = "Label55"
		Me.Label55.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label55.Size = New System.Drawing.Size(41, 17)
		Me.Label55.TabIndex = 395
		Me.Label55.Text = "Band 2"
		Me.Label55.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.Label56.BackColor = System.Drawing.SystemColors.Info
		Me.Label56.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Label56.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label56.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label56.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label56.Location = New System.Drawing.Point(67, 95)
		Me.Label56.Name = "Label56"
		Me.Label56.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label56.Size = New System.Drawing.Size(57, 17)
		Me.Label56.TabIndex = 394
		Me.Label56.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.Label65.BackColor = System.Drawing.SystemColors.Control
		Me.Label65.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label65.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label65.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label65.Location = New System.Drawing.Point(19, 95)
		Me.Label65.Name = "Label65"
		Me.Label65.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label65.Size = New System.Drawing.Size(41, 17)
		Me.Label65.TabIndex = 393
		Me.Label65.Text = "Band 3"
		Me.Label65.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.Label66.BackColor = System.Drawing.SystemColors.Info
		Me.Label66.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Label66.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label66.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label66.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label66.Location = New System.Drawing.Point(67, 127)
		Me.Label66.Name = "Label66"
		Me.Label66.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label66.Size = New System.Drawing.Size(57, 17)
		Me.Label66.TabIndex = 392
		Me.Label66.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.Label67.BackColor = System.Drawing.SystemColors.Control
		Me.Label67.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label67.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label67.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label67.Location = New System.Drawing.Point(19, 127)
		Me.Label67.Name = "Label67"
		Me.Label67.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label67.Size = New System.Drawing.Size(41, 17)
		Me.Label67.TabIndex = 391
		Me.Label67.Text = "Band 4"
		Me.Label67.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblFormLabel_30.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_30.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_30.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_30.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblFormLabel_30.Location = New System.Drawing.Point(240, 159)
		Me._lblFormLabel_30.Name = "_lblFormLabel_30"
		Me._lblFormLabel_30.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_30.Size = New System.Drawing.Size(17, 17)
		Me._lblFormLabel_30.TabIndex = 390
		Me._lblFormLabel_30.Text = "%"
		Me._lblFormLabel_29.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_29.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_29.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_29.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblFormLabel_29.Location = New System.Drawing.Point(240, 127)
		Me._lblFormLabel_29.Name = "_lblFormLabel_29"
		Me._lblFormLabel_29.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_29.Size = New System.Drawing.Size(17, 17)
		Me._lblFormLabel_29.TabIndex = 389
		Me._lblFormLabel_29.Text = "%"
		Me._lblFormLabel_28.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_28.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_28.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_28.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblFormLabel_28.Location = New System.Drawing.Point(240, 95)
		Me._lblFormLabel_28.Name = "_lblFormLabel_28"
		Me._lblFormLabel_28.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_28.Size = New System.Drawing.Size(17, 17)
		Me._lblFormLabel_28.TabIndex = 388
		Me._lblFormLabel_28.Text = "%"
		Me._lblFormLabel_27.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_27.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_27.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_27.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblFormLabel_27.Location = New System.Drawing.Point(240, 63)
		Me._lblFormLabel_27.Name = "_lblFormLabel_27"
		Me._lblFormLabel_27.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_27.Size = New System.Drawing.Size(17, 17)
		Me._lblFormLabel_27.TabIndex = 387
		Me._lblFormLabel_27.Text = "%"
		Me._lblFormLabel_26.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_26.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_26.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_26.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblFormLabel_26.Location = New System.Drawing.Point(240, 31)
		Me._lblFormLabel_26.Name = "_lblFormLabel_26"
		Me._lblFormLabel_26.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_26.Size = New System.Drawing.Size(17, 17)
		Me._lblFormLabel_26.TabIndex = 386
		Me._lblFormLabel_26.Text = "%"
		Me._lblFormLabel_25.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_25.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_25.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_25.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblFormLabel_25.Location = New System.Drawing.Point(144, 159)
		Me._lblFormLabel_25.Name = "_lblFormLabel_25"
		Me._lblFormLabel_25.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_25.Size = New System.Drawing.Size(41, 17)
		Me._lblFormLabel_25.TabIndex = 385
		Me._lblFormLabel_25.Text = "Rate 5 "
		Me._lblFormLabel_25.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblSTxRate_4.BackColor = System.Drawing.SystemColors.Info
		Me._lblSTxRate_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblSTxRate_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblSTxRate_4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblSTxRate_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblSTxRate_4.Location = New System.Drawing.Point(192, 159)
		Me._lblSTxRate_4.Name = "_lblSTxRate_4"
		Me._lblSTxRate_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblSTxRate_4.Size = New System.Drawing.Size(41, 17)
		Me._lblSTxRate_4.TabIndex = 384
		Me._lblSTxRate_4.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblFormLabel_24.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_24.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_24.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_24.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblFormLabel_24.Location = New System.Drawing.Point(144, 127)
		Me._lblFormLabel_24.Name = "_lblFormLabel_24"
		Me._lblFormLabel_24.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_24.Size = New System.Drawing.Size(41, 17)
		Me._lblFormLabel_24.TabIndex = 383
		Me._lblFormLabel_24.Text = "Rate 4 "
		Me._lblFormLabel_24.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblSTxRate_3.BackColor = System.Drawing.SystemColors.Info
		Me._lblSTxRate_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblSTxRate_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblSTxRate_3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblSTxRate_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblSTxRate_3.Location = New System.Drawing.Point(192, 127)
		Me._lblSTxRate_3.Name = "_lblSTxRate_3"
		Me._lblSTxRate_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblSTxRate_3.Size = New System.Drawing.Size(41, 17)
		Me._lblSTxRate_3.TabIndex = 382
		Me._lblSTxRate_3.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblFormLabel_23.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_23.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_23.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_23.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblFormLabel_23.Location = New System.Drawing.Point(144, 95)
		Me._lblFormLabel_23.Name = "_lblFormLabel_23"
		Me._lblFormLabel_23.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_23.Size = New System.Drawing.Size(41, 17)
		Me._lblFormLabel_23.TabIndex = 381
		Me._lblFormLabel_23.Text = "Rate 3 "
		Me._lblFormLabel_23.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblSTxRate_2.BackColor = System.Drawing.SystemColors.Info
		Me._lblSTxRate_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblSTxRate_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblSTxRate_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblSTxRate_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblSTxRate_2.Location = New System.Drawing.Point(192, 95)
		Me._lblSTxRate_2.Name = "_lblSTxRate_2"
		Me._lblSTxRate_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblSTxRate_2.Size = New System.Drawing.Size(41, 17)
		Me._lblSTxRate_2.TabIndex = 380
		Me._lblSTxRate_2.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblFormLabel_22.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_22.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_22.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_22.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblFormLabel_22.Location = New System.Drawing.Point(144, 63)
		Me._lblFormLabel_22.Name = "_lblFormLabel_22"
		Me._lblFormLabel_22.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_22.Size = New System.Drawing.Size(41, 17)
		Me._lblFormLabel_22.TabIndex = 379
		Me._lblFormLabel_22.Text = "Rate 2"
		Me._lblFormLabel_22.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblSTxRate_1.BackColor = System.Drawing.SystemColors.Info
		Me._lblSTxRate_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblSTxRate_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblSTxRate_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblSTxRate_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblSTxRate_1.Location = New System.Drawing.Point(192, 63)
		Me._lblSTxRate_1.Name = "_lblSTxRate_1"
		Me._lblSTxRate_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblSTxRate_1.Size = New System.Drawing.Size(41, 17)
		Me._lblSTxRate_1.TabIndex = 378
		Me._lblSTxRate_1.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblFormLabel_21.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_21.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_21.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_21.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblFormLabel_21.Location = New System.Drawing.Point(144, 31)
		Me._lblFormLabel_21.Name = "_lblFormLabel_21"
		Me._lblFormLabel_21.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_21.Size = New System.Drawing.Size(41, 17)
		Me._lblFormLabel_21.TabIndex = 377
		Me._lblFormLabel_21.Text = "Rate 1"
		Me._lblFormLabel_21.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblSTxRate_0.BackColor = System.Drawing.SystemColors.Info
		Me._lblSTxRate_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblSTxRate_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblSTxRate_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblSTxRate_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblSTxRate_0.Location = New System.Drawing.Point(192, 31)
		Me._lblSTxRate_0.Name = "_lblSTxRate_0"
		Me._lblSTxRate_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblSTxRate_0.Size = New System.Drawing.Size(41, 17)
		Me._lblSTxRate_0.TabIndex = 376
		Me._lblSTxRate_0.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.Frame4.BackColor = System.Drawing.SystemColors.Control
		Me.Frame4.Controls.Add(_lblTxBand_0)
		Me.Frame4.Controls.Add(_lblFormLabel_0)
		Me.Frame4.Controls.Add(_lblTxRate_0)
		Me.Frame4.Controls.Add(_lblFormLabel_4)
		Me.Frame4.Controls.Add(_lblTxBand_1)
		Me.Frame4.Controls.Add(_lblFormLabel_1)
		Me.Frame4.Controls.Add(_lblTxRate_1)
		Me.Frame4.Controls.Add(_lblFormLabel_5)
		Me.Frame4.Controls.Add(_lblTxBand_2)
		Me.Frame4.Controls.Add(_lblFormLabel_2)
		Me.Frame4.Controls.Add(_lblTxRate_2)
		Me.Frame4.Controls.Add(_lblFormLabel_6)
		Me.Frame4.Controls.Add(_lblTxBand_3)
		Me.Frame4.Controls.Add(_lblFormLabel_3)
		Me.Frame4.Controls.Add(_lblTxRate_3)
		Me.Frame4.Controls.Add(_lblFormLabel_7)
		Me.Frame4.Controls.Add(_lblTxRate_4)
		Me.Frame4.Controls.Add(_lblFormLabel_8)
		Me.Frame4.Controls.Add(_lblFormLabel_13)
		Me.Frame4.Controls.Add(_lblFormLabel_14)
		Me.Frame4.Controls.Add(_lblFormLabel_15)
		Me.Frame4.Controls.Add(_lblFormLabel_16)
		Me.Frame4.Controls.Add(_lblFormLabel_17)
		Me.Frame4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame4.Location = New System.Drawing.Point(8, 20)
		Me.Frame4.Name = "Frame4"
		Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame4.Size = New System.Drawing.Size(273, 193)
		Me.Frame4.TabIndex = 312
		Me.Frame4.TabStop = False
		Me.Frame4.Text = "Rest of UK Tax Rates"
		Me._lblTxBand_0.BackColor = System.Drawing.SystemColors.Info
		Me._lblTxBand_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblTxBand_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblTxBand_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblTxBand_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTxBand.SetIndex(_lblTxBand_0, CType(0, Short))
		Me._lblTxBand_0.Location = New System.Drawing.Point(65, 30)
		Me._lblTxBand_0.Name = "_lblTxBand_0"
		Me._lblTxBand_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblTxBand_0.Size = New System.Drawing.Size(57, 17)
		Me._lblTxBand_0.TabIndex = 361
		Me._lblTxBand_0.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblFormLabel_0.BackColor = System.Drawing.Color.Transparent
		Me._lblFormLabel_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(_lblFormLabel_0, CType(0, Short))
		Me._lblFormLabel_0.Location = New System.Drawing.Point(17, 30)
		Me._lblFormLabel_0.Name = "_lblFormLabel_0"
		Me._lblFormLabel_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_0.Size = New System.Drawing.Size(41, 17)
		Me._lblFormLabel_0.TabIndex = 360
		Me._lblFormLabel_0.Text = "Band 1"
		Me._lblFormLabel_0.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblTxRate_0.BackColor = System.Drawing.SystemColors.Info
		Me._lblTxRate_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblTxRate_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblTxRate_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblTxRate_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTxRate.SetIndex(_lblTxRate_0, CType(0, Short))
		Me._lblTxRate_0.Location = New System.Drawing.Point(193, 30)
		Me._lblTxRate_0.Name = "_lblTxRate_0"
		Me._lblTxRate_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblTxRate_0.Size = New System.Drawing.Size(41, 17)
		Me._lblTxRate_0.TabIndex = 359
		Me._lblTxRate_0.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblFormLabel_4.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(_lblFormLabel_4, CType(4, Short))
		Me._lblFormLabel_4.Location = New System.Drawing.Point(145, 30)
		Me._lblFormLabel_4.Name = "_lblFormLabel_4"
		Me._lblFormLabel_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_4.Size = New System.Drawing.Size(41, 17)
		Me._lblFormLabel_4.TabIndex = 358
		Me._lblFormLabel_4.Text = "Rate 1"
		Me._lblFormLabel_4.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblTxBand_1.BackColor = System.Drawing.SystemColors.Info
		Me._lblTxBand_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblTxBand_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblTxBand_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblTxBand_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTxBand.SetIndex(_lblTxBand_1, CType(1, Short))
		Me._lblTxBand_1.Location = New System.Drawing.Point(65, 62)
		Me._lblTxBand_1.Name = "_lblTxBand_1"
		Me._lblTxBand_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblTxBand_1.Size = New System.Drawing.Size(57, 17)
		Me._lblTxBand_1.TabIndex = 357
		Me._lblTxBand_1.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblFormLabel_1.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(_lblFormLabel_1, CType(1, Short))
		Me._lblFormLabel_1.Location = New System.Drawing.Point(17, 62)
		Me._lblFormLabel_1.Name = "_lblFormLabel_1"
		Me._lblFormLabel_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_1.Size = New System.Drawing.Size(41, 17)
		Me._lblFormLabel_1.TabIndex = 356
		Me._lblFormLabel_1.Text = "Band 2"
		Me._lblFormLabel_1.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblTxRate_1.BackColor = System.Drawing.SystemColors.Info
		Me._lblTxRate_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblTxRate_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblTxRate_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblTxRate_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTxRate.SetIndex(_lblTxRate_1, CType(1, Short))
		Me._lblTxRate_1.Location = New System.Drawing.Point(193, 62)
		Me._lblTxRate_1.Name = "_lblTxRate_1"
		Me._lblTxRate_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblTxRate_1.Size = New System.Drawing.Size(41, 17)
		Me._lblTxRate_1.TabIndex = 355
		Me._lblTxRate_1.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblFormLabel_5.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_5.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(_lblFormLabel_5, CType(5, Short))
		Me._lblFormLabel_5.Location = New System.Drawing.Point(145, 62)
		Me._lblFormLabel_5.Name = "_lblFormLabel_5"
		Me._lblFormLabel_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_5.Size = New System.Drawing.Size(41, 17)
		Me._lblFormLabel_5.TabIndex = 354
		Me._lblFormLabel_5.Text = "Rate 2"
		Me._lblFormLabel_5.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblTxBand_2.BackColor = System.Drawing.SystemColors.Info
		Me._lblTxBand_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblTxBand_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblTxBand_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblTxBand_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTxBand.SetIndex(_lblTxBand_2, CType(2, Short))
		Me._lblTxBand_2.Location = New System.Drawing.Point(65, 94)
		Me._lblTxBand_2.Name = "_lblTxBand_2"
		Me._lblTxBand_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblTxBand_2.Size = New System.Drawing.Size(57, 17)
		Me._lblTxBand_2.TabIndex = 353
		Me._lblTxBand_2.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblFormLabel_2.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(_lblFormLabel_2, CType(2, Short))
		Me._lblFormLabel_2.Location = New System.Drawing.Point(17, 94)
		Me._lblFormLabel_2.Name = "_lblFormLabel_2"
		Me._lblFormLabel_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_2.Size = New System.Drawing.Size(41, 17)
		Me._lblFormLabel_2.TabIndex = 352
		Me._lblFormLabel_2.Text = "Band 3"
		Me._lblFormLabel_2.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblTxRate_2.BackColor = System.Drawing.SystemColors.Info
		Me._lblTxRate_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblTxRate_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblTxRate_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblTxRate_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTxRate.SetIndex(_lblTxRate_2, CType(2, Short))
		Me._lblTxRate_2.Location = New System.Drawing.Point(193, 94)
		Me._lblTxRate_2.Name = "_lblTxRate_2"
		Me._lblTxRate_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblTxRate_2.Size = New System.Drawing.Size(41, 17)
		Me._lblTxRate_2.TabIndex = 351
		Me._lblTxRate_2.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblFormLabel_6.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_6.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_6.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(_lblFormLabel_6, CType(6, Short))
		Me._lblFormLabel_6.Location = New System.Drawing.Point(145, 94)
		Me._lblFormLabel_6.Name = "_lblFormLabel_6"
		Me._lblFormLabel_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_6.Size = New System.Drawing.Size(41, 17)
		Me._lblFormLabel_6.TabIndex = 350
		Me._lblFormLabel_6.Text = "Rate 3 "
		Me._lblFormLabel_6.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblTxBand_3.BackColor = System.Drawing.SystemColors.Info
		Me._lblTxBand_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblTxBand_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblTxBand_3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblTxBand_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTxBand.SetIndex(_lblTxBand_3, CType(3, Short))
		Me._lblTxBand_3.Location = New System.Drawing.Point(65, 126)
		Me._lblTxBand_3.Name = "_lblTxBand_3"
		Me._lblTxBand_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblTxBand_3.Size = New System.Drawing.Size(57, 17)
		Me._lblTxBand_3.TabIndex = 349
		Me._lblTxBand_3.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblFormLabel_3.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(_lblFormLabel_3, CType(3, Short))
		Me._lblFormLabel_3.Location = New System.Drawing.Point(17, 126)
		Me._lblFormLabel_3.Name = "_lblFormLabel_3"
		Me._lblFormLabel_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_3.Size = New System.Drawing.Size(41, 17)
		Me._lblFormLabel_3.TabIndex = 348
		Me._lblFormLabel_3.Text = "Band 4"
		Me._lblFormLabel_3.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblTxRate_3.BackColor = System.Drawing.SystemColors.Info
		Me._lblTxRate_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblTxRate_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblTxRate_3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblTxRate_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTxRate.SetIndex(_lblTxRate_3, CType(3, Short))
		Me._lblTxRate_3.Location = New System.Drawing.Point(193, 126)
		Me._lblTxRate_3.Name = "_lblTxRate_3"
		Me._lblTxRate_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblTxRate_3.Size = New System.Drawing.Size(41, 17)
		Me._lblTxRate_3.TabIndex = 347
		Me._lblTxRate_3.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblFormLabel_7.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_7.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_7.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(_lblFormLabel_7, CType(7, Short))
		Me._lblFormLabel_7.Location = New System.Drawing.Point(145, 126)
		Me._lblFormLabel_7.Name = "_lblFormLabel_7"
		Me._lblFormLabel_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_7.Size = New System.Drawing.Size(41, 17)
		Me._lblFormLabel_7.TabIndex = 346
		Me._lblFormLabel_7.Text = "Rate 4 "
		Me._lblFormLabel_7.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblTxRate_4.BackColor = System.Drawing.SystemColors.Info
		Me._lblTxRate_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblTxRate_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblTxRate_4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblTxRate_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTxRate.SetIndex(_lblTxRate_4, CType(4, Short))
		Me._lblTxRate_4.Location = New System.Drawing.Point(193, 158)
		Me._lblTxRate_4.Name = "_lblTxRate_4"
		Me._lblTxRate_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblTxRate_4.Size = New System.Drawing.Size(41, 17)
		Me._lblTxRate_4.TabIndex = 345
		Me._lblTxRate_4.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblFormLabel_8.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_8.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_8.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(_lblFormLabel_8, CType(8, Short))
	End Sub
#End Region
End Class
