Partial Class frmTaxRates
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart9()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTaxRates))
        Me._lblABC1_7.Size = New System.Drawing.Size(33, 17)
        Me._lblABC1_7.TabIndex = 91
        Me._lblABC1_7.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblABC2_7.BackColor = System.Drawing.SystemColors.Info
        Me._lblABC2_7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblABC2_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblABC2_7.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblABC2_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblABC2.SetIndex(Me._lblABC2_7, CType(7, Short))
        Me._lblABC2_7.Location = New System.Drawing.Point(336, 248)
        Me._lblABC2_7.Name = "_lblABC2_7"
        Me._lblABC2_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblABC2_7.Size = New System.Drawing.Size(33, 17)
        Me._lblABC2_7.TabIndex = 92
        Me._lblABC2_7.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblFormLabel_83.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_83.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_83.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_83.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_83, CType(83, Short))
        Me._lblFormLabel_83.Location = New System.Drawing.Point(24, 251)
        Me._lblFormLabel_83.Name = "_lblFormLabel_83"
        Me._lblFormLabel_83.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_83.Size = New System.Drawing.Size(49, 17)
        Me._lblFormLabel_83.TabIndex = 93
        Me._lblFormLabel_83.Text = "> UEL"
        Me.lblStdNIMessage.BackColor = System.Drawing.SystemColors.Control
        Me.lblStdNIMessage.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStdNIMessage.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStdNIMessage.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStdNIMessage.Location = New System.Drawing.Point(48, 280)
        Me.lblStdNIMessage.Name = "lblStdNIMessage"
        Me.lblStdNIMessage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStdNIMessage.Size = New System.Drawing.Size(313, 57)
        Me.lblStdNIMessage.TabIndex = 94
        Me.lblStdNIMessage.Text = "For earnings below LEL, no Employee or Employer NIC is payable. Above UEL, Employe" & _
        "e NIC is capped at the UEL earnings level but Employer NIC is due on all earning" & _
        "s."
        Me.lblStdNIHeader2003Onwards.BackColor = System.Drawing.SystemColors.Control
        Me.lblStdNIHeader2003Onwards.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStdNIHeader2003Onwards.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStdNIHeader2003Onwards.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStdNIHeader2003Onwards.Location = New System.Drawing.Point(88, 34)
        Me.lblStdNIHeader2003Onwards.Name = "lblStdNIHeader2003Onwards"
        Me.lblStdNIHeader2003Onwards.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStdNIHeader2003Onwards.Size = New System.Drawing.Size(294, 31)
        Me.lblStdNIHeader2003Onwards.TabIndex = 229
        Me.lblStdNIHeader2003Onwards.Text = "       Table A        Table     Table    Table          Employer       <LEL       >LEL       B           C            J          <LEL    >LEL"
        Me._lblJ1_0.BackColor = System.Drawing.SystemColors.Info
        Me._lblJ1_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblJ1_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblJ1_0.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblJ1_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblJ1.SetIndex(Me._lblJ1_0, CType(0, Short))
        Me._lblJ1_0.Location = New System.Drawing.Point(248, 80)
        Me._lblJ1_0.Name = "_lblJ1_0"
        Me._lblJ1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblJ1_0.Size = New System.Drawing.Size(33, 17)
        Me._lblJ1_0.TabIndex = 232
        Me._lblJ1_0.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblJ1_1.BackColor = System.Drawing.SystemColors.Info
        Me._lblJ1_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblJ1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblJ1_1.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblJ1_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblJ1.SetIndex(Me._lblJ1_1, CType(1, Short))
        Me._lblJ1_1.Location = New System.Drawing.Point(248, 104)
        Me._lblJ1_1.Name = "_lblJ1_1"
        Me._lblJ1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblJ1_1.Size = New System.Drawing.Size(33, 17)
        Me._lblJ1_1.TabIndex = 233
        Me._lblJ1_1.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblJ1_2.BackColor = System.Drawing.SystemColors.Info
        Me._lblJ1_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblJ1_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblJ1_2.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblJ1_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblJ1.SetIndex(Me._lblJ1_2, CType(2, Short))
        Me._lblJ1_2.Location = New System.Drawing.Point(248, 128)
        Me._lblJ1_2.Name = "_lblJ1_2"
        Me._lblJ1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblJ1_2.Size = New System.Drawing.Size(33, 17)
        Me._lblJ1_2.TabIndex = 234
        Me._lblJ1_2.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblJ1_3.BackColor = System.Drawing.SystemColors.Info
        Me._lblJ1_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblJ1_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblJ1_3.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblJ1_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblJ1.SetIndex(Me._lblJ1_3, CType(3, Short))
        Me._lblJ1_3.Location = New System.Drawing.Point(248, 152)
        Me._lblJ1_3.Name = "_lblJ1_3"
        Me._lblJ1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblJ1_3.Size = New System.Drawing.Size(33, 17)
        Me._lblJ1_3.TabIndex = 235
        Me._lblJ1_3.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblJ1_4.BackColor = System.Drawing.SystemColors.Info
        Me._lblJ1_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblJ1_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblJ1_4.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblJ1_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblJ1.SetIndex(Me._lblJ1_4, CType(4, Short))
        Me._lblJ1_4.Location = New System.Drawing.Point(248, 176)
        Me._lblJ1_4.Name = "_lblJ1_4"
        Me._lblJ1_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblJ1_4.Size = New System.Drawing.Size(33, 17)
        Me._lblJ1_4.TabIndex = 236
        Me._lblJ1_4.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblJ1_5.BackColor = System.Drawing.SystemColors.Info
        Me._lblJ1_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblJ1_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblJ1_5.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblJ1_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblJ1.SetIndex(Me._lblJ1_5, CType(5, Short))
        Me._lblJ1_5.Location = New System.Drawing.Point(248, 200)
        Me._lblJ1_5.Name = "_lblJ1_5"
        Me._lblJ1_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblJ1_5.Size = New System.Drawing.Size(33, 17)
        Me._lblJ1_5.TabIndex = 237
        Me._lblJ1_5.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblJ1_6.BackColor = System.Drawing.SystemColors.Info
        Me._lblJ1_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblJ1_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblJ1_6.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblJ1_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblJ1.SetIndex(Me._lblJ1_6, CType(6, Short))
        Me._lblJ1_6.Location = New System.Drawing.Point(248, 224)
        Me._lblJ1_6.Name = "_lblJ1_6"
        Me._lblJ1_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblJ1_6.Size = New System.Drawing.Size(33, 17)
        Me._lblJ1_6.TabIndex = 238
        Me._lblJ1_6.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblJ1_7.BackColor = System.Drawing.SystemColors.Info
        Me._lblJ1_7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblJ1_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblJ1_7.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblJ1_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblJ1.SetIndex(Me._lblJ1_7, CType(7, Short))
        Me._lblJ1_7.Location = New System.Drawing.Point(248, 248)
        Me._lblJ1_7.Name = "_lblJ1_7"
        Me._lblJ1_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblJ1_7.Size = New System.Drawing.Size(33, 17)
        Me._lblJ1_7.TabIndex = 239
        Me._lblJ1_7.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblStdNIHeaderPre2003.BackColor = System.Drawing.SystemColors.Control
        Me.lblStdNIHeaderPre2003.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStdNIHeaderPre2003.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStdNIHeaderPre2003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStdNIHeaderPre2003.Location = New System.Drawing.Point(88, 34)
        Me.lblStdNIHeaderPre2003.Name = "lblStdNIHeaderPre2003"
        Me.lblStdNIHeaderPre2003.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStdNIHeaderPre2003.Size = New System.Drawing.Size(249, 32)
        Me.lblStdNIHeaderPre2003.TabIndex = 42
        Me.lblStdNIHeaderPre2003.Text = "       Table A        Table     Table          Employer       <LEL       >LEL       B           C           <LEL    >LEL"
        Me._tabRates_TabPage4.BackColor = System.Drawing.SystemColors.Control
        Me._tabRates_TabPage4.Controls.Add(Me.lblCOSRSFinished)
        Me._tabRates_TabPage4.Controls.Add(Me.fraCOSRS2015Onwards)
        Me._tabRates_TabPage4.Controls.Add(Me.lblCOSRSHeader2003Onwards)
        Me._tabRates_TabPage4.Controls.Add(Me.lblCOSRSHeaderPre2003)
        Me._tabRates_TabPage4.Controls.Add(Me.lblCOSRSMessage)
        Me._tabRates_TabPage4.Controls.Add(Me._lblFormLabel_88)
        Me._tabRates_TabPage4.Controls.Add(Me._lblABC2_8)
        Me._tabRates_TabPage4.Controls.Add(Me._lblABC1_8)
        Me._tabRates_TabPage4.Controls.Add(Me._lblC1_8)
        Me._tabRates_TabPage4.Controls.Add(Me._lblB1_8)
        Me._tabRates_TabPage4.Controls.Add(Me._lblA2_8)
        Me._tabRates_TabPage4.Controls.Add(Me._lblA1_8)
        Me._tabRates_TabPage4.Controls.Add(Me._lblFormLabel_89)
        Me._tabRates_TabPage4.Controls.Add(Me._lblABC2_9)
        Me._tabRates_TabPage4.Controls.Add(Me._lblABC1_9)
        Me._tabRates_TabPage4.Controls.Add(Me._lblC1_9)
        Me._tabRates_TabPage4.Controls.Add(Me._lblB1_9)
        Me._tabRates_TabPage4.Controls.Add(Me._lblA2_9)
        Me._tabRates_TabPage4.Controls.Add(Me._lblA1_9)
        Me._tabRates_TabPage4.Controls.Add(Me._lblFormLabel_90)
        Me._tabRates_TabPage4.Controls.Add(Me._lblABC2_10)
        Me._tabRates_TabPage4.Controls.Add(Me._lblABC1_10)
        Me._tabRates_TabPage4.Controls.Add(Me._lblC1_10)
        Me._tabRates_TabPage4.Controls.Add(Me._lblB1_10)
        Me._tabRates_TabPage4.Controls.Add(Me._lblA2_10)
        Me._tabRates_TabPage4.Controls.Add(Me._lblA1_10)
        Me._tabRates_TabPage4.Controls.Add(Me._lblFormLabel_91)
        Me._tabRates_TabPage4.Controls.Add(Me._lblABC2_11)
        Me._tabRates_TabPage4.Controls.Add(Me._lblABC1_11)
        Me._tabRates_TabPage4.Controls.Add(Me._lblC1_11)
        Me._tabRates_TabPage4.Controls.Add(Me._lblB1_11)
        Me._tabRates_TabPage4.Controls.Add(Me._lblA2_11)
        Me._tabRates_TabPage4.Controls.Add(Me._lblA1_11)
        Me._tabRates_TabPage4.Controls.Add(Me._lblFormLabel_92)
        Me._tabRates_TabPage4.Controls.Add(Me._lblABC2_12)
        Me._tabRates_TabPage4.Controls.Add(Me._lblABC1_12)
        Me._tabRates_TabPage4.Controls.Add(Me._lblC1_12)
        Me._tabRates_TabPage4.Controls.Add(Me._lblB1_12)
        Me._tabRates_TabPage4.Controls.Add(Me._lblA2_12)
        Me._tabRates_TabPage4.Controls.Add(Me._lblA1_12)
        Me._tabRates_TabPage4.Controls.Add(Me._lblFormLabel_93)
        Me._tabRates_TabPage4.Controls.Add(Me._lblABC2_13)
        Me._tabRates_TabPage4.Controls.Add(Me._lblABC1_13)
        Me._tabRates_TabPage4.Controls.Add(Me._lblC1_13)
        Me._tabRates_TabPage4.Controls.Add(Me._lblB1_13)
        Me._tabRates_TabPage4.Controls.Add(Me._lblA2_13)
        Me._tabRates_TabPage4.Controls.Add(Me._lblA1_13)
        Me._tabRates_TabPage4.Controls.Add(Me._lblFormLabel_94)
        Me._tabRates_TabPage4.Controls.Add(Me._lblABC2_14)
        Me._tabRates_TabPage4.Controls.Add(Me._lblABC1_14)
        Me._tabRates_TabPage4.Controls.Add(Me._lblC1_14)
        Me._tabRates_TabPage4.Controls.Add(Me._lblB1_14)
        Me._tabRates_TabPage4.Controls.Add(Me._lblA2_14)
        Me._tabRates_TabPage4.Controls.Add(Me._lblA1_14)
        Me._tabRates_TabPage4.Controls.Add(Me._lblFormLabel_95)
        Me._tabRates_TabPage4.Controls.Add(Me._lblABC2_15)
        Me._tabRates_TabPage4.Controls.Add(Me._lblABC1_15)
        Me._tabRates_TabPage4.Controls.Add(Me._lblC1_15)
        Me._tabRates_TabPage4.Controls.Add(Me._lblB1_15)
        Me._tabRates_TabPage4.Controls.Add(Me._lblA2_15)
        Me._tabRates_TabPage4.Controls.Add(Me._lblA1_15)
        Me._tabRates_TabPage4.Controls.Add(Me._lblFormLabel_96)
        Me._tabRates_TabPage4.Controls.Add(Me._lblL1_0)
        Me._tabRates_TabPage4.Controls.Add(Me._lblL1_1)
        Me._tabRates_TabPage4.Controls.Add(Me._lblL1_2)
        Me._tabRates_TabPage4.Controls.Add(Me._lblL1_3)
        Me._tabRates_TabPage4.Controls.Add(Me._lblL1_4)
        Me._tabRates_TabPage4.Controls.Add(Me._lblL1_5)
        Me._tabRates_TabPage4.Controls.Add(Me._lblL1_6)
        Me._tabRates_TabPage4.Controls.Add(Me._lblL1_7)
        Me._tabRates_TabPage4.Location = New System.Drawing.Point(4, 40)
        Me._tabRates_TabPage4.Name = "_tabRates_TabPage4"
        Me._tabRates_TabPage4.Size = New System.Drawing.Size(606, 395)
        Me._tabRates_TabPage4.TabIndex = 4
        Me._tabRates_TabPage4.Text = "COSRS"
        Me.lblCOSRSFinished.BackColor = System.Drawing.SystemColors.Control
        Me.lblCOSRSFinished.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCOSRSFinished.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCOSRSFinished.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCOSRSFinished.Location = New System.Drawing.Point(9, 317)
        Me.lblCOSRSFinished.Name = "lblCOSRSFinished"
        Me.lblCOSRSFinished.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCOSRSFinished.Size = New System.Drawing.Size(530, 78)
        Me.lblCOSRSFinished.TabIndex = 250
        Me.lblCOSRSFinished.Text = resources.GetString("lblCOSRSFinished.Text")
        Me.fraCOSRS2015Onwards.Controls.Add(Me.Label20)
        Me.fraCOSRS2015Onwards.Controls.Add(Me.Label22)
        Me.fraCOSRS2015Onwards.Controls.Add(Me.Label24)
        Me.fraCOSRS2015Onwards.Controls.Add(Me.lblCOSRSErUnder21LEL)
        Me.fraCOSRS2015Onwards.Controls.Add(Me.lblCOSRSErUnder21Band1)
        Me.fraCOSRS2015Onwards.Controls.Add(Me.lblCOSRSErUnder21Band2)
        Me.fraCOSRS2015Onwards.Controls.Add(Me.lblCOSRSErUnder21Band3)
        Me.fraCOSRS2015Onwards.Controls.Add(Me.lblCOSRSErUnder21Band4)
        Me.fraCOSRS2015Onwards.Controls.Add(Me.lblCOSRSErUnder21Band5)
        Me.fraCOSRS2015Onwards.Controls.Add(Me.lblCOSRSErUnder21Band6)
        Me.fraCOSRS2015Onwards.Controls.Add(Me.lblCOSRSErUnder21UEL)
        Me.fraCOSRS2015Onwards.Controls.Add(Me.lblCOSRSTableELEL)
        Me.fraCOSRS2015Onwards.Controls.Add(Me.lblCOSRSTableDLEL)
        Me.fraCOSRS2015Onwards.Controls.Add(Me.lblCOSRSTableCLEL)
        Me.fraCOSRS2015Onwards.Controls.Add(Me.lblCOSRSTableLLEL)
        Me.fraCOSRS2015Onwards.Controls.Add(Me.lblCOSRSTableILEL)
        Me.fraCOSRS2015Onwards.Controls.Add(Me.lblCOSRSTableKLEL)
        Me.fraCOSRS2015Onwards.Controls.Add(Me.Label60)
        Me.fraCOSRS2015Onwards.Controls.Add(Me.lblCOSRSTableDBand1)
        Me.fraCOSRS2015Onwards.Controls.Add(Me.lblCOSRSTableEBand1)
        Me.fraCOSRS2015Onwards.Controls.Add(Me.lblCOSRSTableCBand1)
        Me.fraCOSRS2015Onwards.Controls.Add(Me.lblCOSRSTableLBand1)
        Me.fraCOSRS2015Onwards.Controls.Add(Me.lblCOSRSTableIBand1)
        Me.fraCOSRS2015Onwards.Controls.Add(Me.lblCOSRSTableKBand1)
        Me.fraCOSRS2015Onwards.Controls.Add(Me.Label69)
        Me.fraCOSRS2015Onwards.Controls.Add(Me.lblCOSRSTableDBand2)
        Me.fraCOSRS2015Onwards.Controls.Add(Me.lblCOSRSTableEBand2)
        Me.fraCOSRS2015Onwards.Controls.Add(Me.lblCOSRSTableCBand2)
        Me.fraCOSRS2015Onwards.Controls.Add(Me.lblCOSRSTableLBand2)
        Me.fraCOSRS2015Onwards.Controls.Add(Me.lblCOSRSTableIBand2)
        Me.fraCOSRS2015Onwards.Controls.Add(Me.lblCOSRSTableKBand2)
        Me.fraCOSRS2015Onwards.Controls.Add(Me.Label78)
        Me.fraCOSRS2015Onwards.Controls.Add(Me.lblCOSRSTableDBand3)
        Me.fraCOSRS2015Onwards.Controls.Add(Me.lblCOSRSTableEBand3)
        Me.fraCOSRS2015Onwards.Controls.Add(Me.lblCOSRSTableCBand3)
        Me.fraCOSRS2015Onwards.Controls.Add(Me.lblCOSRSTableLBand3)
        Me.fraCOSRS2015Onwards.Controls.Add(Me.lblCOSRSTableIBand3)
        Me.fraCOSRS2015Onwards.Controls.Add(Me.lblCOSRSTableKBand3)
        Me.fraCOSRS2015Onwards.Controls.Add(Me.Label86)
        Me.fraCOSRS2015Onwards.Controls.Add(Me.lblCOSRSTableDBand4)
        Me.fraCOSRS2015Onwards.Controls.Add(Me.lblCOSRSTableEBand4)
        Me.fraCOSRS2015Onwards.Controls.Add(Me.lblCOSRSTableCBand4)
        Me.fraCOSRS2015Onwards.Controls.Add(Me.lblCOSRSTableLBand4)
        Me.fraCOSRS2015Onwards.Controls.Add(Me.lblCOSRSTableIBand4)
        Me.fraCOSRS2015Onwards.Controls.Add(Me.lblCOSRSTableKBand4)
        Me.fraCOSRS2015Onwards.Controls.Add(Me.Label94)
        Me.fraCOSRS2015Onwards.Controls.Add(Me.lblCOSRSTableDBand5)
        Me.fraCOSRS2015Onwards.Controls.Add(Me.lblCOSRSTableEBand5)
        Me.fraCOSRS2015Onwards.Controls.Add(Me.lblCOSRSTableCBand5)
        Me.fraCOSRS2015Onwards.Controls.Add(Me.lblCOSRSTableLBand5)
        Me.fraCOSRS2015Onwards.Controls.Add(Me.lblCOSRSTableIBand5)
        Me.fraCOSRS2015Onwards.Controls.Add(Me.lblCOSRSTableKBand5)
        Me.fraCOSRS2015Onwards.Controls.Add(Me.Label102)
        Me.fraCOSRS2015Onwards.Controls.Add(Me.lblCOSRSTableDBand6)
        Me.fraCOSRS2015Onwards.Controls.Add(Me.lblCOSRSTableEBand6)
        Me.fraCOSRS2015Onwards.Controls.Add(Me.lblCOSRSTableCBand6)
        Me.fraCOSRS2015Onwards.Controls.Add(Me.lblCOSRSTableLBand6)
        Me.fraCOSRS2015Onwards.Controls.Add(Me.lblCOSRSTableIBand6)
        Me.fraCOSRS2015Onwards.Controls.Add(Me.lblCOSRSTableKBand6)
        Me.fraCOSRS2015Onwards.Controls.Add(Me.Label109)
        Me.fraCOSRS2015Onwards.Controls.Add(Me.lblCOSRSTableDUEL)
        Me.fraCOSRS2015Onwards.Controls.Add(Me.lblCOSRSTableEUEL)
        Me.fraCOSRS2015Onwards.Controls.Add(Me.lblCOSRSTableCUEL)
        Me.fraCOSRS2015Onwards.Controls.Add(Me.lblCOSRSTableLUEL)
        Me.fraCOSRS2015Onwards.Controls.Add(Me.lblCOSRSTableIUEL)
        Me.fraCOSRS2015Onwards.Controls.Add(Me.lblCOSRSTableKUEL)
        Me.fraCOSRS2015Onwards.Controls.Add(Me.Label119)
        Me.fraCOSRS2015Onwards.Controls.Add(Me.lblCOSRSErOver21LEL)
        Me.fraCOSRS2015Onwards.Controls.Add(Me.lblCOSRSErOver21Band1)
        Me.fraCOSRS2015Onwards.Controls.Add(Me.lblCOSRSErOver21Band2)
        Me.fraCOSRS2015Onwards.Controls.Add(Me.lblCOSRSErOver21Band3)
        Me.fraCOSRS2015Onwards.Controls.Add(Me.lblCOSRSErOver21Band4)
        Me.fraCOSRS2015Onwards.Controls.Add(Me.lblCOSRSErOver21Band5)
        Me.fraCOSRS2015Onwards.Controls.Add(Me.lblCOSRSErOver21Band6)
        Me.fraCOSRS2015Onwards.Controls.Add(Me.lblCOSRSErOver21UEL)
        Me.fraCOSRS2015Onwards.Controls.Add(Me.Label128)
        Me.fraCOSRS2015Onwards.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraCOSRS2015Onwards.Location = New System.Drawing.Point(3, 12)
        Me.fraCOSRS2015Onwards.Name = "fraCOSRS2015Onwards"
        Me.fraCOSRS2015Onwards.Size = New System.Drawing.Size(430, 265)
        Me.fraCOSRS2015Onwards.TabIndex = 249
        Me.fraCOSRS2015Onwards.TabStop = False
        Me.fraCOSRS2015Onwards.UseWaitCursor = True
        Me.Label20.BackColor = System.Drawing.SystemColors.Control
        Me.Label20.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.Label20.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(295, 14)
        Me.Label20.Name = "Label20"
        Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label20.Size = New System.Drawing.Size(103, 17)
        Me.Label20.TabIndex = 314
        Me.Label20.Text = "Under 21 year old's"
        Me.Label20.UseWaitCursor = True
        Me.Label22.BackColor = System.Drawing.SystemColors.Control
        Me.Label22.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.Label22.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(58, 46)
        Me.Label22.Name = "Label22"
        Me.Label22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label22.Size = New System.Drawing.Size(357, 17)
        Me.Label22.TabIndex = 313
        Me.Label22.Text = "    D           E           C           L                                I           K"
        Me.Label22.UseWaitCursor = True
        Me.Label24.BackColor = System.Drawing.SystemColors.Control
        Me.Label24.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.Label24.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label24.Location = New System.Drawing.Point(58, 31)
        Me.Label24.Name = "Label24"
        Me.Label24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label24.Size = New System.Drawing.Size(366, 17)
        Me.Label24.TabIndex = 312
        Me.Label24.Text = "Table     Table     Table     Table      Employer    Table    Table     Employer"
        Me.Label24.UseWaitCursor = True
        Me.lblCOSRSErUnder21LEL.BackColor = System.Drawing.SystemColors.Info
        Me.lblCOSRSErUnder21LEL.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCOSRSErUnder21LEL.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.lblCOSRSErUnder21LEL.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCOSRSErUnder21LEL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCOSRSErUnder21LEL.Location = New System.Drawing.Point(373, 68)
        Me.lblCOSRSErUnder21LEL.Name = "lblCOSRSErUnder21LEL"
        Me.lblCOSRSErUnder21LEL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCOSRSErUnder21LEL.Size = New System.Drawing.Size(33, 17)
        Me.lblCOSRSErUnder21LEL.TabIndex = 304
        Me.lblCOSRSErUnder21LEL.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblCOSRSErUnder21LEL.UseWaitCursor = True
        Me.lblCOSRSErUnder21Band1.BackColor = System.Drawing.SystemColors.Info
        Me.lblCOSRSErUnder21Band1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCOSRSErUnder21Band1.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.lblCOSRSErUnder21Band1.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCOSRSErUnder21Band1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCOSRSErUnder21Band1.Location = New System.Drawing.Point(373, 92)
        Me.lblCOSRSErUnder21Band1.Name = "lblCOSRSErUnder21Band1"
        Me.lblCOSRSErUnder21Band1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCOSRSErUnder21Band1.Size = New System.Drawing.Size(33, 17)
        Me.lblCOSRSErUnder21Band1.TabIndex = 305
        Me.lblCOSRSErUnder21Band1.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblCOSRSErUnder21Band1.UseWaitCursor = True
        Me.lblCOSRSErUnder21Band2.BackColor = System.Drawing.SystemColors.Info
        Me.lblCOSRSErUnder21Band2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCOSRSErUnder21Band2.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.lblCOSRSErUnder21Band2.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCOSRSErUnder21Band2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCOSRSErUnder21Band2.Location = New System.Drawing.Point(373, 116)
        Me.lblCOSRSErUnder21Band2.Name = "lblCOSRSErUnder21Band2"
        Me.lblCOSRSErUnder21Band2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCOSRSErUnder21Band2.Size = New System.Drawing.Size(33, 17)
        Me.lblCOSRSErUnder21Band2.TabIndex = 306
        Me.lblCOSRSErUnder21Band2.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblCOSRSErUnder21Band2.UseWaitCursor = True
        Me.lblCOSRSErUnder21Band3.BackColor = System.Drawing.SystemColors.Info
        Me.lblCOSRSErUnder21Band3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCOSRSErUnder21Band3.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.lblCOSRSErUnder21Band3.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCOSRSErUnder21Band3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCOSRSErUnder21Band3.Location = New System.Drawing.Point(373, 140)
        Me.lblCOSRSErUnder21Band3.Name = "lblCOSRSErUnder21Band3"
        Me.lblCOSRSErUnder21Band3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCOSRSErUnder21Band3.Size = New System.Drawing.Size(33, 17)
        Me.lblCOSRSErUnder21Band3.TabIndex = 307
        Me.lblCOSRSErUnder21Band3.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblCOSRSErUnder21Band3.UseWaitCursor = True
        Me.lblCOSRSErUnder21Band4.BackColor = System.Drawing.SystemColors.Info
        Me.lblCOSRSErUnder21Band4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCOSRSErUnder21Band4.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.lblCOSRSErUnder21Band4.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCOSRSErUnder21Band4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCOSRSErUnder21Band4.Location = New System.Drawing.Point(373, 164)
        Me.lblCOSRSErUnder21Band4.Name = "lblCOSRSErUnder21Band4"
        Me.lblCOSRSErUnder21Band4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCOSRSErUnder21Band4.Size = New System.Drawing.Size(33, 17)
        Me.lblCOSRSErUnder21Band4.TabIndex = 308
        Me.lblCOSRSErUnder21Band4.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblCOSRSErUnder21Band4.UseWaitCursor = True
        Me.lblCOSRSErUnder21Band5.BackColor = System.Drawing.SystemColors.Info
        Me.lblCOSRSErUnder21Band5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCOSRSErUnder21Band5.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.lblCOSRSErUnder21Band5.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCOSRSErUnder21Band5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCOSRSErUnder21Band5.Location = New System.Drawing.Point(373, 188)
        Me.lblCOSRSErUnder21Band5.Name = "lblCOSRSErUnder21Band5"
        Me.lblCOSRSErUnder21Band5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCOSRSErUnder21Band5.Size = New System.Drawing.Size(33, 17)
        Me.lblCOSRSErUnder21Band5.TabIndex = 309
        Me.lblCOSRSErUnder21Band5.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblCOSRSErUnder21Band5.UseWaitCursor = True
        Me.lblCOSRSErUnder21Band6.BackColor = System.Drawing.SystemColors.Info
        Me.lblCOSRSErUnder21Band6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCOSRSErUnder21Band6.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.lblCOSRSErUnder21Band6.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCOSRSErUnder21Band6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCOSRSErUnder21Band6.Location = New System.Drawing.Point(373, 212)
        Me.lblCOSRSErUnder21Band6.Name = "lblCOSRSErUnder21Band6"
        Me.lblCOSRSErUnder21Band6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCOSRSErUnder21Band6.Size = New System.Drawing.Size(33, 17)
        Me.lblCOSRSErUnder21Band6.TabIndex = 310
        Me.lblCOSRSErUnder21Band6.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblCOSRSErUnder21Band6.UseWaitCursor = True
        Me.lblCOSRSErUnder21UEL.BackColor = System.Drawing.SystemColors.Info
        Me.lblCOSRSErUnder21UEL.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCOSRSErUnder21UEL.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.lblCOSRSErUnder21UEL.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCOSRSErUnder21UEL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCOSRSErUnder21UEL.Location = New System.Drawing.Point(373, 236)
        Me.lblCOSRSErUnder21UEL.Name = "lblCOSRSErUnder21UEL"
        Me.lblCOSRSErUnder21UEL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCOSRSErUnder21UEL.Size = New System.Drawing.Size(33, 17)
        Me.lblCOSRSErUnder21UEL.TabIndex = 311
        Me.lblCOSRSErUnder21UEL.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblCOSRSErUnder21UEL.UseWaitCursor = True
        Me.lblCOSRSTableELEL.BackColor = System.Drawing.SystemColors.Info
        Me.lblCOSRSTableELEL.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCOSRSTableELEL.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.lblCOSRSTableELEL.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCOSRSTableELEL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCOSRSTableELEL.Location = New System.Drawing.Point(101, 68)
        Me.lblCOSRSTableELEL.Name = "lblCOSRSTableELEL"
        Me.lblCOSRSTableELEL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCOSRSTableELEL.Size = New System.Drawing.Size(33, 17)
        Me.lblCOSRSTableELEL.TabIndex = 240
        Me.lblCOSRSTableELEL.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblCOSRSTableELEL.UseWaitCursor = True
        Me.lblCOSRSTableDLEL.BackColor = System.Drawing.SystemColors.Info
        Me.lblCOSRSTableDLEL.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCOSRSTableDLEL.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.lblCOSRSTableDLEL.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCOSRSTableDLEL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCOSRSTableDLEL.Location = New System.Drawing.Point(61, 68)
        Me.lblCOSRSTableDLEL.Name = "lblCOSRSTableDLEL"
        Me.lblCOSRSTableDLEL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCOSRSTableDLEL.Size = New System.Drawing.Size(33, 17)
        Me.lblCOSRSTableDLEL.TabIndex = 241
        Me.lblCOSRSTableDLEL.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblCOSRSTableDLEL.UseWaitCursor = True
        Me.lblCOSRSTableCLEL.BackColor = System.Drawing.SystemColors.Info
        Me.lblCOSRSTableCLEL.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCOSRSTableCLEL.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.lblCOSRSTableCLEL.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCOSRSTableCLEL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCOSRSTableCLEL.Location = New System.Drawing.Point(141, 68)
        Me.lblCOSRSTableCLEL.Name = "lblCOSRSTableCLEL"
        Me.lblCOSRSTableCLEL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCOSRSTableCLEL.Size = New System.Drawing.Size(33, 17)
        Me.lblCOSRSTableCLEL.TabIndex = 242
        Me.lblCOSRSTableCLEL.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblCOSRSTableCLEL.UseWaitCursor = True
        Me.lblCOSRSTableLLEL.BackColor = System.Drawing.SystemColors.Info
        Me.lblCOSRSTableLLEL.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCOSRSTableLLEL.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.lblCOSRSTableLLEL.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCOSRSTableLLEL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCOSRSTableLLEL.Location = New System.Drawing.Point(181, 68)
        Me.lblCOSRSTableLLEL.Name = "lblCOSRSTableLLEL"
        Me.lblCOSRSTableLLEL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCOSRSTableLLEL.Size = New System.Drawing.Size(33, 17)
        Me.lblCOSRSTableLLEL.TabIndex = 243
        Me.lblCOSRSTableLLEL.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblCOSRSTableLLEL.UseWaitCursor = True
        Me.lblCOSRSTableILEL.BackColor = System.Drawing.SystemColors.Info
        Me.lblCOSRSTableILEL.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCOSRSTableILEL.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.lblCOSRSTableILEL.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCOSRSTableILEL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCOSRSTableILEL.Location = New System.Drawing.Point(281, 68)
        Me.lblCOSRSTableILEL.Name = "lblCOSRSTableILEL"
        Me.lblCOSRSTableILEL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCOSRSTableILEL.Size = New System.Drawing.Size(33, 17)
        Me.lblCOSRSTableILEL.TabIndex = 244
        Me.lblCOSRSTableILEL.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblCOSRSTableILEL.UseWaitCursor = True
        Me.lblCOSRSTableKLEL.BackColor = System.Drawing.SystemColors.Info
        Me.lblCOSRSTableKLEL.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCOSRSTableKLEL.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.lblCOSRSTableKLEL.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCOSRSTableKLEL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCOSRSTableKLEL.Location = New System.Drawing.Point(321, 68)
        Me.lblCOSRSTableKLEL.Name = "lblCOSRSTableKLEL"
        Me.lblCOSRSTableKLEL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCOSRSTableKLEL.Size = New System.Drawing.Size(33, 17)
        Me.lblCOSRSTableKLEL.TabIndex = 245
        Me.lblCOSRSTableKLEL.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblCOSRSTableKLEL.UseWaitCursor = True
        Me.Label60.BackColor = System.Drawing.SystemColors.Control
        Me.Label60.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.Label60.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label60.Location = New System.Drawing.Point(6, 71)
        Me.Label60.Name = "Label60"
        Me.Label60.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label60.Size = New System.Drawing.Size(49, 17)
        Me.Label60.TabIndex = 246
        Me.Label60.Text = "> LEL"
        Me.Label60.UseWaitCursor = True
        Me.lblCOSRSTableDBand1.BackColor = System.Drawing.SystemColors.Info
        Me.lblCOSRSTableDBand1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCOSRSTableDBand1.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.lblCOSRSTableDBand1.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCOSRSTableDBand1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCOSRSTableDBand1.Location = New System.Drawing.Point(61, 92)
        Me.lblCOSRSTableDBand1.Name = "lblCOSRSTableDBand1"
        Me.lblCOSRSTableDBand1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCOSRSTableDBand1.Size = New System.Drawing.Size(33, 17)
        Me.lblCOSRSTableDBand1.TabIndex = 247
        Me.lblCOSRSTableDBand1.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblCOSRSTableDBand1.UseWaitCursor = True
        Me.lblCOSRSTableEBand1.BackColor = System.Drawing.SystemColors.Info
        Me.lblCOSRSTableEBand1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCOSRSTableEBand1.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.lblCOSRSTableEBand1.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCOSRSTableEBand1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCOSRSTableEBand1.Location = New System.Drawing.Point(101, 92)
        Me.lblCOSRSTableEBand1.Name = "lblCOSRSTableEBand1"
        Me.lblCOSRSTableEBand1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCOSRSTableEBand1.Size = New System.Drawing.Size(33, 17)
        Me.lblCOSRSTableEBand1.TabIndex = 248
        Me.lblCOSRSTableEBand1.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblCOSRSTableEBand1.UseWaitCursor = True
        Me.lblCOSRSTableCBand1.BackColor = System.Drawing.SystemColors.Info
        Me.lblCOSRSTableCBand1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCOSRSTableCBand1.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.lblCOSRSTableCBand1.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCOSRSTableCBand1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCOSRSTableCBand1.Location = New System.Drawing.Point(141, 92)
        Me.lblCOSRSTableCBand1.Name = "lblCOSRSTableCBand1"
        Me.lblCOSRSTableCBand1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCOSRSTableCBand1.Size = New System.Drawing.Size(33, 17)
        Me.lblCOSRSTableCBand1.TabIndex = 249
        Me.lblCOSRSTableCBand1.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblCOSRSTableCBand1.UseWaitCursor = True
        Me.lblCOSRSTableLBand1.BackColor = System.Drawing.SystemColors.Info
        Me.lblCOSRSTableLBand1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCOSRSTableLBand1.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.lblCOSRSTableLBand1.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCOSRSTableLBand1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCOSRSTableLBand1.Location = New System.Drawing.Point(181, 92)
        Me.lblCOSRSTableLBand1.Name = "lblCOSRSTableLBand1"
        Me.lblCOSRSTableLBand1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCOSRSTableLBand1.Size = New System.Drawing.Size(33, 17)
        Me.lblCOSRSTableLBand1.TabIndex = 250
        Me.lblCOSRSTableLBand1.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblCOSRSTableLBand1.UseWaitCursor = True
        Me.lblCOSRSTableIBand1.BackColor = System.Drawing.SystemColors.Info
        Me.lblCOSRSTableIBand1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCOSRSTableIBand1.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.lblCOSRSTableIBand1.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCOSRSTableIBand1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCOSRSTableIBand1.Location = New System.Drawing.Point(281, 92)
        Me.lblCOSRSTableIBand1.Name = "lblCOSRSTableIBand1"
        Me.lblCOSRSTableIBand1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCOSRSTableIBand1.Size = New System.Drawing.Size(33, 17)
        Me.lblCOSRSTableIBand1.TabIndex = 251
        Me.lblCOSRSTableIBand1.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblCOSRSTableIBand1.UseWaitCursor = True
        Me.lblCOSRSTableKBand1.BackColor = System.Drawing.SystemColors.Info
        Me.lblCOSRSTableKBand1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCOSRSTableKBand1.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.lblCOSRSTableKBand1.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCOSRSTableKBand1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCOSRSTableKBand1.Location = New System.Drawing.Point(321, 92)
        Me.lblCOSRSTableKBand1.Name = "lblCOSRSTableKBand1"
        Me.lblCOSRSTableKBand1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCOSRSTableKBand1.Size = New System.Drawing.Size(33, 17)
        Me.lblCOSRSTableKBand1.TabIndex = 252
        Me.lblCOSRSTableKBand1.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblCOSRSTableKBand1.UseWaitCursor = True
        Me.Label69.BackColor = System.Drawing.SystemColors.Control
        Me.Label69.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.Label69.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label69.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label69.Location = New System.Drawing.Point(6, 95)
        Me.Label69.Name = "Label69"
        Me.Label69.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label69.Size = New System.Drawing.Size(57, 17)
        Me.Label69.TabIndex = 253
        Me.Label69.Text = "> Band1"
        Me.Label69.UseWaitCursor = True
        Me.lblCOSRSTableDBand2.BackColor = System.Drawing.SystemColors.Info
        Me.lblCOSRSTableDBand2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCOSRSTableDBand2.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.lblCOSRSTableDBand2.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCOSRSTableDBand2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCOSRSTableDBand2.Location = New System.Drawing.Point(61, 116)
        Me.lblCOSRSTableDBand2.Name = "lblCOSRSTableDBand2"
        Me.lblCOSRSTableDBand2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCOSRSTableDBand2.Size = New System.Drawing.Size(33, 17)
        Me.lblCOSRSTableDBand2.TabIndex = 254
        Me.lblCOSRSTableDBand2.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblCOSRSTableDBand2.UseWaitCursor = True
        Me.lblCOSRSTableEBand2.BackColor = System.Drawing.SystemColors.Info
        Me.lblCOSRSTableEBand2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCOSRSTableEBand2.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.lblCOSRSTableEBand2.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCOSRSTableEBand2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCOSRSTableEBand2.Location = New System.Drawing.Point(101, 116)
        Me.lblCOSRSTableEBand2.Name = "lblCOSRSTableEBand2"
        Me.lblCOSRSTableEBand2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCOSRSTableEBand2.Size = New System.Drawing.Size(33, 17)
        Me.lblCOSRSTableEBand2.TabIndex = 255
        Me.lblCOSRSTableEBand2.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblCOSRSTableEBand2.UseWaitCursor = True
        Me.lblCOSRSTableCBand2.BackColor = System.Drawing.SystemColors.Info
        Me.lblCOSRSTableCBand2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCOSRSTableCBand2.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.lblCOSRSTableCBand2.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCOSRSTableCBand2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCOSRSTableCBand2.Location = New System.Drawing.Point(141, 116)
        Me.lblCOSRSTableCBand2.Name = "lblCOSRSTableCBand2"
        Me.lblCOSRSTableCBand2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCOSRSTableCBand2.Size = New System.Drawing.Size(33, 17)
        Me.lblCOSRSTableCBand2.TabIndex = 256
        Me.lblCOSRSTableCBand2.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblCOSRSTableCBand2.UseWaitCursor = True
        Me.lblCOSRSTableLBand2.BackColor = System.Drawing.SystemColors.Info
        Me.lblCOSRSTableLBand2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCOSRSTableLBand2.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.lblCOSRSTableLBand2.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCOSRSTableLBand2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCOSRSTableLBand2.Location = New System.Drawing.Point(181, 116)
        Me.lblCOSRSTableLBand2.Name = "lblCOSRSTableLBand2"
        Me.lblCOSRSTableLBand2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCOSRSTableLBand2.Size = New System.Drawing.Size(33, 17)
        Me.lblCOSRSTableLBand2.TabIndex = 257
        Me.lblCOSRSTableLBand2.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblCOSRSTableLBand2.UseWaitCursor = True
        Me.lblCOSRSTableIBand2.BackColor = System.Drawing.SystemColors.Info
        Me.lblCOSRSTableIBand2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    End Sub
#End Region
End Class
