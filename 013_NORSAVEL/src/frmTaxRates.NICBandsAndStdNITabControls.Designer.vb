Partial Class frmTaxRates
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart4()
        Me.lblRestOfUKTaxBand4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRestOfUKTaxBand4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRestOfUKTaxBand4.Location = New System.Drawing.Point(65, 126)
        Me.lblRestOfUKTaxBand4.Name = "lblRestOfUKTaxBand4"
        Me.lblRestOfUKTaxBand4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRestOfUKTaxBand4.Size = New System.Drawing.Size(57, 17)
        Me.lblRestOfUKTaxBand4.TabIndex = 349
        Me.lblRestOfUKTaxBand4.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label144.BackColor = System.Drawing.SystemColors.Control
        Me.Label144.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label144.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label144.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label144.Location = New System.Drawing.Point(17, 126)
        Me.Label144.Name = "Label144"
        Me.Label144.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label144.Size = New System.Drawing.Size(41, 17)
        Me.Label144.TabIndex = 348
        Me.Label144.Text = "Band 4"
        Me.Label144.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblRestOfUKTaxRate4.BackColor = System.Drawing.SystemColors.Info
        Me.lblRestOfUKTaxRate4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblRestOfUKTaxRate4.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRestOfUKTaxRate4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRestOfUKTaxRate4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRestOfUKTaxRate4.Location = New System.Drawing.Point(193, 126)
        Me.lblRestOfUKTaxRate4.Name = "lblRestOfUKTaxRate4"
        Me.lblRestOfUKTaxRate4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRestOfUKTaxRate4.Size = New System.Drawing.Size(41, 17)
        Me.lblRestOfUKTaxRate4.TabIndex = 347
        Me.lblRestOfUKTaxRate4.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label146.BackColor = System.Drawing.SystemColors.Control
        Me.Label146.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label146.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label146.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label146.Location = New System.Drawing.Point(145, 126)
        Me.Label146.Name = "Label146"
        Me.Label146.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label146.Size = New System.Drawing.Size(41, 17)
        Me.Label146.TabIndex = 346
        Me.Label146.Text = "Rate 4 "
        Me.Label146.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblRestOfUKTaxRate5.BackColor = System.Drawing.SystemColors.Info
        Me.lblRestOfUKTaxRate5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblRestOfUKTaxRate5.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRestOfUKTaxRate5.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRestOfUKTaxRate5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRestOfUKTaxRate5.Location = New System.Drawing.Point(193, 158)
        Me.lblRestOfUKTaxRate5.Name = "lblRestOfUKTaxRate5"
        Me.lblRestOfUKTaxRate5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRestOfUKTaxRate5.Size = New System.Drawing.Size(41, 17)
        Me.lblRestOfUKTaxRate5.TabIndex = 345
        Me.lblRestOfUKTaxRate5.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label148.BackColor = System.Drawing.SystemColors.Control
        Me.Label148.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label148.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label148.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label148.Location = New System.Drawing.Point(145, 158)
        Me.Label148.Name = "Label148"
        Me.Label148.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label148.Size = New System.Drawing.Size(41, 17)
        Me.Label148.TabIndex = 344
        Me.Label148.Text = "Rate 5 "
        Me.Label148.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label149.BackColor = System.Drawing.SystemColors.Control
        Me.Label149.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label149.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label149.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label149.Location = New System.Drawing.Point(241, 30)
        Me.Label149.Name = "Label149"
        Me.Label149.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label149.Size = New System.Drawing.Size(17, 17)
        Me.Label149.TabIndex = 338
        Me.Label149.Text = "%"
        Me.Label150.BackColor = System.Drawing.SystemColors.Control
        Me.Label150.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label150.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label150.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label150.Location = New System.Drawing.Point(241, 62)
        Me.Label150.Name = "Label150"
        Me.Label150.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label150.Size = New System.Drawing.Size(17, 17)
        Me.Label150.TabIndex = 337
        Me.Label150.Text = "%"
        Me.Label151.BackColor = System.Drawing.SystemColors.Control
        Me.Label151.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label151.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label151.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label151.Location = New System.Drawing.Point(241, 94)
        Me.Label151.Name = "Label151"
        Me.Label151.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label151.Size = New System.Drawing.Size(17, 17)
        Me.Label151.TabIndex = 336
        Me.Label151.Text = "%"
        Me.Label152.BackColor = System.Drawing.SystemColors.Control
        Me.Label152.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label152.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label152.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label152.Location = New System.Drawing.Point(241, 126)
        Me.Label152.Name = "Label152"
        Me.Label152.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label152.Size = New System.Drawing.Size(17, 17)
        Me.Label152.TabIndex = 335
        Me.Label152.Text = "%"
        Me.Label153.BackColor = System.Drawing.SystemColors.Control
        Me.Label153.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label153.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label153.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label153.Location = New System.Drawing.Point(241, 158)
        Me.Label153.Name = "Label153"
        Me.Label153.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label153.Size = New System.Drawing.Size(17, 17)
        Me.Label153.TabIndex = 334
        Me.Label153.Text = "%"
        Me._tabRates_TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me._tabRates_TabPage2.Controls.Add(lblAUST)
        Me._tabRates_TabPage2.Controls.Add(lblUEL)
        Me._tabRates_TabPage2.Controls.Add(lblNICBand3)
        Me._tabRates_TabPage2.Controls.Add(_lblNIBandW_0)
        Me._tabRates_TabPage2.Controls.Add(_lblNIBandW_1)
        Me._tabRates_TabPage2.Controls.Add(_lblNIBandW_2)
        Me._tabRates_TabPage2.Controls.Add(_lblNIBandW_3)
        Me._tabRates_TabPage2.Controls.Add(_lblNIBandW_4)
        Me._tabRates_TabPage2.Controls.Add(_lblNIBandW_5)
        Me._tabRates_TabPage2.Controls.Add(_lblNIBandW_6)
        Me._tabRates_TabPage2.Controls.Add(_lblNIBandW_7)
        Me._tabRates_TabPage2.Controls.Add(_lblNIBandM_0)
        Me._tabRates_TabPage2.Controls.Add(_lblNIBandM_1)
        Me._tabRates_TabPage2.Controls.Add(_lblNIBandM_2)
        Me._tabRates_TabPage2.Controls.Add(_lblNIBandM_3)
        Me._tabRates_TabPage2.Controls.Add(_lblNIBandM_4)
        Me._tabRates_TabPage2.Controls.Add(_lblNIBandM_5)
        Me._tabRates_TabPage2.Controls.Add(_lblNIBandM_6)
        Me._tabRates_TabPage2.Controls.Add(_lblNIBandM_7)
        Me._tabRates_TabPage2.Controls.Add(_lblNIBandA_0)
        Me._tabRates_TabPage2.Controls.Add(_lblNIBandA_1)
        Me._tabRates_TabPage2.Controls.Add(_lblNIBandA_2)
        Me._tabRates_TabPage2.Controls.Add(_lblNIBandA_3)
        Me._tabRates_TabPage2.Controls.Add(_lblNIBandA_4)
        Me._tabRates_TabPage2.Controls.Add(_lblNIBandA_5)
        Me._tabRates_TabPage2.Controls.Add(_lblNIBandA_6)
        Me._tabRates_TabPage2.Controls.Add(_lblNIBandA_7)
        Me._tabRates_TabPage2.Controls.Add(_lblFormLabel_64)
        Me._tabRates_TabPage2.Controls.Add(_lblFormLabel_65)
        Me._tabRates_TabPage2.Controls.Add(_lblFormLabel_66)
        Me._tabRates_TabPage2.Controls.Add(_lblFormLabel_67)
        Me._tabRates_TabPage2.Controls.Add(_lblFormLabel_68)
        Me._tabRates_TabPage2.Controls.Add(_lblFormLabel_69)
        Me._tabRates_TabPage2.Controls.Add(_lblFormLabel_70)
        Me._tabRates_TabPage2.Controls.Add(_lblFormLabel_71)
        Me._tabRates_TabPage2.Controls.Add(_lblFormLabel_72)
        Me._tabRates_TabPage2.Controls.Add(lblNICBand1)
        Me._tabRates_TabPage2.Controls.Add(lblNICBand2)
        Me._tabRates_TabPage2.Location = New System.Drawing.Point(4, 40)
        Me._tabRates_TabPage2.Name = "_tabRates_TabPage2"
        Me._tabRates_TabPage2.Size = New System.Drawing.Size(606, 395)
        Me._tabRates_TabPage2.TabIndex = 2
        Me._tabRates_TabPage2.Text = "NIC Bands"
        Me.lblAUST.BackColor = System.Drawing.Color.Transparent
        Me.lblAUST.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAUST.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAUST.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAUST.Location = New System.Drawing.Point(296, 271)
        Me.lblAUST.Name = "lblAUST"
        Me.lblAUST.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAUST.Size = New System.Drawing.Size(142, 40)
        Me.lblAUST.TabIndex = 38
        Me.lblAUST.Text = "and Apprentice Upper Secondary Threshold"
        Me.lblUEL.BackColor = System.Drawing.Color.Transparent
        Me.lblUEL.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblUEL.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUEL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblUEL.Location = New System.Drawing.Point(273, 249)
        Me.lblUEL.Name = "lblUEL"
        Me.lblUEL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblUEL.Size = New System.Drawing.Size(165, 22)
        Me.lblUEL.TabIndex = 37
        Me.lblUEL.Text = "<<< Upper Secondary Threshold"
        Me.lblNICBand3.BackColor = System.Drawing.Color.Transparent
        Me.lblNICBand3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNICBand3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNICBand3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNICBand3.Location = New System.Drawing.Point(273, 153)
        Me.lblNICBand3.Name = "lblNICBand3"
        Me.lblNICBand3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNICBand3.Size = New System.Drawing.Size(154, 22)
        Me.lblNICBand3.TabIndex = 36
        Me.lblNICBand3.Text = "<<< Upper Accrual Point"
        Me._lblNIBandW_0.BackColor = System.Drawing.SystemColors.Info
        Me._lblNIBandW_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblNIBandW_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblNIBandW_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblNIBandW_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNIBandW.SetIndex(Me._lblNIBandW_0, CType(0, Short))
        Me._lblNIBandW_0.Location = New System.Drawing.Point(72, 80)
        Me._lblNIBandW_0.Name = "_lblNIBandW_0"
        Me._lblNIBandW_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblNIBandW_0.Size = New System.Drawing.Size(57, 17)
        Me._lblNIBandW_0.TabIndex = 1
        Me._lblNIBandW_0.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblNIBandW_1.BackColor = System.Drawing.SystemColors.Info
        Me._lblNIBandW_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblNIBandW_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblNIBandW_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblNIBandW_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNIBandW.SetIndex(Me._lblNIBandW_1, CType(1, Short))
        Me._lblNIBandW_1.Location = New System.Drawing.Point(72, 104)
        Me._lblNIBandW_1.Name = "_lblNIBandW_1"
        Me._lblNIBandW_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblNIBandW_1.Size = New System.Drawing.Size(57, 17)
        Me._lblNIBandW_1.TabIndex = 2
        Me._lblNIBandW_1.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblNIBandW_2.BackColor = System.Drawing.SystemColors.Info
        Me._lblNIBandW_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblNIBandW_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblNIBandW_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblNIBandW_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNIBandW.SetIndex(Me._lblNIBandW_2, CType(2, Short))
        Me._lblNIBandW_2.Location = New System.Drawing.Point(72, 128)
        Me._lblNIBandW_2.Name = "_lblNIBandW_2"
        Me._lblNIBandW_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblNIBandW_2.Size = New System.Drawing.Size(57, 17)
        Me._lblNIBandW_2.TabIndex = 3
        Me._lblNIBandW_2.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblNIBandW_3.BackColor = System.Drawing.SystemColors.Info
        Me._lblNIBandW_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblNIBandW_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblNIBandW_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblNIBandW_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNIBandW.SetIndex(Me._lblNIBandW_3, CType(3, Short))
        Me._lblNIBandW_3.Location = New System.Drawing.Point(72, 152)
        Me._lblNIBandW_3.Name = "_lblNIBandW_3"
        Me._lblNIBandW_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblNIBandW_3.Size = New System.Drawing.Size(57, 17)
        Me._lblNIBandW_3.TabIndex = 4
        Me._lblNIBandW_3.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblNIBandW_4.BackColor = System.Drawing.SystemColors.Info
        Me._lblNIBandW_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblNIBandW_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblNIBandW_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblNIBandW_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNIBandW.SetIndex(Me._lblNIBandW_4, CType(4, Short))
        Me._lblNIBandW_4.Location = New System.Drawing.Point(72, 176)
        Me._lblNIBandW_4.Name = "_lblNIBandW_4"
        Me._lblNIBandW_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblNIBandW_4.Size = New System.Drawing.Size(57, 17)
        Me._lblNIBandW_4.TabIndex = 5
        Me._lblNIBandW_4.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblNIBandW_5.BackColor = System.Drawing.SystemColors.Info
        Me._lblNIBandW_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblNIBandW_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblNIBandW_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblNIBandW_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNIBandW.SetIndex(Me._lblNIBandW_5, CType(5, Short))
        Me._lblNIBandW_5.Location = New System.Drawing.Point(72, 200)
        Me._lblNIBandW_5.Name = "_lblNIBandW_5"
        Me._lblNIBandW_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblNIBandW_5.Size = New System.Drawing.Size(57, 17)
        Me._lblNIBandW_5.TabIndex = 6
        Me._lblNIBandW_5.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblNIBandW_6.BackColor = System.Drawing.SystemColors.Info
        Me._lblNIBandW_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblNIBandW_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblNIBandW_6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblNIBandW_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNIBandW.SetIndex(Me._lblNIBandW_6, CType(6, Short))
        Me._lblNIBandW_6.Location = New System.Drawing.Point(72, 224)
        Me._lblNIBandW_6.Name = "_lblNIBandW_6"
        Me._lblNIBandW_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblNIBandW_6.Size = New System.Drawing.Size(57, 17)
        Me._lblNIBandW_6.TabIndex = 7
        Me._lblNIBandW_6.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblNIBandW_7.BackColor = System.Drawing.SystemColors.Info
        Me._lblNIBandW_7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblNIBandW_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblNIBandW_7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblNIBandW_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNIBandW.SetIndex(Me._lblNIBandW_7, CType(7, Short))
        Me._lblNIBandW_7.Location = New System.Drawing.Point(72, 248)
        Me._lblNIBandW_7.Name = "_lblNIBandW_7"
        Me._lblNIBandW_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblNIBandW_7.Size = New System.Drawing.Size(57, 17)
        Me._lblNIBandW_7.TabIndex = 8
        Me._lblNIBandW_7.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblNIBandM_0.BackColor = System.Drawing.SystemColors.Info
        Me._lblNIBandM_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblNIBandM_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblNIBandM_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblNIBandM_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNIBandM.SetIndex(Me._lblNIBandM_0, CType(0, Short))
        Me._lblNIBandM_0.Location = New System.Drawing.Point(144, 80)
        Me._lblNIBandM_0.Name = "_lblNIBandM_0"
        Me._lblNIBandM_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblNIBandM_0.Size = New System.Drawing.Size(57, 17)
        Me._lblNIBandM_0.TabIndex = 9
        Me._lblNIBandM_0.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblNIBandM_1.BackColor = System.Drawing.SystemColors.Info
        Me._lblNIBandM_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblNIBandM_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblNIBandM_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblNIBandM_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNIBandM.SetIndex(Me._lblNIBandM_1, CType(1, Short))
        Me._lblNIBandM_1.Location = New System.Drawing.Point(144, 104)
        Me._lblNIBandM_1.Name = "_lblNIBandM_1"
        Me._lblNIBandM_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblNIBandM_1.Size = New System.Drawing.Size(57, 17)
        Me._lblNIBandM_1.TabIndex = 10
        Me._lblNIBandM_1.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblNIBandM_2.BackColor = System.Drawing.SystemColors.Info
        Me._lblNIBandM_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblNIBandM_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblNIBandM_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblNIBandM_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNIBandM.SetIndex(Me._lblNIBandM_2, CType(2, Short))
        Me._lblNIBandM_2.Location = New System.Drawing.Point(144, 128)
        Me._lblNIBandM_2.Name = "_lblNIBandM_2"
        Me._lblNIBandM_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblNIBandM_2.Size = New System.Drawing.Size(57, 17)
        Me._lblNIBandM_2.TabIndex = 11
        Me._lblNIBandM_2.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblNIBandM_3.BackColor = System.Drawing.SystemColors.Info
        Me._lblNIBandM_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblNIBandM_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblNIBandM_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblNIBandM_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNIBandM.SetIndex(Me._lblNIBandM_3, CType(3, Short))
        Me._lblNIBandM_3.Location = New System.Drawing.Point(144, 152)
        Me._lblNIBandM_3.Name = "_lblNIBandM_3"
        Me._lblNIBandM_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblNIBandM_3.Size = New System.Drawing.Size(57, 17)
        Me._lblNIBandM_3.TabIndex = 12
        Me._lblNIBandM_3.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblNIBandM_4.BackColor = System.Drawing.SystemColors.Info
        Me._lblNIBandM_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblNIBandM_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblNIBandM_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblNIBandM_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNIBandM.SetIndex(Me._lblNIBandM_4, CType(4, Short))
        Me._lblNIBandM_4.Location = New System.Drawing.Point(144, 176)
        Me._lblNIBandM_4.Name = "_lblNIBandM_4"
        Me._lblNIBandM_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblNIBandM_4.Size = New System.Drawing.Size(57, 17)
        Me._lblNIBandM_4.TabIndex = 13
        Me._lblNIBandM_4.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblNIBandM_5.BackColor = System.Drawing.SystemColors.Info
        Me._lblNIBandM_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblNIBandM_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblNIBandM_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblNIBandM_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNIBandM.SetIndex(Me._lblNIBandM_5, CType(5, Short))
        Me._lblNIBandM_5.Location = New System.Drawing.Point(144, 200)
        Me._lblNIBandM_5.Name = "_lblNIBandM_5"
        Me._lblNIBandM_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblNIBandM_5.Size = New System.Drawing.Size(57, 17)
        Me._lblNIBandM_5.TabIndex = 14
        Me._lblNIBandM_5.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblNIBandM_6.BackColor = System.Drawing.SystemColors.Info
        Me._lblNIBandM_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblNIBandM_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblNIBandM_6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblNIBandM_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNIBandM.SetIndex(Me._lblNIBandM_6, CType(6, Short))
        Me._lblNIBandM_6.Location = New System.Drawing.Point(144, 224)
        Me._lblNIBandM_6.Name = "_lblNIBandM_6"
        Me._lblNIBandM_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblNIBandM_6.Size = New System.Drawing.Size(57, 17)
        Me._lblNIBandM_6.TabIndex = 15
        Me._lblNIBandM_6.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblNIBandM_7.BackColor = System.Drawing.SystemColors.Info
        Me._lblNIBandM_7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblNIBandM_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblNIBandM_7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblNIBandM_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNIBandM.SetIndex(Me._lblNIBandM_7, CType(7, Short))
        Me._lblNIBandM_7.Location = New System.Drawing.Point(144, 248)
        Me._lblNIBandM_7.Name = "_lblNIBandM_7"
        Me._lblNIBandM_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblNIBandM_7.Size = New System.Drawing.Size(57, 17)
        Me._lblNIBandM_7.TabIndex = 16
        Me._lblNIBandM_7.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblNIBandA_0.BackColor = System.Drawing.SystemColors.Info
        Me._lblNIBandA_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblNIBandA_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblNIBandA_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblNIBandA_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNIBandA.SetIndex(Me._lblNIBandA_0, CType(0, Short))
        Me._lblNIBandA_0.Location = New System.Drawing.Point(216, 80)
        Me._lblNIBandA_0.Name = "_lblNIBandA_0"
        Me._lblNIBandA_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblNIBandA_0.Size = New System.Drawing.Size(57, 17)
        Me._lblNIBandA_0.TabIndex = 17
        Me._lblNIBandA_0.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblNIBandA_1.BackColor = System.Drawing.SystemColors.Info
        Me._lblNIBandA_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblNIBandA_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblNIBandA_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblNIBandA_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNIBandA.SetIndex(Me._lblNIBandA_1, CType(1, Short))
        Me._lblNIBandA_1.Location = New System.Drawing.Point(216, 104)
        Me._lblNIBandA_1.Name = "_lblNIBandA_1"
        Me._lblNIBandA_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblNIBandA_1.Size = New System.Drawing.Size(57, 17)
        Me._lblNIBandA_1.TabIndex = 18
        Me._lblNIBandA_1.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblNIBandA_2.BackColor = System.Drawing.SystemColors.Info
        Me._lblNIBandA_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblNIBandA_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblNIBandA_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblNIBandA_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNIBandA.SetIndex(Me._lblNIBandA_2, CType(2, Short))
        Me._lblNIBandA_2.Location = New System.Drawing.Point(216, 128)
        Me._lblNIBandA_2.Name = "_lblNIBandA_2"
        Me._lblNIBandA_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblNIBandA_2.Size = New System.Drawing.Size(57, 17)
        Me._lblNIBandA_2.TabIndex = 19
        Me._lblNIBandA_2.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblNIBandA_3.BackColor = System.Drawing.SystemColors.Info
        Me._lblNIBandA_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblNIBandA_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblNIBandA_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblNIBandA_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNIBandA.SetIndex(Me._lblNIBandA_3, CType(3, Short))
        Me._lblNIBandA_3.Location = New System.Drawing.Point(216, 152)
        Me._lblNIBandA_3.Name = "_lblNIBandA_3"
        Me._lblNIBandA_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblNIBandA_3.Size = New System.Drawing.Size(57, 17)
        Me._lblNIBandA_3.TabIndex = 20
        Me._lblNIBandA_3.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblNIBandA_4.BackColor = System.Drawing.SystemColors.Info
        Me._lblNIBandA_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblNIBandA_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblNIBandA_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblNIBandA_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNIBandA.SetIndex(Me._lblNIBandA_4, CType(4, Short))
        Me._lblNIBandA_4.Location = New System.Drawing.Point(216, 176)
        Me._lblNIBandA_4.Name = "_lblNIBandA_4"
        Me._lblNIBandA_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblNIBandA_4.Size = New System.Drawing.Size(57, 17)
        Me._lblNIBandA_4.TabIndex = 21
        Me._lblNIBandA_4.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblNIBandA_5.BackColor = System.Drawing.SystemColors.Info
        Me._lblNIBandA_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblNIBandA_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblNIBandA_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblNIBandA_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNIBandA.SetIndex(Me._lblNIBandA_5, CType(5, Short))
        Me._lblNIBandA_5.Location = New System.Drawing.Point(216, 200)
        Me._lblNIBandA_5.Name = "_lblNIBandA_5"
        Me._lblNIBandA_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblNIBandA_5.Size = New System.Drawing.Size(57, 17)
        Me._lblNIBandA_5.TabIndex = 22
        Me._lblNIBandA_5.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblNIBandA_6.BackColor = System.Drawing.SystemColors.Info
        Me._lblNIBandA_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblNIBandA_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblNIBandA_6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblNIBandA_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNIBandA.SetIndex(Me._lblNIBandA_6, CType(6, Short))
        Me._lblNIBandA_6.Location = New System.Drawing.Point(216, 224)
        Me._lblNIBandA_6.Name = "_lblNIBandA_6"
        Me._lblNIBandA_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblNIBandA_6.Size = New System.Drawing.Size(57, 17)
        Me._lblNIBandA_6.TabIndex = 23
        Me._lblNIBandA_6.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblNIBandA_7.BackColor = System.Drawing.SystemColors.Info
        Me._lblNIBandA_7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblNIBandA_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblNIBandA_7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblNIBandA_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNIBandA.SetIndex(Me._lblNIBandA_7, CType(7, Short))
        Me._lblNIBandA_7.Location = New System.Drawing.Point(216, 248)
        Me._lblNIBandA_7.Name = "_lblNIBandA_7"
        Me._lblNIBandA_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblNIBandA_7.Size = New System.Drawing.Size(57, 17)
        Me._lblNIBandA_7.TabIndex = 24
        Me._lblNIBandA_7.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblFormLabel_64.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_64.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_64.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_64.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_64, CType(64, Short))
        Me._lblFormLabel_64.Location = New System.Drawing.Point(16, 80)
        Me._lblFormLabel_64.Name = "_lblFormLabel_64"
        Me._lblFormLabel_64.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_64.Size = New System.Drawing.Size(49, 17)
        Me._lblFormLabel_64.TabIndex = 25
        Me._lblFormLabel_64.Text = "LEL"
        Me._lblFormLabel_65.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_65.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_65.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_65.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_65, CType(65, Short))
        Me._lblFormLabel_65.Location = New System.Drawing.Point(16, 104)
        Me._lblFormLabel_65.Name = "_lblFormLabel_65"
        Me._lblFormLabel_65.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_65.Size = New System.Drawing.Size(49, 17)
        Me._lblFormLabel_65.TabIndex = 26
        Me._lblFormLabel_65.Text = "Band 1"
        Me._lblFormLabel_66.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_66.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_66.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_66.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_66, CType(66, Short))
        Me._lblFormLabel_66.Location = New System.Drawing.Point(16, 128)
        Me._lblFormLabel_66.Name = "_lblFormLabel_66"
        Me._lblFormLabel_66.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_66.Size = New System.Drawing.Size(49, 17)
        Me._lblFormLabel_66.TabIndex = 27
        Me._lblFormLabel_66.Text = "Band 2"
        Me._lblFormLabel_67.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_67.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_67.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_67.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_67, CType(67, Short))
        Me._lblFormLabel_67.Location = New System.Drawing.Point(16, 152)
        Me._lblFormLabel_67.Name = "_lblFormLabel_67"
        Me._lblFormLabel_67.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_67.Size = New System.Drawing.Size(49, 17)
        Me._lblFormLabel_67.TabIndex = 28
        Me._lblFormLabel_67.Text = "Band 3"
        Me._lblFormLabel_68.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_68.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_68.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_68.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_68, CType(68, Short))
        Me._lblFormLabel_68.Location = New System.Drawing.Point(16, 176)
        Me._lblFormLabel_68.Name = "_lblFormLabel_68"
        Me._lblFormLabel_68.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_68.Size = New System.Drawing.Size(49, 17)
        Me._lblFormLabel_68.TabIndex = 29
        Me._lblFormLabel_68.Text = "Band 4"
        Me._lblFormLabel_69.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_69.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_69.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_69.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_69, CType(69, Short))
        Me._lblFormLabel_69.Location = New System.Drawing.Point(16, 200)
        Me._lblFormLabel_69.Name = "_lblFormLabel_69"
        Me._lblFormLabel_69.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_69.Size = New System.Drawing.Size(49, 17)
        Me._lblFormLabel_69.TabIndex = 30
        Me._lblFormLabel_69.Text = "Band 5"
        Me._lblFormLabel_70.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_70.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_70.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_70.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_70, CType(70, Short))
        Me._lblFormLabel_70.Location = New System.Drawing.Point(16, 224)
        Me._lblFormLabel_70.Name = "_lblFormLabel_70"
        Me._lblFormLabel_70.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_70.Size = New System.Drawing.Size(49, 17)
        Me._lblFormLabel_70.TabIndex = 31
        Me._lblFormLabel_70.Text = "Band 6"
        Me._lblFormLabel_71.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_71.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_71.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_71.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_71, CType(71, Short))
        Me._lblFormLabel_71.Location = New System.Drawing.Point(16, 248)
        Me._lblFormLabel_71.Name = "_lblFormLabel_71"
        Me._lblFormLabel_71.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_71.Size = New System.Drawing.Size(49, 17)
        Me._lblFormLabel_71.TabIndex = 32
        Me._lblFormLabel_71.Text = "UEL"
        Me._lblFormLabel_72.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_72.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_72.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_72.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_72, CType(72, Short))
        Me._lblFormLabel_72.Location = New System.Drawing.Point(72, 50)
        Me._lblFormLabel_72.Name = "_lblFormLabel_72"
        Me._lblFormLabel_72.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_72.Size = New System.Drawing.Size(209, 23)
        Me._lblFormLabel_72.TabIndex = 33
        Me._lblFormLabel_72.Text = " WEEKLY        MONTHLY       ANNUAL"
        Me.lblNICBand1.BackColor = System.Drawing.Color.Transparent
        Me.lblNICBand1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNICBand1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNICBand1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me.lblNICBand1, CType(73, Short))
        Me.lblNICBand1.Location = New System.Drawing.Point(273, 104)
        Me.lblNICBand1.Name = "lblNICBand1"
        Me.lblNICBand1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNICBand1.Size = New System.Drawing.Size(155, 22)
        Me.lblNICBand1.TabIndex = 34
        Me.lblNICBand1.Text = "<<< Employee's ET"
        Me.lblNICBand2.BackColor = System.Drawing.Color.Transparent
        Me.lblNICBand2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNICBand2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNICBand2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me.lblNICBand2, CType(74, Short))
        Me.lblNICBand2.Location = New System.Drawing.Point(273, 129)
        Me.lblNICBand2.Name = "lblNICBand2"
        Me.lblNICBand2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNICBand2.Size = New System.Drawing.Size(154, 22)
        Me.lblNICBand2.TabIndex = 35
        Me.lblNICBand2.Text = "<<< Employer's ET"
        Me._tabRates_TabPage3.BackColor = System.Drawing.SystemColors.Control
        Me._tabRates_TabPage3.Controls.Add(fraStdNI2016Onwards)
        Me._tabRates_TabPage3.Controls.Add(fraStdNI2015Onwards)
        Me._tabRates_TabPage3.Controls.Add(_lblA2_0)
        Me._tabRates_TabPage3.Controls.Add(_lblA1_0)
        Me._tabRates_TabPage3.Controls.Add(_lblB1_0)
        Me._tabRates_TabPage3.Controls.Add(_lblC1_0)
        Me._tabRates_TabPage3.Controls.Add(_lblABC1_0)
        Me._tabRates_TabPage3.Controls.Add(_lblABC2_0)
        Me._tabRates_TabPage3.Controls.Add(_lblFormLabel_76)
        Me._tabRates_TabPage3.Controls.Add(_lblA1_1)
        Me._tabRates_TabPage3.Controls.Add(_lblA2_1)
        Me._tabRates_TabPage3.Controls.Add(_lblB1_1)
        Me._tabRates_TabPage3.Controls.Add(_lblC1_1)
        Me._tabRates_TabPage3.Controls.Add(_lblABC1_1)
        Me._tabRates_TabPage3.Controls.Add(_lblABC2_1)
        Me._tabRates_TabPage3.Controls.Add(_lblFormLabel_77)
        Me._tabRates_TabPage3.Controls.Add(_lblA1_2)
        Me._tabRates_TabPage3.Controls.Add(_lblA2_2)
        Me._tabRates_TabPage3.Controls.Add(_lblB1_2)
        Me._tabRates_TabPage3.Controls.Add(_lblC1_2)
        Me._tabRates_TabPage3.Controls.Add(_lblABC1_2)
        Me._tabRates_TabPage3.Controls.Add(_lblABC2_2)
        Me._tabRates_TabPage3.Controls.Add(_lblFormLabel_78)
        Me._tabRates_TabPage3.Controls.Add(_lblA1_3)
        Me._tabRates_TabPage3.Controls.Add(_lblA2_3)
        Me._tabRates_TabPage3.Controls.Add(_lblB1_3)
        Me._tabRates_TabPage3.Controls.Add(_lblC1_3)
        Me._tabRates_TabPage3.Controls.Add(_lblABC1_3)
        Me._tabRates_TabPage3.Controls.Add(_lblABC2_3)
        Me._tabRates_TabPage3.Controls.Add(_lblFormLabel_79)
        Me._tabRates_TabPage3.Controls.Add(_lblA1_4)
        Me._tabRates_TabPage3.Controls.Add(_lblA2_4)
        Me._tabRates_TabPage3.Controls.Add(_lblB1_4)
        Me._tabRates_TabPage3.Controls.Add(_lblC1_4)
        Me._tabRates_TabPage3.Controls.Add(_lblABC1_4)
        Me._tabRates_TabPage3.Controls.Add(_lblABC2_4)
        Me._tabRates_TabPage3.Controls.Add(_lblFormLabel_80)
        Me._tabRates_TabPage3.Controls.Add(_lblA1_5)
        Me._tabRates_TabPage3.Controls.Add(_lblA2_5)
        Me._tabRates_TabPage3.Controls.Add(_lblB1_5)
        Me._tabRates_TabPage3.Controls.Add(_lblC1_5)
        Me._tabRates_TabPage3.Controls.Add(_lblABC1_5)
        Me._tabRates_TabPage3.Controls.Add(_lblABC2_5)
        Me._tabRates_TabPage3.Controls.Add(_lblFormLabel_81)
        Me._tabRates_TabPage3.Controls.Add(_lblA1_6)
        Me._tabRates_TabPage3.Controls.Add(_lblA2_6)
        Me._tabRates_TabPage3.Controls.Add(_lblB1_6)
        Me._tabRates_TabPage3.Controls.Add(_lblC1_6)
        Me._tabRates_TabPage3.Controls.Add(_lblABC1_6)
        Me._tabRates_TabPage3.Controls.Add(_lblABC2_6)
        Me._tabRates_TabPage3.Controls.Add(_lblFormLabel_82)
        Me._tabRates_TabPage3.Controls.Add(_lblA1_7)
        Me._tabRates_TabPage3.Controls.Add(_lblA2_7)
        Me._tabRates_TabPage3.Controls.Add(_lblB1_7)
        Me._tabRates_TabPage3.Controls.Add(_lblC1_7)
        Me._tabRates_TabPage3.Controls.Add(_lblABC1_7)
        Me._tabRates_TabPage3.Controls.Add(_lblABC2_7)
        Me._tabRates_TabPage3.Controls.Add(_lblFormLabel_83)
        Me._tabRates_TabPage3.Controls.Add(lblStdNIMessage)
        Me._tabRates_TabPage3.Controls.Add(lblStdNIHeader2003Onwards)
        Me._tabRates_TabPage3.Controls.Add(_lblJ1_0)
        Me._tabRates_TabPage3.Controls.Add(_lblJ1_1)
        Me._tabRates_TabPage3.Controls.Add(_lblJ1_2)
        Me._tabRates_TabPage3.Controls.Add(_lblJ1_3)
        Me._tabRates_TabPage3.Controls.Add(_lblJ1_4)
        Me._tabRates_TabPage3.Controls.Add(_lblJ1_5)
        Me._tabRates_TabPage3.Controls.Add(_lblJ1_6)
        Me._tabRates_TabPage3.Controls.Add(_lblJ1_7)
        Me._tabRates_TabPage3.Controls.Add(lblStdNIHeaderPre2003)
        Me._tabRates_TabPage3.Location = New System.Drawing.Point(4, 40)
        Me._tabRates_TabPage3.Name = "_tabRates_TabPage3"
        Me._tabRates_TabPage3.Size = New System.Drawing.Size(606, 395)
        Me._tabRates_TabPage3.TabIndex = 3
        Me._tabRates_TabPage3.Text = "Std NI"
        Me.fraStdNI2016Onwards.Controls.Add(Me.lblStdNITableHUEL_2016Onwards)
        Me.fraStdNI2016Onwards.Controls.Add(lblStdNITableHBand6_2016Onwards)
        Me.fraStdNI2016Onwards.Controls.Add(lblStdNITableHBand5_2016Onwards)
        Me.fraStdNI2016Onwards.Controls.Add(lblStdNITableHBand4_2016Onwards)
        Me.fraStdNI2016Onwards.Controls.Add(lblStdNITableHBand3_2016Onwards)
        Me.fraStdNI2016Onwards.Controls.Add(lblStdNITableHBand2_2016Onwards)
        Me.fraStdNI2016Onwards.Controls.Add(lblStdNITableHBand1_2016Onwards)
        Me.fraStdNI2016Onwards.Controls.Add(lblStdNITableHLEL_2016Onwards)
        Me.fraStdNI2016Onwards.Controls.Add(Label28)
        Me.fraStdNI2016Onwards.Controls.Add(Label33)
        Me.fraStdNI2016Onwards.Controls.Add(Label39)
        Me.fraStdNI2016Onwards.Controls.Add(Me.lblStdNIErUnder21LEL_2016Onwards)
        Me.fraStdNI2016Onwards.Controls.Add(Me.lblStdNIErUnder21Band1_2016Onwards)
        Me.fraStdNI2016Onwards.Controls.Add(Me.lblStdNIErUnder21Band2_2016Onwards)
        Me.fraStdNI2016Onwards.Controls.Add(Me.lblStdNIErUnder21Band3_2016Onwards)
        Me.fraStdNI2016Onwards.Controls.Add(Me.lblStdNIErUnder21Band4_2016Onwards)
        Me.fraStdNI2016Onwards.Controls.Add(Me.lblStdNIErUnder21Band5_2016Onwards)
        Me.fraStdNI2016Onwards.Controls.Add(Me.lblStdNIErUnder21Band6_2016Onwards)
        Me.fraStdNI2016Onwards.Controls.Add(Me.lblStdNIErUnder21UEL_2016Onwards)
        Me.fraStdNI2016Onwards.Controls.Add(Me.lblStdNITableBLEL_2016Onwards)
        Me.fraStdNI2016Onwards.Controls.Add(Me.lblStdNITableALEL_2016Onwards)
    End Sub
#End Region
End Class
