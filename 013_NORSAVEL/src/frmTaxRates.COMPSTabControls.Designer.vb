Partial Class frmTaxRates
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart12()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTaxRates))
        Me._tabRates_TabPage5.Controls.Add(Me._lblA1_19)
        Me._tabRates_TabPage5.Controls.Add(Me._lblFormLabel_103)
        Me._tabRates_TabPage5.Controls.Add(Me._lblABC2_20)
        Me._tabRates_TabPage5.Controls.Add(Me._lblABC1_20)
        Me._tabRates_TabPage5.Controls.Add(Me._lblC1_20)
        Me._tabRates_TabPage5.Controls.Add(Me._lblB1_20)
        Me._tabRates_TabPage5.Controls.Add(Me._lblA2_20)
        Me._tabRates_TabPage5.Controls.Add(Me._lblA1_20)
        Me._tabRates_TabPage5.Controls.Add(Me._lblFormLabel_104)
        Me._tabRates_TabPage5.Controls.Add(Me._lblABC2_21)
        Me._tabRates_TabPage5.Controls.Add(Me._lblABC1_21)
        Me._tabRates_TabPage5.Controls.Add(Me._lblC1_21)
        Me._tabRates_TabPage5.Controls.Add(Me._lblB1_21)
        Me._tabRates_TabPage5.Controls.Add(Me._lblA2_21)
        Me._tabRates_TabPage5.Controls.Add(Me._lblA1_21)
        Me._tabRates_TabPage5.Controls.Add(Me._lblFormLabel_105)
        Me._tabRates_TabPage5.Controls.Add(Me._lblABC2_22)
        Me._tabRates_TabPage5.Controls.Add(Me._lblABC1_22)
        Me._tabRates_TabPage5.Controls.Add(Me._lblC1_22)
        Me._tabRates_TabPage5.Controls.Add(Me._lblB1_22)
        Me._tabRates_TabPage5.Controls.Add(Me._lblA2_22)
        Me._tabRates_TabPage5.Controls.Add(Me._lblA1_22)
        Me._tabRates_TabPage5.Controls.Add(Me._lblFormLabel_106)
        Me._tabRates_TabPage5.Controls.Add(Me._lblABC2_23)
        Me._tabRates_TabPage5.Controls.Add(Me._lblABC1_23)
        Me._tabRates_TabPage5.Controls.Add(Me._lblC1_23)
        Me._tabRates_TabPage5.Controls.Add(Me._lblB1_23)
        Me._tabRates_TabPage5.Controls.Add(Me._lblA2_23)
        Me._tabRates_TabPage5.Controls.Add(Me._lblA1_23)
        Me._tabRates_TabPage5.Controls.Add(Me._lblFormLabel_107)
        Me._tabRates_TabPage5.Location = New System.Drawing.Point(4, 40)
        Me._tabRates_TabPage5.Name = "_tabRates_TabPage5"
        Me._tabRates_TabPage5.Size = New System.Drawing.Size(606, 395)
        Me._tabRates_TabPage5.TabIndex = 5
        Me._tabRates_TabPage5.Text = "COMPS"
        Me.lblCOMPMsg.BackColor = System.Drawing.SystemColors.Control
        Me.lblCOMPMsg.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCOMPMsg.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCOMPMsg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCOMPMsg.Location = New System.Drawing.Point(3, 324)
        Me.lblCOMPMsg.Name = "lblCOMPMsg"
        Me.lblCOMPMsg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCOMPMsg.Size = New System.Drawing.Size(428, 59)
        Me.lblCOMPMsg.TabIndex = 214
        Me.lblCOMPMsg.Text = resources.GetString("lblCOMPMsg.Text")
        Me._lblFormLabel_97.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_97.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_97.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_97.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_97, CType(97, Short))
        Me._lblFormLabel_97.Location = New System.Drawing.Point(88, 34)
        Me._lblFormLabel_97.Name = "_lblFormLabel_97"
        Me._lblFormLabel_97.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_97.Size = New System.Drawing.Size(249, 35)
        Me._lblFormLabel_97.TabIndex = 155
        Me._lblFormLabel_97.Text = "       Table F        Table     Table          Employer       <LEL       >LEL       G" &
    "           S           <LEL    >LEL"
        Me.lblCOMPSMessage.BackColor = System.Drawing.SystemColors.Control
        Me.lblCOMPSMessage.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCOMPSMessage.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCOMPSMessage.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCOMPSMessage.Location = New System.Drawing.Point(3, 280)
        Me.lblCOMPSMessage.Name = "lblCOMPSMessage"
        Me.lblCOMPSMessage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCOMPSMessage.Size = New System.Drawing.Size(432, 35)
        Me.lblCOMPSMessage.TabIndex = 156
        Me.lblCOMPSMessage.Text = "For earnings below LEL, no Employee or Employer NIC is payable. Above UEL, Employ" &
    "ee NIC is capped at the UEL earnings level but Employer NIC is due on all earnin" &
    "gs."
        Me._lblFormLabel_99.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_99.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_99.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_99.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_99, CType(99, Short))
        Me._lblFormLabel_99.Location = New System.Drawing.Point(24, 251)
        Me._lblFormLabel_99.Name = "_lblFormLabel_99"
        Me._lblFormLabel_99.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_99.Size = New System.Drawing.Size(49, 17)
        Me._lblFormLabel_99.TabIndex = 157
        Me._lblFormLabel_99.Text = "> UEL"
        Me._lblABC2_16.BackColor = System.Drawing.SystemColors.Info
        Me._lblABC2_16.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblABC2_16.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblABC2_16.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblABC2_16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblABC2.SetIndex(Me._lblABC2_16, CType(16, Short))
        Me._lblABC2_16.Location = New System.Drawing.Point(296, 80)
        Me._lblABC2_16.Name = "_lblABC2_16"
        Me._lblABC2_16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblABC2_16.Size = New System.Drawing.Size(33, 17)
        Me._lblABC2_16.TabIndex = 158
        Me._lblABC2_16.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblABC1_16.BackColor = System.Drawing.SystemColors.Info
        Me._lblABC1_16.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblABC1_16.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblABC1_16.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblABC1_16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblABC1.SetIndex(Me._lblABC1_16, CType(16, Short))
        Me._lblABC1_16.Location = New System.Drawing.Point(256, 80)
        Me._lblABC1_16.Name = "_lblABC1_16"
        Me._lblABC1_16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblABC1_16.Size = New System.Drawing.Size(33, 17)
        Me._lblABC1_16.TabIndex = 159
        Me._lblABC1_16.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblC1_16.BackColor = System.Drawing.SystemColors.Info
        Me._lblC1_16.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblC1_16.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblC1_16.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblC1_16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblC1.SetIndex(Me._lblC1_16, CType(16, Short))
        Me._lblC1_16.Location = New System.Drawing.Point(208, 80)
        Me._lblC1_16.Name = "_lblC1_16"
        Me._lblC1_16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblC1_16.Size = New System.Drawing.Size(33, 17)
        Me._lblC1_16.TabIndex = 160
        Me._lblC1_16.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblB1_16.BackColor = System.Drawing.SystemColors.Info
        Me._lblB1_16.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblB1_16.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblB1_16.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblB1_16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblB1.SetIndex(Me._lblB1_16, CType(16, Short))
        Me._lblB1_16.Location = New System.Drawing.Point(168, 80)
        Me._lblB1_16.Name = "_lblB1_16"
        Me._lblB1_16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblB1_16.Size = New System.Drawing.Size(33, 17)
        Me._lblB1_16.TabIndex = 161
        Me._lblB1_16.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblA2_16.BackColor = System.Drawing.SystemColors.Info
        Me._lblA2_16.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblA2_16.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblA2_16.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblA2_16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblA2.SetIndex(Me._lblA2_16, CType(16, Short))
        Me._lblA2_16.Location = New System.Drawing.Point(128, 80)
        Me._lblA2_16.Name = "_lblA2_16"
        Me._lblA2_16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblA2_16.Size = New System.Drawing.Size(33, 17)
        Me._lblA2_16.TabIndex = 162
        Me._lblA2_16.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblA1_16.BackColor = System.Drawing.SystemColors.Info
        Me._lblA1_16.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblA1_16.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblA1_16.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblA1_16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblA1.SetIndex(Me._lblA1_16, CType(16, Short))
        Me._lblA1_16.Location = New System.Drawing.Point(88, 80)
        Me._lblA1_16.Name = "_lblA1_16"
        Me._lblA1_16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblA1_16.Size = New System.Drawing.Size(33, 17)
        Me._lblA1_16.TabIndex = 163
        Me._lblA1_16.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblFormLabel_100.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_100.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_100.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_100.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_100, CType(100, Short))
        Me._lblFormLabel_100.Location = New System.Drawing.Point(24, 227)
        Me._lblFormLabel_100.Name = "_lblFormLabel_100"
        Me._lblFormLabel_100.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_100.Size = New System.Drawing.Size(57, 17)
        Me._lblFormLabel_100.TabIndex = 164
        Me._lblFormLabel_100.Text = "> Band6"
        Me._lblABC2_17.BackColor = System.Drawing.SystemColors.Info
        Me._lblABC2_17.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblABC2_17.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblABC2_17.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblABC2_17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblABC2.SetIndex(Me._lblABC2_17, CType(17, Short))
        Me._lblABC2_17.Location = New System.Drawing.Point(296, 104)
        Me._lblABC2_17.Name = "_lblABC2_17"
        Me._lblABC2_17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblABC2_17.Size = New System.Drawing.Size(33, 17)
        Me._lblABC2_17.TabIndex = 165
        Me._lblABC2_17.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblABC1_17.BackColor = System.Drawing.SystemColors.Info
        Me._lblABC1_17.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblABC1_17.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblABC1_17.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblABC1_17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblABC1.SetIndex(Me._lblABC1_17, CType(17, Short))
        Me._lblABC1_17.Location = New System.Drawing.Point(256, 104)
        Me._lblABC1_17.Name = "_lblABC1_17"
        Me._lblABC1_17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblABC1_17.Size = New System.Drawing.Size(33, 17)
        Me._lblABC1_17.TabIndex = 166
        Me._lblABC1_17.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblC1_17.BackColor = System.Drawing.SystemColors.Info
        Me._lblC1_17.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblC1_17.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblC1_17.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblC1_17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblC1.SetIndex(Me._lblC1_17, CType(17, Short))
        Me._lblC1_17.Location = New System.Drawing.Point(208, 104)
        Me._lblC1_17.Name = "_lblC1_17"
        Me._lblC1_17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblC1_17.Size = New System.Drawing.Size(33, 17)
        Me._lblC1_17.TabIndex = 167
        Me._lblC1_17.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblB1_17.BackColor = System.Drawing.SystemColors.Info
        Me._lblB1_17.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblB1_17.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblB1_17.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblB1_17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblB1.SetIndex(Me._lblB1_17, CType(17, Short))
        Me._lblB1_17.Location = New System.Drawing.Point(168, 104)
        Me._lblB1_17.Name = "_lblB1_17"
        Me._lblB1_17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblB1_17.Size = New System.Drawing.Size(33, 17)
        Me._lblB1_17.TabIndex = 168
        Me._lblB1_17.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblA2_17.BackColor = System.Drawing.SystemColors.Info
        Me._lblA2_17.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblA2_17.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblA2_17.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblA2_17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblA2.SetIndex(Me._lblA2_17, CType(17, Short))
        Me._lblA2_17.Location = New System.Drawing.Point(128, 104)
        Me._lblA2_17.Name = "_lblA2_17"
        Me._lblA2_17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblA2_17.Size = New System.Drawing.Size(33, 17)
        Me._lblA2_17.TabIndex = 169
        Me._lblA2_17.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblA1_17.BackColor = System.Drawing.SystemColors.Info
        Me._lblA1_17.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblA1_17.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblA1_17.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblA1_17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblA1.SetIndex(Me._lblA1_17, CType(17, Short))
        Me._lblA1_17.Location = New System.Drawing.Point(88, 104)
        Me._lblA1_17.Name = "_lblA1_17"
        Me._lblA1_17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblA1_17.Size = New System.Drawing.Size(33, 17)
        Me._lblA1_17.TabIndex = 170
        Me._lblA1_17.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblFormLabel_101.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_101.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_101.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_101.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_101, CType(101, Short))
        Me._lblFormLabel_101.Location = New System.Drawing.Point(24, 203)
        Me._lblFormLabel_101.Name = "_lblFormLabel_101"
        Me._lblFormLabel_101.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_101.Size = New System.Drawing.Size(57, 17)
        Me._lblFormLabel_101.TabIndex = 171
        Me._lblFormLabel_101.Text = "> Band5"
        Me._lblABC2_18.BackColor = System.Drawing.SystemColors.Info
        Me._lblABC2_18.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblABC2_18.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblABC2_18.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblABC2_18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblABC2.SetIndex(Me._lblABC2_18, CType(18, Short))
        Me._lblABC2_18.Location = New System.Drawing.Point(296, 128)
        Me._lblABC2_18.Name = "_lblABC2_18"
        Me._lblABC2_18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblABC2_18.Size = New System.Drawing.Size(33, 17)
        Me._lblABC2_18.TabIndex = 172
        Me._lblABC2_18.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblABC1_18.BackColor = System.Drawing.SystemColors.Info
        Me._lblABC1_18.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblABC1_18.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblABC1_18.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblABC1_18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblABC1.SetIndex(Me._lblABC1_18, CType(18, Short))
        Me._lblABC1_18.Location = New System.Drawing.Point(256, 128)
        Me._lblABC1_18.Name = "_lblABC1_18"
        Me._lblABC1_18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblABC1_18.Size = New System.Drawing.Size(33, 17)
        Me._lblABC1_18.TabIndex = 173
        Me._lblABC1_18.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblC1_18.BackColor = System.Drawing.SystemColors.Info
        Me._lblC1_18.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblC1_18.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblC1_18.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblC1_18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblC1.SetIndex(Me._lblC1_18, CType(18, Short))
        Me._lblC1_18.Location = New System.Drawing.Point(208, 128)
        Me._lblC1_18.Name = "_lblC1_18"
        Me._lblC1_18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblC1_18.Size = New System.Drawing.Size(33, 17)
        Me._lblC1_18.TabIndex = 174
        Me._lblC1_18.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblB1_18.BackColor = System.Drawing.SystemColors.Info
        Me._lblB1_18.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblB1_18.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblB1_18.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblB1_18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblB1.SetIndex(Me._lblB1_18, CType(18, Short))
        Me._lblB1_18.Location = New System.Drawing.Point(168, 128)
        Me._lblB1_18.Name = "_lblB1_18"
        Me._lblB1_18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblB1_18.Size = New System.Drawing.Size(33, 17)
        Me._lblB1_18.TabIndex = 175
        Me._lblB1_18.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblA2_18.BackColor = System.Drawing.SystemColors.Info
        Me._lblA2_18.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblA2_18.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblA2_18.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblA2_18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblA2.SetIndex(Me._lblA2_18, CType(18, Short))
        Me._lblA2_18.Location = New System.Drawing.Point(128, 128)
        Me._lblA2_18.Name = "_lblA2_18"
        Me._lblA2_18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblA2_18.Size = New System.Drawing.Size(33, 17)
        Me._lblA2_18.TabIndex = 176
        Me._lblA2_18.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblA1_18.BackColor = System.Drawing.SystemColors.Info
        Me._lblA1_18.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblA1_18.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblA1_18.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblA1_18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblA1.SetIndex(Me._lblA1_18, CType(18, Short))
        Me._lblA1_18.Location = New System.Drawing.Point(88, 128)
        Me._lblA1_18.Name = "_lblA1_18"
        Me._lblA1_18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblA1_18.Size = New System.Drawing.Size(33, 17)
        Me._lblA1_18.TabIndex = 177
        Me._lblA1_18.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblFormLabel_102.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_102.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_102.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_102.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_102, CType(102, Short))
        Me._lblFormLabel_102.Location = New System.Drawing.Point(24, 179)
        Me._lblFormLabel_102.Name = "_lblFormLabel_102"
        Me._lblFormLabel_102.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_102.Size = New System.Drawing.Size(57, 17)
        Me._lblFormLabel_102.TabIndex = 178
        Me._lblFormLabel_102.Text = "> Band4"
        Me._lblABC2_19.BackColor = System.Drawing.SystemColors.Info
        Me._lblABC2_19.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblABC2_19.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblABC2_19.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblABC2_19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblABC2.SetIndex(Me._lblABC2_19, CType(19, Short))
        Me._lblABC2_19.Location = New System.Drawing.Point(296, 152)
        Me._lblABC2_19.Name = "_lblABC2_19"
        Me._lblABC2_19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblABC2_19.Size = New System.Drawing.Size(33, 17)
        Me._lblABC2_19.TabIndex = 179
        Me._lblABC2_19.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblABC1_19.BackColor = System.Drawing.SystemColors.Info
        Me._lblABC1_19.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblABC1_19.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblABC1_19.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblABC1_19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblABC1.SetIndex(Me._lblABC1_19, CType(19, Short))
        Me._lblABC1_19.Location = New System.Drawing.Point(256, 152)
        Me._lblABC1_19.Name = "_lblABC1_19"
        Me._lblABC1_19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblABC1_19.Size = New System.Drawing.Size(33, 17)
        Me._lblABC1_19.TabIndex = 180
        Me._lblABC1_19.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblC1_19.BackColor = System.Drawing.SystemColors.Info
        Me._lblC1_19.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblC1_19.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblC1_19.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblC1_19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblC1.SetIndex(Me._lblC1_19, CType(19, Short))
        Me._lblC1_19.Location = New System.Drawing.Point(208, 152)
        Me._lblC1_19.Name = "_lblC1_19"
        Me._lblC1_19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblC1_19.Size = New System.Drawing.Size(33, 17)
        Me._lblC1_19.TabIndex = 181
        Me._lblC1_19.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblB1_19.BackColor = System.Drawing.SystemColors.Info
        Me._lblB1_19.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblB1_19.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblB1_19.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblB1_19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblB1.SetIndex(Me._lblB1_19, CType(19, Short))
        Me._lblB1_19.Location = New System.Drawing.Point(168, 152)
        Me._lblB1_19.Name = "_lblB1_19"
        Me._lblB1_19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblB1_19.Size = New System.Drawing.Size(33, 17)
        Me._lblB1_19.TabIndex = 182
        Me._lblB1_19.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblA2_19.BackColor = System.Drawing.SystemColors.Info
        Me._lblA2_19.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblA2_19.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblA2_19.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblA2_19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblA2.SetIndex(Me._lblA2_19, CType(19, Short))
        Me._lblA2_19.Location = New System.Drawing.Point(128, 152)
        Me._lblA2_19.Name = "_lblA2_19"
        Me._lblA2_19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblA2_19.Size = New System.Drawing.Size(33, 17)
        Me._lblA2_19.TabIndex = 183
        Me._lblA2_19.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblA1_19.BackColor = System.Drawing.SystemColors.Info
        Me._lblA1_19.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblA1_19.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblA1_19.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblA1_19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblA1.SetIndex(Me._lblA1_19, CType(19, Short))
        Me._lblA1_19.Location = New System.Drawing.Point(88, 152)
        Me._lblA1_19.Name = "_lblA1_19"
        Me._lblA1_19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblA1_19.Size = New System.Drawing.Size(33, 17)
        Me._lblA1_19.TabIndex = 184
        Me._lblA1_19.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblFormLabel_103.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_103.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_103.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_103.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_103, CType(103, Short))
        Me._lblFormLabel_103.Location = New System.Drawing.Point(24, 155)
        Me._lblFormLabel_103.Name = "_lblFormLabel_103"
        Me._lblFormLabel_103.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_103.Size = New System.Drawing.Size(57, 17)
        Me._lblFormLabel_103.TabIndex = 185
        Me._lblFormLabel_103.Text = "> Band3"
        Me._lblABC2_20.BackColor = System.Drawing.SystemColors.Info
        Me._lblABC2_20.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblABC2_20.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblABC2_20.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblABC2_20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblABC2.SetIndex(Me._lblABC2_20, CType(20, Short))
        Me._lblABC2_20.Location = New System.Drawing.Point(296, 176)
        Me._lblABC2_20.Name = "_lblABC2_20"
        Me._lblABC2_20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblABC2_20.Size = New System.Drawing.Size(33, 17)
        Me._lblABC2_20.TabIndex = 186
        Me._lblABC2_20.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblABC1_20.BackColor = System.Drawing.SystemColors.Info
        Me._lblABC1_20.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblABC1_20.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblABC1_20.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblABC1_20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblABC1.SetIndex(Me._lblABC1_20, CType(20, Short))
        Me._lblABC1_20.Location = New System.Drawing.Point(256, 176)
        Me._lblABC1_20.Name = "_lblABC1_20"
        Me._lblABC1_20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblABC1_20.Size = New System.Drawing.Size(33, 17)
        Me._lblABC1_20.TabIndex = 187
        Me._lblABC1_20.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblC1_20.BackColor = System.Drawing.SystemColors.Info
        Me._lblC1_20.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblC1_20.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblC1_20.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblC1_20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblC1.SetIndex(Me._lblC1_20, CType(20, Short))
        Me._lblC1_20.Location = New System.Drawing.Point(208, 176)
        Me._lblC1_20.Name = "_lblC1_20"
        Me._lblC1_20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblC1_20.Size = New System.Drawing.Size(33, 17)
        Me._lblC1_20.TabIndex = 188
        Me._lblC1_20.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblB1_20.BackColor = System.Drawing.SystemColors.Info
        Me._lblB1_20.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblB1_20.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblB1_20.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblB1_20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblB1.SetIndex(Me._lblB1_20, CType(20, Short))
        Me._lblB1_20.Location = New System.Drawing.Point(168, 176)
        Me._lblB1_20.Name = "_lblB1_20"
        Me._lblB1_20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblB1_20.Size = New System.Drawing.Size(33, 17)
        Me._lblB1_20.TabIndex = 189
        Me._lblB1_20.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblA2_20.BackColor = System.Drawing.SystemColors.Info
        Me._lblA2_20.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblA2_20.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblA2_20.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblA2_20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblA2.SetIndex(Me._lblA2_20, CType(20, Short))
        Me._lblA2_20.Location = New System.Drawing.Point(128, 176)
        Me._lblA2_20.Name = "_lblA2_20"
        Me._lblA2_20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblA2_20.Size = New System.Drawing.Size(33, 17)
        Me._lblA2_20.TabIndex = 190
        Me._lblA2_20.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblA1_20.BackColor = System.Drawing.SystemColors.Info
        Me._lblA1_20.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblA1_20.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblA1_20.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblA1_20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblA1.SetIndex(Me._lblA1_20, CType(20, Short))
        Me._lblA1_20.Location = New System.Drawing.Point(88, 176)
        Me._lblA1_20.Name = "_lblA1_20"
        Me._lblA1_20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblA1_20.Size = New System.Drawing.Size(33, 17)
        Me._lblA1_20.TabIndex = 191
        Me._lblA1_20.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblFormLabel_104.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_104.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_104.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_104.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_104, CType(104, Short))
        Me._lblFormLabel_104.Location = New System.Drawing.Point(24, 131)
        Me._lblFormLabel_104.Name = "_lblFormLabel_104"
        Me._lblFormLabel_104.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_104.Size = New System.Drawing.Size(57, 17)
        Me._lblFormLabel_104.TabIndex = 192
        Me._lblFormLabel_104.Text = "> Band2"
        Me._lblABC2_21.BackColor = System.Drawing.SystemColors.Info
        Me._lblABC2_21.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblABC2_21.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblABC2_21.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblABC2_21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblABC2.SetIndex(Me._lblABC2_21, CType(21, Short))
        Me._lblABC2_21.Location = New System.Drawing.Point(296, 200)
        Me._lblABC2_21.Name = "_lblABC2_21"
        Me._lblABC2_21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblABC2_21.Size = New System.Drawing.Size(33, 17)
        Me._lblABC2_21.TabIndex = 193
        Me._lblABC2_21.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblABC1_21.BackColor = System.Drawing.SystemColors.Info
        Me._lblABC1_21.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblABC1_21.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblABC1_21.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblABC1_21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblABC1.SetIndex(Me._lblABC1_21, CType(21, Short))
        Me._lblABC1_21.Location = New System.Drawing.Point(256, 200)
        Me._lblABC1_21.Name = "_lblABC1_21"
        Me._lblABC1_21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblABC1_21.Size = New System.Drawing.Size(33, 17)
        Me._lblABC1_21.TabIndex = 194
        Me._lblABC1_21.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblC1_21.BackColor = System.Drawing.SystemColors.Info
        Me._lblC1_21.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblC1_21.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblC1_21.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblC1_21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblC1.SetIndex(Me._lblC1_21, CType(21, Short))
        Me._lblC1_21.Location = New System.Drawing.Point(208, 200)
        Me._lblC1_21.Name = "_lblC1_21"
        Me._lblC1_21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblC1_21.Size = New System.Drawing.Size(33, 17)
        Me._lblC1_21.TabIndex = 195
        Me._lblC1_21.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblB1_21.BackColor = System.Drawing.SystemColors.Info
        Me._lblB1_21.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblB1_21.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblB1_21.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblB1_21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblB1.SetIndex(Me._lblB1_21, CType(21, Short))
        Me._lblB1_21.Location = New System.Drawing.Point(168, 200)
        Me._lblB1_21.Name = "_lblB1_21"
        Me._lblB1_21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblB1_21.Size = New System.Drawing.Size(33, 17)
        Me._lblB1_21.TabIndex = 196
        Me._lblB1_21.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblA2_21.BackColor = System.Drawing.SystemColors.Info
        Me._lblA2_21.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblA2_21.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblA2_21.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblA2_21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblA2.SetIndex(Me._lblA2_21, CType(21, Short))
        Me._lblA2_21.Location = New System.Drawing.Point(128, 200)
        Me._lblA2_21.Name = "_lblA2_21"
        Me._lblA2_21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblA2_21.Size = New System.Drawing.Size(33, 17)
        Me._lblA2_21.TabIndex = 197
        Me._lblA2_21.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblA1_21.BackColor = System.Drawing.SystemColors.Info
        Me._lblA1_21.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblA1_21.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblA1_21.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblA1_21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblA1.SetIndex(Me._lblA1_21, CType(21, Short))
        Me._lblA1_21.Location = New System.Drawing.Point(88, 200)
        Me._lblA1_21.Name = "_lblA1_21"
        Me._lblA1_21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblA1_21.Size = New System.Drawing.Size(33, 17)
        Me._lblA1_21.TabIndex = 198
        Me._lblA1_21.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblFormLabel_105.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_105.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_105.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_105.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_105, CType(105, Short))
        Me._lblFormLabel_105.Location = New System.Drawing.Point(24, 107)
        Me._lblFormLabel_105.Name = "_lblFormLabel_105"
        Me._lblFormLabel_105.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_105.Size = New System.Drawing.Size(57, 17)
        Me._lblFormLabel_105.TabIndex = 199
        Me._lblFormLabel_105.Text = "> Band1"
        Me._lblABC2_22.BackColor = System.Drawing.SystemColors.Info
        Me._lblABC2_22.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblABC2_22.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblABC2_22.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblABC2_22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblABC2.SetIndex(Me._lblABC2_22, CType(22, Short))
        Me._lblABC2_22.Location = New System.Drawing.Point(296, 224)
        Me._lblABC2_22.Name = "_lblABC2_22"
        Me._lblABC2_22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblABC2_22.Size = New System.Drawing.Size(33, 17)
        Me._lblABC2_22.TabIndex = 200
        Me._lblABC2_22.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblABC1_22.BackColor = System.Drawing.SystemColors.Info
        Me._lblABC1_22.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblABC1_22.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblABC1_22.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblABC1_22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblABC1.SetIndex(Me._lblABC1_22, CType(22, Short))
        Me._lblABC1_22.Location = New System.Drawing.Point(256, 224)
        Me._lblABC1_22.Name = "_lblABC1_22"
        Me._lblABC1_22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblABC1_22.Size = New System.Drawing.Size(33, 17)
        Me._lblABC1_22.TabIndex = 201
        Me._lblABC1_22.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblC1_22.BackColor = System.Drawing.SystemColors.Info
        Me._lblC1_22.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblC1_22.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblC1_22.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblC1_22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblC1.SetIndex(Me._lblC1_22, CType(22, Short))
        Me._lblC1_22.Location = New System.Drawing.Point(208, 224)
        Me._lblC1_22.Name = "_lblC1_22"
        Me._lblC1_22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblC1_22.Size = New System.Drawing.Size(33, 17)
        Me._lblC1_22.TabIndex = 202
        Me._lblC1_22.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblB1_22.BackColor = System.Drawing.SystemColors.Info
        Me._lblB1_22.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblB1_22.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblB1_22.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblB1_22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblB1.SetIndex(Me._lblB1_22, CType(22, Short))
        Me._lblB1_22.Location = New System.Drawing.Point(168, 224)
        Me._lblB1_22.Name = "_lblB1_22"
        Me._lblB1_22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblB1_22.Size = New System.Drawing.Size(33, 17)
        Me._lblB1_22.TabIndex = 203
        Me._lblB1_22.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblA2_22.BackColor = System.Drawing.SystemColors.Info
        Me._lblA2_22.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblA2_22.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblA2_22.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblA2_22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblA2.SetIndex(Me._lblA2_22, CType(22, Short))
        Me._lblA2_22.Location = New System.Drawing.Point(128, 224)
        Me._lblA2_22.Name = "_lblA2_22"
        Me._lblA2_22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblA2_22.Size = New System.Drawing.Size(33, 17)
        Me._lblA2_22.TabIndex = 204
        Me._lblA2_22.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblA1_22.BackColor = System.Drawing.SystemColors.Info
        Me._lblA1_22.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblA1_22.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblA1_22.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblA1_22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblA1.SetIndex(Me._lblA1_22, CType(22, Short))
        Me._lblA1_22.Location = New System.Drawing.Point(88, 224)
        Me._lblA1_22.Name = "_lblA1_22"
        Me._lblA1_22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblA1_22.Size = New System.Drawing.Size(33, 17)
        Me._lblA1_22.TabIndex = 205
        Me._lblA1_22.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblFormLabel_106.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_106.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_106.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_106.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_106, CType(106, Short))
        Me._lblFormLabel_106.Location = New System.Drawing.Point(24, 83)
        Me._lblFormLabel_106.Name = "_lblFormLabel_106"
        Me._lblFormLabel_106.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_106.Size = New System.Drawing.Size(49, 17)
        Me._lblFormLabel_106.TabIndex = 206
        Me._lblFormLabel_106.Text = "> LEL"
        Me._lblABC2_23.BackColor = System.Drawing.SystemColors.Info
        Me._lblABC2_23.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblABC2_23.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblABC2_23.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblABC2_23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblABC2.SetIndex(Me._lblABC2_23, CType(23, Short))
        Me._lblABC2_23.Location = New System.Drawing.Point(296, 248)
        Me._lblABC2_23.Name = "_lblABC2_23"
        Me._lblABC2_23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblABC2_23.Size = New System.Drawing.Size(33, 17)
        Me._lblABC2_23.TabIndex = 207
        Me._lblABC2_23.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblABC1_23.BackColor = System.Drawing.SystemColors.Info
        Me._lblABC1_23.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblABC1_23.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblABC1_23.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblABC1_23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblABC1.SetIndex(Me._lblABC1_23, CType(23, Short))
        Me._lblABC1_23.Location = New System.Drawing.Point(256, 248)
        Me._lblABC1_23.Name = "_lblABC1_23"
        Me._lblABC1_23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblABC1_23.Size = New System.Drawing.Size(33, 17)
        Me._lblABC1_23.TabIndex = 208
        Me._lblABC1_23.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblC1_23.BackColor = System.Drawing.SystemColors.Info
        Me._lblC1_23.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblC1_23.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblC1_23.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblC1_23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblC1.SetIndex(Me._lblC1_23, CType(23, Short))
        Me._lblC1_23.Location = New System.Drawing.Point(208, 248)
        Me._lblC1_23.Name = "_lblC1_23"
        Me._lblC1_23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblC1_23.Size = New System.Drawing.Size(33, 17)
        Me._lblC1_23.TabIndex = 209
        Me._lblC1_23.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblB1_23.BackColor = System.Drawing.SystemColors.Info
        Me._lblB1_23.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblB1_23.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblB1_23.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblB1_23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblB1.SetIndex(Me._lblB1_23, CType(23, Short))
        Me._lblB1_23.Location = New System.Drawing.Point(168, 248)
        Me._lblB1_23.Name = "_lblB1_23"
        Me._lblB1_23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblB1_23.Size = New System.Drawing.Size(33, 17)
        Me._lblB1_23.TabIndex = 210
        Me._lblB1_23.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblA2_23.BackColor = System.Drawing.SystemColors.Info
        Me._lblA2_23.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblA2_23.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblA2_23.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblA2_23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblA2.SetIndex(Me._lblA2_23, CType(23, Short))
    End Sub
#End Region
End Class
