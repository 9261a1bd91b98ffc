Partial Class frmTaxRates
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart3()
        Me._lblFormLabel_8.Location = New System.Drawing.Point(145, 158)
        Me._lblFormLabel_8.Name = "_lblFormLabel_8"
        Me._lblFormLabel_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_8.Size = New System.Drawing.Size(41, 17)
        Me._lblFormLabel_8.TabIndex = 344
        Me._lblFormLabel_8.Text = "Rate 5 "
        Me._lblFormLabel_8.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblFormLabel_13.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_13.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_13.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(_lblFormLabel_13, CType(13, Short))
        Me._lblFormLabel_13.Location = New System.Drawing.Point(241, 30)
        Me._lblFormLabel_13.Name = "_lblFormLabel_13"
        Me._lblFormLabel_13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_13.Size = New System.Drawing.Size(17, 17)
        Me._lblFormLabel_13.TabIndex = 338
        Me._lblFormLabel_13.Text = "%"
        Me._lblFormLabel_14.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_14.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_14.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(_lblFormLabel_14, CType(14, Short))
        Me._lblFormLabel_14.Location = New System.Drawing.Point(241, 62)
        Me._lblFormLabel_14.Name = "_lblFormLabel_14"
        Me._lblFormLabel_14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_14.Size = New System.Drawing.Size(17, 17)
        Me._lblFormLabel_14.TabIndex = 337
        Me._lblFormLabel_14.Text = "%"
        Me._lblFormLabel_15.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_15.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_15.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(_lblFormLabel_15, CType(15, Short))
        Me._lblFormLabel_15.Location = New System.Drawing.Point(241, 94)
        Me._lblFormLabel_15.Name = "_lblFormLabel_15"
        Me._lblFormLabel_15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_15.Size = New System.Drawing.Size(17, 17)
        Me._lblFormLabel_15.TabIndex = 336
        Me._lblFormLabel_15.Text = "%"
        Me._lblFormLabel_16.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_16.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_16.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(_lblFormLabel_16, CType(16, Short))
        Me._lblFormLabel_16.Location = New System.Drawing.Point(241, 126)
        Me._lblFormLabel_16.Name = "_lblFormLabel_16"
        Me._lblFormLabel_16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_16.Size = New System.Drawing.Size(17, 17)
        Me._lblFormLabel_16.TabIndex = 335
        Me._lblFormLabel_16.Text = "%"
        Me._lblFormLabel_17.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_17.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_17.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(_lblFormLabel_17, CType(17, Short))
        Me._lblFormLabel_17.Location = New System.Drawing.Point(241, 158)
        Me._lblFormLabel_17.Name = "_lblFormLabel_17"
        Me._lblFormLabel_17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_17.Size = New System.Drawing.Size(17, 17)
        Me._lblFormLabel_17.TabIndex = 334
        Me._lblFormLabel_17.Text = "%"
        Me._tabRates_TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me._tabRates_TabPage1.Controls.Add(GroupBox3)
        Me._tabRates_TabPage1.Controls.Add(GroupBox4)
        Me._tabRates_TabPage1.Controls.Add(GroupBox5)
        Me._tabRates_TabPage1.Location = New System.Drawing.Point(4, 40)
        Me._tabRates_TabPage1.Name = "_tabRates_TabPage1"
        Me._tabRates_TabPage1.Size = New System.Drawing.Size(606, 395)
        Me._tabRates_TabPage1.TabIndex = 1
        Me._tabRates_TabPage1.Text = "Tax Rates"
        Me.GroupBox3.Controls.Add(Label68)
        Me.GroupBox3.Controls.Add(Label72)
        Me.GroupBox3.Controls.Add(lblSubcontractorHigherRate)
        Me.GroupBox3.Controls.Add(Label74)
        Me.GroupBox3.Controls.Add(lblTaxRebateLimit)
        Me.GroupBox3.Controls.Add(lblBasicRatePointer)
        Me.GroupBox3.Controls.Add(Label79)
        Me.GroupBox3.Controls.Add(lblOverridingRegulatoryLimit)
        Me.GroupBox3.Controls.Add(Label82)
        Me.GroupBox3.Controls.Add(Label83)
        Me.GroupBox3.Controls.Add(Label85)
        Me.GroupBox3.Controls.Add(Label87)
        Me.GroupBox3.Controls.Add(lblSubcontractorNetRate)
        Me.GroupBox3.Controls.Add(Label90)
        Me.GroupBox3.Controls.Add(lblEmergencyTaxCode)
        Me.GroupBox3.Location = New System.Drawing.Point(21, 211)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(565, 172)
        Me.GroupBox3.TabIndex = 323
        Me.GroupBox3.TabStop = False
        Label68.BackColor = System.Drawing.SystemColors.Control
        Label68.Cursor = System.Windows.Forms.Cursors.Default
        Label68.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label68.ForeColor = System.Drawing.SystemColors.ControlText
        Label68.Location = New System.Drawing.Point(240, 70)
        Label68.Name = "Label68"
        Label68.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label68.Size = New System.Drawing.Size(17, 17)
        Label68.TabIndex = 379
        Label68.Text = "%"
        Label72.BackColor = System.Drawing.SystemColors.Control
        Label72.Cursor = System.Windows.Forms.Cursors.Default
        Label72.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label72.ForeColor = System.Drawing.SystemColors.ControlText
        Label72.Location = New System.Drawing.Point(33, 57)
        Label72.Name = "Label72"
        Label72.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label72.Size = New System.Drawing.Size(153, 17)
        Label72.TabIndex = 378
        Label72.Text = "Sub-contractor Higher Rate"
        Label72.TextAlign = System.Drawing.ContentAlignment.TopRight
        lblSubcontractorHigherRate.BackColor = System.Drawing.SystemColors.Info
        lblSubcontractorHigherRate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        lblSubcontractorHigherRate.Cursor = System.Windows.Forms.Cursors.Default
        lblSubcontractorHigherRate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblSubcontractorHigherRate.ForeColor = System.Drawing.SystemColors.ControlText
        lblSubcontractorHigherRate.Location = New System.Drawing.Point(193, 56)
        lblSubcontractorHigherRate.Name = "lblSubcontractorHigherRate"
        lblSubcontractorHigherRate.RightToLeft = System.Windows.Forms.RightToLeft.No
        lblSubcontractorHigherRate.Size = New System.Drawing.Size(41, 17)
        lblSubcontractorHigherRate.TabIndex = 377
        lblSubcontractorHigherRate.TextAlign = System.Drawing.ContentAlignment.TopRight
        Label74.BackColor = System.Drawing.SystemColors.Control
        Label74.Cursor = System.Windows.Forms.Cursors.Default
        Label74.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label74.ForeColor = System.Drawing.SystemColors.ControlText
        Label74.Location = New System.Drawing.Point(65, 132)
        Label74.Name = "Label74"
        Label74.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label74.Size = New System.Drawing.Size(121, 17)
        Label74.TabIndex = 376
        Label74.Text = "Tax Rebate Limit"
        Label74.TextAlign = System.Drawing.ContentAlignment.TopRight
        lblTaxRebateLimit.BackColor = System.Drawing.SystemColors.Info
        lblTaxRebateLimit.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        lblTaxRebateLimit.Cursor = System.Windows.Forms.Cursors.Default
        lblTaxRebateLimit.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblTaxRebateLimit.ForeColor = System.Drawing.SystemColors.ControlText
        lblTaxRebateLimit.Location = New System.Drawing.Point(193, 131)
        lblTaxRebateLimit.Name = "lblTaxRebateLimit"
        lblTaxRebateLimit.RightToLeft = System.Windows.Forms.RightToLeft.No
        lblTaxRebateLimit.Size = New System.Drawing.Size(41, 17)
        lblTaxRebateLimit.TabIndex = 375
        lblTaxRebateLimit.TextAlign = System.Drawing.ContentAlignment.TopRight
        lblBasicRatePointer.BackColor = System.Drawing.SystemColors.Info
        lblBasicRatePointer.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        lblBasicRatePointer.Cursor = System.Windows.Forms.Cursors.Default
        lblBasicRatePointer.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblBasicRatePointer.ForeColor = System.Drawing.SystemColors.ControlText
        lblBasicRatePointer.Location = New System.Drawing.Point(193, 81)
        lblBasicRatePointer.Name = "lblBasicRatePointer"
        lblBasicRatePointer.RightToLeft = System.Windows.Forms.RightToLeft.No
        lblBasicRatePointer.Size = New System.Drawing.Size(41, 17)
        lblBasicRatePointer.TabIndex = 374
        lblBasicRatePointer.TextAlign = System.Drawing.ContentAlignment.TopRight
        Label79.BackColor = System.Drawing.SystemColors.Control
        Label79.Cursor = System.Windows.Forms.Cursors.Default
        Label79.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label79.ForeColor = System.Drawing.SystemColors.ControlText
        Label79.Location = New System.Drawing.Point(33, 82)
        Label79.Name = "Label79"
        Label79.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label79.Size = New System.Drawing.Size(153, 17)
        Label79.TabIndex = 373
        Label79.Text = "Basic Rate Pointer"
        Label79.TextAlign = System.Drawing.ContentAlignment.TopRight
        lblOverridingRegulatoryLimit.BackColor = System.Drawing.SystemColors.Info
        lblOverridingRegulatoryLimit.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        lblOverridingRegulatoryLimit.Cursor = System.Windows.Forms.Cursors.Default
        lblOverridingRegulatoryLimit.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblOverridingRegulatoryLimit.ForeColor = System.Drawing.SystemColors.ControlText
        lblOverridingRegulatoryLimit.Location = New System.Drawing.Point(193, 106)
        lblOverridingRegulatoryLimit.Name = "lblOverridingRegulatoryLimit"
        lblOverridingRegulatoryLimit.RightToLeft = System.Windows.Forms.RightToLeft.No
        lblOverridingRegulatoryLimit.Size = New System.Drawing.Size(41, 17)
        lblOverridingRegulatoryLimit.TabIndex = 372
        lblOverridingRegulatoryLimit.TextAlign = System.Drawing.ContentAlignment.TopRight
        Label82.BackColor = System.Drawing.SystemColors.Control
        Label82.Cursor = System.Windows.Forms.Cursors.Default
        Label82.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label82.ForeColor = System.Drawing.SystemColors.ControlText
        Label82.Location = New System.Drawing.Point(25, 107)
        Label82.Name = "Label82"
        Label82.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label82.Size = New System.Drawing.Size(161, 17)
        Label82.TabIndex = 371
        Label82.Text = "Overriding Regulatory Limit"
        Label82.TextAlign = System.Drawing.ContentAlignment.TopRight
        Label83.BackColor = System.Drawing.SystemColors.Control
        Label83.Cursor = System.Windows.Forms.Cursors.Default
        Label83.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label83.ForeColor = System.Drawing.SystemColors.ControlText
        Label83.Location = New System.Drawing.Point(241, 108)
        Label83.Name = "Label83"
        Label83.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label83.Size = New System.Drawing.Size(17, 17)
        Label83.TabIndex = 370
        Label83.Text = "%"
        Label85.BackColor = System.Drawing.SystemColors.Control
        Label85.Cursor = System.Windows.Forms.Cursors.Default
        Label85.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label85.ForeColor = System.Drawing.SystemColors.ControlText
        Label85.Location = New System.Drawing.Point(241, 36)
        Label85.Name = "Label85"
        Label85.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label85.Size = New System.Drawing.Size(17, 17)
        Label85.TabIndex = 369
        Label85.Text = "%"
        Label87.BackColor = System.Drawing.SystemColors.Control
        Label87.Cursor = System.Windows.Forms.Cursors.Default
        Label87.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label87.ForeColor = System.Drawing.SystemColors.ControlText
        Label87.Location = New System.Drawing.Point(33, 32)
        Label87.Name = "Label87"
        Label87.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label87.Size = New System.Drawing.Size(153, 17)
        Label87.TabIndex = 368
        Label87.Text = "Sub-contractor Net Rate"
        Label87.TextAlign = System.Drawing.ContentAlignment.TopRight
        lblSubcontractorNetRate.BackColor = System.Drawing.SystemColors.Info
        lblSubcontractorNetRate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        lblSubcontractorNetRate.Cursor = System.Windows.Forms.Cursors.Default
        lblSubcontractorNetRate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblSubcontractorNetRate.ForeColor = System.Drawing.SystemColors.ControlText
        lblSubcontractorNetRate.Location = New System.Drawing.Point(193, 31)
        lblSubcontractorNetRate.Name = "lblSubcontractorNetRate"
        lblSubcontractorNetRate.RightToLeft = System.Windows.Forms.RightToLeft.No
        lblSubcontractorNetRate.Size = New System.Drawing.Size(41, 17)
        lblSubcontractorNetRate.TabIndex = 367
        lblSubcontractorNetRate.TextAlign = System.Drawing.ContentAlignment.TopRight
        Label90.BackColor = System.Drawing.Color.Transparent
        Label90.Cursor = System.Windows.Forms.Cursors.Default
        Label90.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label90.ForeColor = System.Drawing.SystemColors.ControlText
        Label90.Location = New System.Drawing.Point(338, 31)
        Label90.Name = "Label90"
        Label90.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label90.Size = New System.Drawing.Size(126, 17)
        Label90.TabIndex = 321
        Label90.Text = "Emergency Tax Code"
        Label90.TextAlign = System.Drawing.ContentAlignment.TopRight
        lblEmergencyTaxCode.BackColor = System.Drawing.SystemColors.Info
        lblEmergencyTaxCode.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        lblEmergencyTaxCode.Cursor = System.Windows.Forms.Cursors.Default
        lblEmergencyTaxCode.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblEmergencyTaxCode.ForeColor = System.Drawing.SystemColors.ControlText
        lblEmergencyTaxCode.Location = New System.Drawing.Point(472, 31)
        lblEmergencyTaxCode.Name = "lblEmergencyTaxCode"
        lblEmergencyTaxCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        lblEmergencyTaxCode.Size = New System.Drawing.Size(41, 17)
        lblEmergencyTaxCode.TabIndex = 320
        lblEmergencyTaxCode.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.GroupBox4.Controls.Add(lblScottishTaxBand1)
        Me.GroupBox4.Controls.Add(Label95)
        Me.GroupBox4.Controls.Add(lblScottishTaxBand2)
        Me.GroupBox4.Controls.Add(Label97)
        Me.GroupBox4.Controls.Add(lblScottishTaxBand3)
        Me.GroupBox4.Controls.Add(Label101)
        Me.GroupBox4.Controls.Add(lblScottishTaxBand4)
        Me.GroupBox4.Controls.Add(Label104)
        Me.GroupBox4.Controls.Add(Label105)
        Me.GroupBox4.Controls.Add(Label106)
        Me.GroupBox4.Controls.Add(Label108)
        Me.GroupBox4.Controls.Add(Label110)
        Me.GroupBox4.Controls.Add(Label111)
        Me.GroupBox4.Controls.Add(Label112)
        Me.GroupBox4.Controls.Add(lblScottishTaxRate5)
        Me.GroupBox4.Controls.Add(Label117)
        Me.GroupBox4.Controls.Add(lblScottishTaxRate4)
        Me.GroupBox4.Controls.Add(Label121)
        Me.GroupBox4.Controls.Add(lblScottishTaxRate3)
        Me.GroupBox4.Controls.Add(Label123)
        Me.GroupBox4.Controls.Add(lblScottishTaxRate2)
        Me.GroupBox4.Controls.Add(Label125)
        Me.GroupBox4.Controls.Add(lblScottishTaxRate1)
        Me.GroupBox4.Location = New System.Drawing.Point(300, 11)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(286, 193)
        Me.GroupBox4.TabIndex = 322
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Scottish Tax Rates"
        lblScottishTaxBand1.BackColor = System.Drawing.SystemColors.Info
        lblScottishTaxBand1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        lblScottishTaxBand1.Cursor = System.Windows.Forms.Cursors.Default
        lblScottishTaxBand1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblScottishTaxBand1.ForeColor = System.Drawing.SystemColors.ControlText
        lblScottishTaxBand1.Location = New System.Drawing.Point(67, 31)
        lblScottishTaxBand1.Name = "lblScottishTaxBand1"
        lblScottishTaxBand1.RightToLeft = System.Windows.Forms.RightToLeft.No
        lblScottishTaxBand1.Size = New System.Drawing.Size(57, 17)
        lblScottishTaxBand1.TabIndex = 398
        lblScottishTaxBand1.TextAlign = System.Drawing.ContentAlignment.TopRight
        Label95.BackColor = System.Drawing.Color.Transparent
        Label95.Cursor = System.Windows.Forms.Cursors.Default
        Label95.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label95.ForeColor = System.Drawing.SystemColors.ControlText
        Label95.Location = New System.Drawing.Point(19, 31)
        Label95.Name = "Label95"
        Label95.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label95.Size = New System.Drawing.Size(41, 17)
        Label95.TabIndex = 397
        Label95.Text = "Band 1"
        Label95.TextAlign = System.Drawing.ContentAlignment.TopRight
        lblScottishTaxBand2.BackColor = System.Drawing.SystemColors.Info
        lblScottishTaxBand2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        lblScottishTaxBand2.Cursor = System.Windows.Forms.Cursors.Default
        lblScottishTaxBand2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblScottishTaxBand2.ForeColor = System.Drawing.SystemColors.ControlText
        lblScottishTaxBand2.Location = New System.Drawing.Point(67, 63)
        lblScottishTaxBand2.Name = "lblScottishTaxBand2"
        lblScottishTaxBand2.RightToLeft = System.Windows.Forms.RightToLeft.No
        lblScottishTaxBand2.Size = New System.Drawing.Size(57, 17)
        lblScottishTaxBand2.TabIndex = 396
        lblScottishTaxBand2.TextAlign = System.Drawing.ContentAlignment.TopRight
        Label97.BackColor = System.Drawing.SystemColors.Control
        Label97.Cursor = System.Windows.Forms.Cursors.Default
        Label97.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label97.ForeColor = System.Drawing.SystemColors.ControlText
        Label97.Location = New System.Drawing.Point(19, 63)
        Label97.Name = "Label97"
        Label97.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label97.Size = New System.Drawing.Size(41, 17)
        Label97.TabIndex = 395
        Label97.Text = "Band 2"
        Label97.TextAlign = System.Drawing.ContentAlignment.TopRight
        lblScottishTaxBand3.BackColor = System.Drawing.SystemColors.Info
        lblScottishTaxBand3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        lblScottishTaxBand3.Cursor = System.Windows.Forms.Cursors.Default
        lblScottishTaxBand3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblScottishTaxBand3.ForeColor = System.Drawing.SystemColors.ControlText
        lblScottishTaxBand3.Location = New System.Drawing.Point(67, 95)
        lblScottishTaxBand3.Name = "lblScottishTaxBand3"
        lblScottishTaxBand3.RightToLeft = System.Windows.Forms.RightToLeft.No
        lblScottishTaxBand3.Size = New System.Drawing.Size(57, 17)
        lblScottishTaxBand3.TabIndex = 394
        lblScottishTaxBand3.TextAlign = System.Drawing.ContentAlignment.TopRight
        Label101.BackColor = System.Drawing.SystemColors.Control
        Label101.Cursor = System.Windows.Forms.Cursors.Default
        Label101.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label101.ForeColor = System.Drawing.SystemColors.ControlText
        Label101.Location = New System.Drawing.Point(19, 95)
        Label101.Name = "Label101"
        Label101.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label101.Size = New System.Drawing.Size(41, 17)
        Label101.TabIndex = 393
        Label101.Text = "Band 3"
        Label101.TextAlign = System.Drawing.ContentAlignment.TopRight
        lblScottishTaxBand4.BackColor = System.Drawing.SystemColors.Info
        lblScottishTaxBand4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        lblScottishTaxBand4.Cursor = System.Windows.Forms.Cursors.Default
        lblScottishTaxBand4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblScottishTaxBand4.ForeColor = System.Drawing.SystemColors.ControlText
        lblScottishTaxBand4.Location = New System.Drawing.Point(67, 127)
        lblScottishTaxBand4.Name = "lblScottishTaxBand4"
        lblScottishTaxBand4.RightToLeft = System.Windows.Forms.RightToLeft.No
        lblScottishTaxBand4.Size = New System.Drawing.Size(57, 17)
        lblScottishTaxBand4.TabIndex = 392
        lblScottishTaxBand4.TextAlign = System.Drawing.ContentAlignment.TopRight
        Label104.BackColor = System.Drawing.SystemColors.Control
        Label104.Cursor = System.Windows.Forms.Cursors.Default
        Label104.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label104.ForeColor = System.Drawing.SystemColors.ControlText
        Label104.Location = New System.Drawing.Point(19, 127)
        Label104.Name = "Label104"
        Label104.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label104.Size = New System.Drawing.Size(41, 17)
        Label104.TabIndex = 391
        Label104.Text = "Band 4"
        Label104.TextAlign = System.Drawing.ContentAlignment.TopRight
        Label105.BackColor = System.Drawing.SystemColors.Control
        Label105.Cursor = System.Windows.Forms.Cursors.Default
        Label105.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label105.ForeColor = System.Drawing.SystemColors.ControlText
        Label105.Location = New System.Drawing.Point(240, 159)
        Label105.Name = "Label105"
        Label105.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label105.Size = New System.Drawing.Size(17, 17)
        Label105.TabIndex = 390
        Label105.Text = "%"
        Label106.BackColor = System.Drawing.SystemColors.Control
        Label106.Cursor = System.Windows.Forms.Cursors.Default
        Label106.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label106.ForeColor = System.Drawing.SystemColors.ControlText
        Label106.Location = New System.Drawing.Point(240, 127)
        Label106.Name = "Label106"
        Label106.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label106.Size = New System.Drawing.Size(17, 17)
        Label106.TabIndex = 389
        Label106.Text = "%"
        Label108.BackColor = System.Drawing.SystemColors.Control
        Label108.Cursor = System.Windows.Forms.Cursors.Default
        Label108.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label108.ForeColor = System.Drawing.SystemColors.ControlText
        Label108.Location = New System.Drawing.Point(240, 95)
        Label108.Name = "Label108"
        Label108.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label108.Size = New System.Drawing.Size(17, 17)
        Label108.TabIndex = 388
        Label108.Text = "%"
        Label110.BackColor = System.Drawing.SystemColors.Control
        Label110.Cursor = System.Windows.Forms.Cursors.Default
        Label110.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label110.ForeColor = System.Drawing.SystemColors.ControlText
        Label110.Location = New System.Drawing.Point(240, 63)
        Label110.Name = "Label110"
        Label110.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label110.Size = New System.Drawing.Size(17, 17)
        Label110.TabIndex = 387
        Label110.Text = "%"
        Label111.BackColor = System.Drawing.SystemColors.Control
        Label111.Cursor = System.Windows.Forms.Cursors.Default
        Label111.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label111.ForeColor = System.Drawing.SystemColors.ControlText
        Label111.Location = New System.Drawing.Point(240, 31)
        Label111.Name = "Label111"
        Label111.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label111.Size = New System.Drawing.Size(17, 17)
        Label111.TabIndex = 386
        Label111.Text = "%"
        Label112.BackColor = System.Drawing.SystemColors.Control
        Label112.Cursor = System.Windows.Forms.Cursors.Default
        Label112.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label112.ForeColor = System.Drawing.SystemColors.ControlText
        Label112.Location = New System.Drawing.Point(144, 159)
        Label112.Name = "Label112"
        Label112.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label112.Size = New System.Drawing.Size(41, 17)
        Label112.TabIndex = 385
        Label112.Text = "Rate 5 "
        Label112.TextAlign = System.Drawing.ContentAlignment.TopRight
        lblScottishTaxRate5.BackColor = System.Drawing.SystemColors.Info
        lblScottishTaxRate5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        lblScottishTaxRate5.Cursor = System.Windows.Forms.Cursors.Default
        lblScottishTaxRate5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblScottishTaxRate5.ForeColor = System.Drawing.SystemColors.ControlText
        lblScottishTaxRate5.Location = New System.Drawing.Point(192, 159)
        lblScottishTaxRate5.Name = "lblScottishTaxRate5"
        lblScottishTaxRate5.RightToLeft = System.Windows.Forms.RightToLeft.No
        lblScottishTaxRate5.Size = New System.Drawing.Size(41, 17)
        lblScottishTaxRate5.TabIndex = 384
        lblScottishTaxRate5.TextAlign = System.Drawing.ContentAlignment.TopRight
        Label117.BackColor = System.Drawing.SystemColors.Control
        Label117.Cursor = System.Windows.Forms.Cursors.Default
        Label117.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label117.ForeColor = System.Drawing.SystemColors.ControlText
        Label117.Location = New System.Drawing.Point(144, 127)
        Label117.Name = "Label117"
        Label117.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label117.Size = New System.Drawing.Size(41, 17)
        Label117.TabIndex = 383
        Label117.Text = "Rate 4 "
        Label117.TextAlign = System.Drawing.ContentAlignment.TopRight
        lblScottishTaxRate4.BackColor = System.Drawing.SystemColors.Info
        lblScottishTaxRate4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        lblScottishTaxRate4.Cursor = System.Windows.Forms.Cursors.Default
        lblScottishTaxRate4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblScottishTaxRate4.ForeColor = System.Drawing.SystemColors.ControlText
        lblScottishTaxRate4.Location = New System.Drawing.Point(192, 127)
        lblScottishTaxRate4.Name = "lblScottishTaxRate4"
        lblScottishTaxRate4.RightToLeft = System.Windows.Forms.RightToLeft.No
        lblScottishTaxRate4.Size = New System.Drawing.Size(41, 17)
        lblScottishTaxRate4.TabIndex = 382
        lblScottishTaxRate4.TextAlign = System.Drawing.ContentAlignment.TopRight
        Label121.BackColor = System.Drawing.SystemColors.Control
        Label121.Cursor = System.Windows.Forms.Cursors.Default
        Label121.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label121.ForeColor = System.Drawing.SystemColors.ControlText
        Label121.Location = New System.Drawing.Point(144, 95)
        Label121.Name = "Label121"
        Label121.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label121.Size = New System.Drawing.Size(41, 17)
        Label121.TabIndex = 381
        Label121.Text = "Rate 3 "
        Label121.TextAlign = System.Drawing.ContentAlignment.TopRight
        lblScottishTaxRate3.BackColor = System.Drawing.SystemColors.Info
        lblScottishTaxRate3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        lblScottishTaxRate3.Cursor = System.Windows.Forms.Cursors.Default
        lblScottishTaxRate3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblScottishTaxRate3.ForeColor = System.Drawing.SystemColors.ControlText
        lblScottishTaxRate3.Location = New System.Drawing.Point(192, 95)
        lblScottishTaxRate3.Name = "lblScottishTaxRate3"
        lblScottishTaxRate3.RightToLeft = System.Windows.Forms.RightToLeft.No
        lblScottishTaxRate3.Size = New System.Drawing.Size(41, 17)
        lblScottishTaxRate3.TabIndex = 380
        lblScottishTaxRate3.TextAlign = System.Drawing.ContentAlignment.TopRight
        Label123.BackColor = System.Drawing.SystemColors.Control
        Label123.Cursor = System.Windows.Forms.Cursors.Default
        Label123.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label123.ForeColor = System.Drawing.SystemColors.ControlText
        Label123.Location = New System.Drawing.Point(144, 63)
        Label123.Name = "Label123"
        Label123.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label123.Size = New System.Drawing.Size(41, 17)
        Label123.TabIndex = 379
        Label123.Text = "Rate 2"
        Label123.TextAlign = System.Drawing.ContentAlignment.TopRight
        lblScottishTaxRate2.BackColor = System.Drawing.SystemColors.Info
        lblScottishTaxRate2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        lblScottishTaxRate2.Cursor = System.Windows.Forms.Cursors.Default
        lblScottishTaxRate2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblScottishTaxRate2.ForeColor = System.Drawing.SystemColors.ControlText
        lblScottishTaxRate2.Location = New System.Drawing.Point(192, 63)
        lblScottishTaxRate2.Name = "lblScottishTaxRate2"
        lblScottishTaxRate2.RightToLeft = System.Windows.Forms.RightToLeft.No
        lblScottishTaxRate2.Size = New System.Drawing.Size(41, 17)
        lblScottishTaxRate2.TabIndex = 378
        lblScottishTaxRate2.TextAlign = System.Drawing.ContentAlignment.TopRight
        Label125.BackColor = System.Drawing.SystemColors.Control
        Label125.Cursor = System.Windows.Forms.Cursors.Default
        Label125.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label125.ForeColor = System.Drawing.SystemColors.ControlText
        Label125.Location = New System.Drawing.Point(144, 31)
        Label125.Name = "Label125"
        Label125.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label125.Size = New System.Drawing.Size(41, 17)
        Label125.TabIndex = 377
        Label125.Text = "Rate 1"
        Label125.TextAlign = System.Drawing.ContentAlignment.TopRight
        lblScottishTaxRate1.BackColor = System.Drawing.SystemColors.Info
        lblScottishTaxRate1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        lblScottishTaxRate1.Cursor = System.Windows.Forms.Cursors.Default
        lblScottishTaxRate1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblScottishTaxRate1.ForeColor = System.Drawing.SystemColors.ControlText
        lblScottishTaxRate1.Location = New System.Drawing.Point(192, 31)
        lblScottishTaxRate1.Name = "lblScottishTaxRate1"
        lblScottishTaxRate1.RightToLeft = System.Windows.Forms.RightToLeft.No
        lblScottishTaxRate1.Size = New System.Drawing.Size(41, 17)
        lblScottishTaxRate1.TabIndex = 376
        lblScottishTaxRate1.TextAlign = System.Drawing.ContentAlignment.TopRight
        GroupBox5.BackColor = System.Drawing.SystemColors.Control
        GroupBox5.Controls.Add(lblRestOfUKTaxBand1)
        GroupBox5.Controls.Add(Label130)
        GroupBox5.Controls.Add(lblRestOfUKTaxRate1)
        GroupBox5.Controls.Add(Label132)
        GroupBox5.Controls.Add(lblRestOfUKTaxBand2)
        GroupBox5.Controls.Add(Label135)
        GroupBox5.Controls.Add(lblRestOfUKTaxRate2)
        GroupBox5.Controls.Add(Label137)
        GroupBox5.Controls.Add(lblRestOfUKTaxBand3)
        GroupBox5.Controls.Add(Label139)
        GroupBox5.Controls.Add(lblRestOfUKTaxRate3)
        GroupBox5.Controls.Add(Label141)
        GroupBox5.Controls.Add(lblRestOfUKTaxBand4)
        GroupBox5.Controls.Add(Label144)
        GroupBox5.Controls.Add(lblRestOfUKTaxRate4)
        GroupBox5.Controls.Add(Label146)
        GroupBox5.Controls.Add(lblRestOfUKTaxRate5)
        GroupBox5.Controls.Add(Label148)
        GroupBox5.Controls.Add(Label149)
        GroupBox5.Controls.Add(Label150)
        GroupBox5.Controls.Add(Label151)
        GroupBox5.Controls.Add(Label152)
        GroupBox5.Controls.Add(Label153)
        GroupBox5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GroupBox5.ForeColor = System.Drawing.SystemColors.ControlText
        GroupBox5.Location = New System.Drawing.Point(21, 11)
        GroupBox5.Name = "GroupBox5"
        GroupBox5.RightToLeft = System.Windows.Forms.RightToLeft.No
        GroupBox5.Size = New System.Drawing.Size(273, 193)
        GroupBox5.TabIndex = 321
        GroupBox5.TabStop = False
        GroupBox5.Text = "Rest of UK Tax Rates"
        lblRestOfUKTaxBand1.BackColor = System.Drawing.SystemColors.Info
        lblRestOfUKTaxBand1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        lblRestOfUKTaxBand1.Cursor = System.Windows.Forms.Cursors.Default
        lblRestOfUKTaxBand1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblRestOfUKTaxBand1.ForeColor = System.Drawing.SystemColors.ControlText
        lblRestOfUKTaxBand1.Location = New System.Drawing.Point(65, 30)
        lblRestOfUKTaxBand1.Name = "lblRestOfUKTaxBand1"
        lblRestOfUKTaxBand1.RightToLeft = System.Windows.Forms.RightToLeft.No
        lblRestOfUKTaxBand1.Size = New System.Drawing.Size(57, 17)
        lblRestOfUKTaxBand1.TabIndex = 361
        lblRestOfUKTaxBand1.TextAlign = System.Drawing.ContentAlignment.TopRight
        Label130.BackColor = System.Drawing.Color.Transparent
        Label130.Cursor = System.Windows.Forms.Cursors.Default
        Label130.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label130.ForeColor = System.Drawing.SystemColors.ControlText
        Label130.Location = New System.Drawing.Point(17, 30)
        Label130.Name = "Label130"
        Label130.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label130.Size = New System.Drawing.Size(41, 17)
        Label130.TabIndex = 360
        Label130.Text = "Band 1"
        Label130.TextAlign = System.Drawing.ContentAlignment.TopRight
        lblRestOfUKTaxRate1.BackColor = System.Drawing.SystemColors.Info
        lblRestOfUKTaxRate1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        lblRestOfUKTaxRate1.Cursor = System.Windows.Forms.Cursors.Default
        lblRestOfUKTaxRate1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblRestOfUKTaxRate1.ForeColor = System.Drawing.SystemColors.ControlText
        lblRestOfUKTaxRate1.Location = New System.Drawing.Point(193, 30)
        lblRestOfUKTaxRate1.Name = "lblRestOfUKTaxRate1"
        lblRestOfUKTaxRate1.RightToLeft = System.Windows.Forms.RightToLeft.No
        lblRestOfUKTaxRate1.Size = New System.Drawing.Size(41, 17)
        lblRestOfUKTaxRate1.TabIndex = 359
        lblRestOfUKTaxRate1.TextAlign = System.Drawing.ContentAlignment.TopRight
        Label132.BackColor = System.Drawing.SystemColors.Control
        Label132.Cursor = System.Windows.Forms.Cursors.Default
        Label132.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label132.ForeColor = System.Drawing.SystemColors.ControlText
        Label132.Location = New System.Drawing.Point(145, 30)
        Label132.Name = "Label132"
        Label132.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label132.Size = New System.Drawing.Size(41, 17)
        Label132.TabIndex = 358
        Label132.Text = "Rate 1"
        Label132.TextAlign = System.Drawing.ContentAlignment.TopRight
        lblRestOfUKTaxBand2.BackColor = System.Drawing.SystemColors.Info
        lblRestOfUKTaxBand2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        lblRestOfUKTaxBand2.Cursor = System.Windows.Forms.Cursors.Default
        lblRestOfUKTaxBand2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblRestOfUKTaxBand2.ForeColor = System.Drawing.SystemColors.ControlText
        lblRestOfUKTaxBand2.Location = New System.Drawing.Point(65, 62)
        lblRestOfUKTaxBand2.Name = "lblRestOfUKTaxBand2"
        lblRestOfUKTaxBand2.RightToLeft = System.Windows.Forms.RightToLeft.No
        lblRestOfUKTaxBand2.Size = New System.Drawing.Size(57, 17)
        lblRestOfUKTaxBand2.TabIndex = 357
        lblRestOfUKTaxBand2.TextAlign = System.Drawing.ContentAlignment.TopRight
        Label135.BackColor = System.Drawing.SystemColors.Control
        Label135.Cursor = System.Windows.Forms.Cursors.Default
        Label135.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label135.ForeColor = System.Drawing.SystemColors.ControlText
        Label135.Location = New System.Drawing.Point(17, 62)
        Label135.Name = "Label135"
        Label135.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label135.Size = New System.Drawing.Size(41, 17)
        Label135.TabIndex = 356
        Label135.Text = "Band 2"
        Label135.TextAlign = System.Drawing.ContentAlignment.TopRight
        lblRestOfUKTaxRate2.BackColor = System.Drawing.SystemColors.Info
        lblRestOfUKTaxRate2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        lblRestOfUKTaxRate2.Cursor = System.Windows.Forms.Cursors.Default
        lblRestOfUKTaxRate2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblRestOfUKTaxRate2.ForeColor = System.Drawing.SystemColors.ControlText
        lblRestOfUKTaxRate2.Location = New System.Drawing.Point(193, 62)
        lblRestOfUKTaxRate2.Name = "lblRestOfUKTaxRate2"
        lblRestOfUKTaxRate2.RightToLeft = System.Windows.Forms.RightToLeft.No
        lblRestOfUKTaxRate2.Size = New System.Drawing.Size(41, 17)
        lblRestOfUKTaxRate2.TabIndex = 355
        lblRestOfUKTaxRate2.TextAlign = System.Drawing.ContentAlignment.TopRight
        Label137.BackColor = System.Drawing.SystemColors.Control
        Label137.Cursor = System.Windows.Forms.Cursors.Default
        Label137.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label137.ForeColor = System.Drawing.SystemColors.ControlText
        Label137.Location = New System.Drawing.Point(145, 62)
        Label137.Name = "Label137"
        Label137.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label137.Size = New System.Drawing.Size(41, 17)
        Label137.TabIndex = 354
        Label137.Text = "Rate 2"
        Label137.TextAlign = System.Drawing.ContentAlignment.TopRight
        lblRestOfUKTaxBand3.BackColor = System.Drawing.SystemColors.Info
        lblRestOfUKTaxBand3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        lblRestOfUKTaxBand3.Cursor = System.Windows.Forms.Cursors.Default
        lblRestOfUKTaxBand3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblRestOfUKTaxBand3.ForeColor = System.Drawing.SystemColors.ControlText
        lblRestOfUKTaxBand3.Location = New System.Drawing.Point(65, 94)
        lblRestOfUKTaxBand3.Name = "lblRestOfUKTaxBand3"
        lblRestOfUKTaxBand3.RightToLeft = System.Windows.Forms.RightToLeft.No
        lblRestOfUKTaxBand3.Size = New System.Drawing.Size(57, 17)
        lblRestOfUKTaxBand3.TabIndex = 353
        lblRestOfUKTaxBand3.TextAlign = System.Drawing.ContentAlignment.TopRight
        Label139.BackColor = System.Drawing.SystemColors.Control
        Label139.Cursor = System.Windows.Forms.Cursors.Default
        Label139.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label139.ForeColor = System.Drawing.SystemColors.ControlText
        Label139.Location = New System.Drawing.Point(17, 94)
        Label139.Name = "Label139"
        Label139.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label139.Size = New System.Drawing.Size(41, 17)
        Label139.TabIndex = 352
        Label139.Text = "Band 3"
        Label139.TextAlign = System.Drawing.ContentAlignment.TopRight
        lblRestOfUKTaxRate3.BackColor = System.Drawing.SystemColors.Info
        lblRestOfUKTaxRate3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        lblRestOfUKTaxRate3.Cursor = System.Windows.Forms.Cursors.Default
        lblRestOfUKTaxRate3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblRestOfUKTaxRate3.ForeColor = System.Drawing.SystemColors.ControlText
        lblRestOfUKTaxRate3.Location = New System.Drawing.Point(193, 94)
        lblRestOfUKTaxRate3.Name = "lblRestOfUKTaxRate3"
        lblRestOfUKTaxRate3.RightToLeft = System.Windows.Forms.RightToLeft.No
        lblRestOfUKTaxRate3.Size = New System.Drawing.Size(41, 17)
        lblRestOfUKTaxRate3.TabIndex = 351
        lblRestOfUKTaxRate3.TextAlign = System.Drawing.ContentAlignment.TopRight
        Label141.BackColor = System.Drawing.SystemColors.Control
        Label141.Cursor = System.Windows.Forms.Cursors.Default
        Label141.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label141.ForeColor = System.Drawing.SystemColors.ControlText
        Label141.Location = New System.Drawing.Point(145, 94)
        Label141.Name = "Label141"
        Label141.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label141.Size = New System.Drawing.Size(41, 17)
        Label141.TabIndex = 350
        Label141.Text = "Rate 3 "
        Label141.TextAlign = System.Drawing.ContentAlignment.TopRight
        lblRestOfUKTaxBand4.BackColor = System.Drawing.SystemColors.Info
        lblRestOfUKTaxBand4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        lblRestOfUKTaxBand4.Cursor = System.Windows.Forms.Cursors.Default
    End Sub
#End Region 
End Class
