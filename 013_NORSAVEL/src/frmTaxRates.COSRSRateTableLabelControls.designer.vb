Partial Class frmTaxRates
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart11()
		Me._lblA1_8.Size = New System.Drawing.Size(33, 17)
		Me._lblA1_8.TabIndex = 104
		Me._lblA1_8.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblFormLabel_89.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_89.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_89.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_89.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(_lblFormLabel_89, CType(89, Short))
		Me._lblFormLabel_89.Location = New System.Drawing.Point(24, 227)
		Me._lblFormLabel_89.Name = "_lblFormLabel_89"
		Me._lblFormLabel_89.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_89.Size = New System.Drawing.Size(57, 17)
		Me._lblFormLabel_89.TabIndex = 105
		Me._lblFormLabel_89.Text = "> Band6"
		Me._lblABC2_9.BackColor = System.Drawing.SystemColors.Info
		Me._lblABC2_9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblABC2_9.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblABC2_9.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblABC2_9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblABC2.SetIndex(_lblABC2_9, CType(9, Short))
		Me._lblABC2_9.Location = New System.Drawing.Point(336, 104)
		Me._lblABC2_9.Name = "_lblABC2_9"
		Me._lblABC2_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblABC2_9.Size = New System.Drawing.Size(33, 17)
		Me._lblABC2_9.TabIndex = 106
		Me._lblABC2_9.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblABC1_9.BackColor = System.Drawing.SystemColors.Info
		Me._lblABC1_9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblABC1_9.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblABC1_9.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblABC1_9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblABC1.SetIndex(_lblABC1_9, CType(9, Short))
		Me._lblABC1_9.Location = New System.Drawing.Point(296, 104)
		Me._lblABC1_9.Name = "_lblABC1_9"
		Me._lblABC1_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblABC1_9.Size = New System.Drawing.Size(33, 17)
		Me._lblABC1_9.TabIndex = 107
		Me._lblABC1_9.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblC1_9.BackColor = System.Drawing.SystemColors.Info
		Me._lblC1_9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblC1_9.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblC1_9.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblC1_9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblC1.SetIndex(_lblC1_9, CType(9, Short))
		Me._lblC1_9.Location = New System.Drawing.Point(208, 104)
		Me._lblC1_9.Name = "_lblC1_9"
		Me._lblC1_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblC1_9.Size = New System.Drawing.Size(33, 17)
		Me._lblC1_9.TabIndex = 108
		Me._lblC1_9.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblB1_9.BackColor = System.Drawing.SystemColors.Info
		Me._lblB1_9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblB1_9.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblB1_9.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblB1_9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblB1.SetIndex(_lblB1_9, CType(9, Short))
		Me._lblB1_9.Location = New System.Drawing.Point(168, 104)
		Me._lblB1_9.Name = "_lblB1_9"
		Me._lblB1_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblB1_9.Size = New System.Drawing.Size(33, 17)
		Me._lblB1_9.TabIndex = 109
		Me._lblB1_9.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblA2_9.BackColor = System.Drawing.SystemColors.Info
		Me._lblA2_9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblA2_9.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblA2_9.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblA2_9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblA2.SetIndex(_lblA2_9, CType(9, Short))
		Me._lblA2_9.Location = New System.Drawing.Point(128, 104)
		Me._lblA2_9.Name = "_lblA2_9"
		Me._lblA2_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblA2_9.Size = New System.Drawing.Size(33, 17)
		Me._lblA2_9.TabIndex = 110
		Me._lblA2_9.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblA1_9.BackColor = System.Drawing.SystemColors.Info
		Me._lblA1_9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblA1_9.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblA1_9.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblA1_9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblA1.SetIndex(_lblA1_9, CType(9, Short))
		Me._lblA1_9.Location = New System.Drawing.Point(88, 104)
		Me._lblA1_9.Name = "_lblA1_9"
		Me._lblA1_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblA1_9.Size = New System.Drawing.Size(33, 17)
		Me._lblA1_9.TabIndex = 111
		Me._lblA1_9.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblFormLabel_90.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_90.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_90.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_90.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(_lblFormLabel_90, CType(90, Short))
		Me._lblFormLabel_90.Location = New System.Drawing.Point(24, 203)
		Me._lblFormLabel_90.Name = "_lblFormLabel_90"
		Me._lblFormLabel_90.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_90.Size = New System.Drawing.Size(57, 17)
		Me._lblFormLabel_90.TabIndex = 112
		Me._lblFormLabel_90.Text = "> Band5"
		Me._lblABC2_10.BackColor = System.Drawing.SystemColors.Info
		Me._lblABC2_10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblABC2_10.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblABC2_10.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblABC2_10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblABC2.SetIndex(_lblABC2_10, CType(10, Short))
		Me._lblABC2_10.Location = New System.Drawing.Point(336, 128)
		Me._lblABC2_10.Name = "_lblABC2_10"
		Me._lblABC2_10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblABC2_10.Size = New System.Drawing.Size(33, 17)
		Me._lblABC2_10.TabIndex = 113
		Me._lblABC2_10.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblABC1_10.BackColor = System.Drawing.SystemColors.Info
		Me._lblABC1_10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblABC1_10.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblABC1_10.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblABC1_10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblABC1.SetIndex(_lblABC1_10, CType(10, Short))
		Me._lblABC1_10.Location = New System.Drawing.Point(296, 128)
		Me._lblABC1_10.Name = "_lblABC1_10"
		Me._lblABC1_10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblABC1_10.Size = New System.Drawing.Size(33, 17)
		Me._lblABC1_10.TabIndex = 114
		Me._lblABC1_10.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblC1_10.BackColor = System.Drawing.SystemColors.Info
		Me._lblC1_10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblC1_10.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblC1_10.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblC1_10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblC1.SetIndex(_lblC1_10, CType(10, Short))
		Me._lblC1_10.Location = New System.Drawing.Point(208, 128)
		Me._lblC1_10.Name = "_lblC1_10"
		Me._lblC1_10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblC1_10.Size = New System.Drawing.Size(33, 17)
		Me._lblC1_10.TabIndex = 115
		Me._lblC1_10.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblB1_10.BackColor = System.Drawing.SystemColors.Info
		Me._lblB1_10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblB1_10.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblB1_10.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblB1_10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblB1.SetIndex(_lblB1_10, CType(10, Short))
		Me._lblB1_10.Location = New System.Drawing.Point(168, 128)
		Me._lblB1_10.Name = "_lblB1_10"
		Me._lblB1_10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblB1_10.Size = New System.Drawing.Size(33, 17)
		Me._lblB1_10.TabIndex = 116
		Me._lblB1_10.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblA2_10.BackColor = System.Drawing.SystemColors.Info
		Me._lblA2_10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblA2_10.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblA2_10.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblA2_10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblA2.SetIndex(_lblA2_10, CType(10, Short))
		Me._lblA2_10.Location = New System.Drawing.Point(128, 128)
		Me._lblA2_10.Name = "_lblA2_10"
		Me._lblA2_10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblA2_10.Size = New System.Drawing.Size(33, 17)
		Me._lblA2_10.TabIndex = 117
		Me._lblA2_10.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblA1_10.BackColor = System.Drawing.SystemColors.Info
		Me._lblA1_10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblA1_10.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblA1_10.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblA1_10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblA1.SetIndex(_lblA1_10, CType(10, Short))
		Me._lblA1_10.Location = New System.Drawing.Point(88, 128)
		Me._lblA1_10.Name = "_lblA1_10"
		Me._lblA1_10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblA1_10.Size = New System.Drawing.Size(33, 17)
		Me._lblA1_10.TabIndex = 118
		Me._lblA1_10.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblFormLabel_91.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_91.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_91.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_91.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(_lblFormLabel_91, CType(91, Short))
		Me._lblFormLabel_91.Location = New System.Drawing.Point(24, 179)
		Me._lblFormLabel_91.Name = "_lblFormLabel_91"
		Me._lblFormLabel_91.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_91.Size = New System.Drawing.Size(57, 17)
		Me._lblFormLabel_91.TabIndex = 119
		Me._lblFormLabel_91.Text = "> Band4"
		Me._lblABC2_11.BackColor = System.Drawing.SystemColors.Info
		Me._lblABC2_11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblABC2_11.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblABC2_11.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblABC2_11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblABC2.SetIndex(_lblABC2_11, CType(11, Short))
		Me._lblABC2_11.Location = New System.Drawing.Point(336, 152)
		Me._lblABC2_11.Name = "_lblABC2_11"
		Me._lblABC2_11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblABC2_11.Size = New System.Drawing.Size(33, 17)
		Me._lblABC2_11.TabIndex = 120
		Me._lblABC2_11.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblABC1_11.BackColor = System.Drawing.SystemColors.Info
		Me._lblABC1_11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblABC1_11.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblABC1_11.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblABC1_11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblABC1.SetIndex(_lblABC1_11, CType(11, Short))
		Me._lblABC1_11.Location = New System.Drawing.Point(296, 152)
		Me._lblABC1_11.Name = "_lblABC1_11"
		Me._lblABC1_11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblABC1_11.Size = New System.Drawing.Size(33, 17)
		Me._lblABC1_11.TabIndex = 121
		Me._lblABC1_11.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblC1_11.BackColor = System.Drawing.SystemColors.Info
		Me._lblC1_11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblC1_11.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblC1_11.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblC1_11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblC1.SetIndex(_lblC1_11, CType(11, Short))
		Me._lblC1_11.Location = New System.Drawing.Point(208, 152)
		Me._lblC1_11.Name = "_lblC1_11"
		Me._lblC1_11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblC1_11.Size = New System.Drawing.Size(33, 17)
		Me._lblC1_11.TabIndex = 122
		Me._lblC1_11.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblB1_11.BackColor = System.Drawing.SystemColors.Info
		Me._lblB1_11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblB1_11.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblB1_11.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblB1_11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblB1.SetIndex(_lblB1_11, CType(11, Short))
		Me._lblB1_11.Location = New System.Drawing.Point(168, 152)
		Me._lblB1_11.Name = "_lblB1_11"
		Me._lblB1_11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblB1_11.Size = New System.Drawing.Size(33, 17)
		Me._lblB1_11.TabIndex = 123
		Me._lblB1_11.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblA2_11.BackColor = System.Drawing.SystemColors.Info
		Me._lblA2_11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblA2_11.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblA2_11.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblA2_11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblA2.SetIndex(_lblA2_11, CType(11, Short))
		Me._lblA2_11.Location = New System.Drawing.Point(128, 152)
		Me._lblA2_11.Name = "_lblA2_11"
		Me._lblA2_11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblA2_11.Size = New System.Drawing.Size(33, 17)
		Me._lblA2_11.TabIndex = 124
		Me._lblA2_11.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblA1_11.BackColor = System.Drawing.SystemColors.Info
		Me._lblA1_11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblA1_11.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblA1_11.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblA1_11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblA1.SetIndex(_lblA1_11, CType(11, Short))
		Me._lblA1_11.Location = New System.Drawing.Point(88, 152)
		Me._lblA1_11.Name = "_lblA1_11"
		Me._lblA1_11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblA1_11.Size = New System.Drawing.Size(33, 17)
		Me._lblA1_11.TabIndex = 125
		Me._lblA1_11.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblFormLabel_92.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_92.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_92.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_92.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(_lblFormLabel_92, CType(92, Short))
		Me._lblFormLabel_92.Location = New System.Drawing.Point(24, 155)
		Me._lblFormLabel_92.Name = "_lblFormLabel_92"
		Me._lblFormLabel_92.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_92.Size = New System.Drawing.Size(57, 17)
		Me._lblFormLabel_92.TabIndex = 126
		Me._lblFormLabel_92.Text = "> Band3"
		Me._lblABC2_12.BackColor = System.Drawing.SystemColors.Info
		Me._lblABC2_12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblABC2_12.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblABC2_12.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblABC2_12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblABC2.SetIndex(_lblABC2_12, CType(12, Short))
		Me._lblABC2_12.Location = New System.Drawing.Point(336, 176)
		Me._lblABC2_12.Name = "_lblABC2_12"
		Me._lblABC2_12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblABC2_12.Size = New System.Drawing.Size(33, 17)
		Me._lblABC2_12.TabIndex = 127
		Me._lblABC2_12.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblABC1_12.BackColor = System.Drawing.SystemColors.Info
		Me._lblABC1_12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblABC1_12.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblABC1_12.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblABC1_12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblABC1.SetIndex(_lblABC1_12, CType(12, Short))
		Me._lblABC1_12.Location = New System.Drawing.Point(296, 176)
		Me._lblABC1_12.Name = "_lblABC1_12"
		Me._lblABC1_12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblABC1_12.Size = New System.Drawing.Size(33, 17)
		Me._lblABC1_12.TabIndex = 128
		Me._lblABC1_12.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblC1_12.BackColor = System.Drawing.SystemColors.Info
		Me._lblC1_12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblC1_12.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblC1_12.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblC1_12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblC1.SetIndex(_lblC1_12, CType(12, Short))
		Me._lblC1_12.Location = New System.Drawing.Point(208, 176)
		Me._lblC1_12.Name = "_lblC1_12"
		Me._lblC1_12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblC1_12.Size = New System.Drawing.Size(33, 17)
		Me._lblC1_12.TabIndex = 129
		Me._lblC1_12.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblB1_12.BackColor = System.Drawing.SystemColors.Info
		Me._lblB1_12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblB1_12.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblB1_12.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblB1_12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblB1.SetIndex(_lblB1_12, CType(12, Short))
		Me._lblB1_12.Location = New System.Drawing.Point(168, 176)
		Me._lblB1_12.Name = "_lblB1_12"
		Me._lblB1_12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblB1_12.Size = New System.Drawing.Size(33, 17)
		Me._lblB1_12.TabIndex = 130
		Me._lblB1_12.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblA2_12.BackColor = System.Drawing.SystemColors.Info
		Me._lblA2_12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblA2_12.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblA2_12.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblA2_12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblA2.SetIndex(_lblA2_12, CType(12, Short))
		Me._lblA2_12.Location = New System.Drawing.Point(128, 176)
		Me._lblA2_12.Name = "_lblA2_12"
		Me._lblA2_12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblA2_12.Size = New System.Drawing.Size(33, 17)
		Me._lblA2_12.TabIndex = 131
		Me._lblA2_12.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblA1_12.BackColor = System.Drawing.SystemColors.Info
		Me._lblA1_12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblA1_12.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblA1_12.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblA1_12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblA1.SetIndex(_lblA1_12, CType(12, Short))
		Me._lblA1_12.Location = New System.Drawing.Point(88, 176)
		Me._lblA1_12.Name = "_lblA1_12"
		Me._lblA1_12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblA1_12.Size = New System.Drawing.Size(33, 17)
		Me._lblA1_12.TabIndex = 132
		Me._lblA1_12.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblFormLabel_93.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_93.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_93.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_93.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(_lblFormLabel_93, CType(93, Short))
		Me._lblFormLabel_93.Location = New System.Drawing.Point(24, 131)
		Me._lblFormLabel_93.Name = "_lblFormLabel_93"
		Me._lblFormLabel_93.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_93.Size = New System.Drawing.Size(57, 17)
		Me._lblFormLabel_93.TabIndex = 133
		Me._lblFormLabel_93.Text = "> Band2"
		Me._lblABC2_13.BackColor = System.Drawing.SystemColors.Info
		Me._lblABC2_13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblABC2_13.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblABC2_13.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblABC2_13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblABC2.SetIndex(_lblABC2_13, CType(13, Short))
		Me._lblABC2_13.Location = New System.Drawing.Point(336, 200)
		Me._lblABC2_13.Name = "_lblABC2_13"
		Me._lblABC2_13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblABC2_13.Size = New System.Drawing.Size(33, 17)
		Me._lblABC2_13.TabIndex = 134
		Me._lblABC2_13.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblABC1_13.BackColor = System.Drawing.SystemColors.Info
		Me._lblABC1_13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblABC1_13.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblABC1_13.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblABC1_13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblABC1.SetIndex(_lblABC1_13, CType(13, Short))
		Me._lblABC1_13.Location = New System.Drawing.Point(296, 200)
		Me._lblABC1_13.Name = "_lblABC1_13"
		Me._lblABC1_13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblABC1_13.Size = New System.Drawing.Size(33, 17)
		Me._lblABC1_13.TabIndex = 135
		Me._lblABC1_13.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblC1_13.BackColor = System.Drawing.SystemColors.Info
		Me._lblC1_13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblC1_13.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblC1_13.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblC1_13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblC1.SetIndex(_lblC1_13, CType(13, Short))
		Me._lblC1_13.Location = New System.Drawing.Point(208, 200)
		Me._lblC1_13.Name = "_lblC1_13"
		Me._lblC1_13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblC1_13.Size = New System.Drawing.Size(33, 17)
		Me._lblC1_13.TabIndex = 136
		Me._lblC1_13.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblB1_13.BackColor = System.Drawing.SystemColors.Info
		Me._lblB1_13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblB1_13.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblB1_13.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblB1_13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblB1.SetIndex(_lblB1_13, CType(13, Short))
		Me._lblB1_13.Location = New System.Drawing.Point(168, 200)
		Me._lblB1_13.Name = "_lblB1_13"
		Me._lblB1_13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblB1_13.Size = New System.Drawing.Size(33, 17)
		Me._lblB1_13.TabIndex = 137
		Me._lblB1_13.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblA2_13.BackColor = System.Drawing.SystemColors.Info
		Me._lblA2_13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblA2_13.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblA2_13.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblA2_13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblA2.SetIndex(_lblA2_13, CType(13, Short))
		Me._lblA2_13.Location = New System.Drawing.Point(128, 200)
		Me._lblA2_13.Name = "_lblA2_13"
		Me._lblA2_13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblA2_13.Size = New System.Drawing.Size(33, 17)
		Me._lblA2_13.TabIndex = 138
		Me._lblA2_13.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblA1_13.BackColor = System.Drawing.SystemColors.Info
		Me._lblA1_13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblA1_13.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblA1_13.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblA1_13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblA1.SetIndex(_lblA1_13, CType(13, Short))
		Me._lblA1_13.Location = New System.Drawing.Point(88, 200)
		Me._lblA1_13.Name = "_lblA1_13"
		Me._lblA1_13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblA1_13.Size = New System.Drawing.Size(33, 17)
		Me._lblA1_13.TabIndex = 139
		Me._lblA1_13.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblFormLabel_94.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_94.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_94.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_94.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(_lblFormLabel_94, CType(94, Short))
		Me._lblFormLabel_94.Location = New System.Drawing.Point(24, 107)
		Me._lblFormLabel_94.Name = "_lblFormLabel_94"
		Me._lblFormLabel_94.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_94.Size = New System.Drawing.Size(57, 17)
		Me._lblFormLabel_94.TabIndex = 140
		Me._lblFormLabel_94.Text = "> Band1"
		Me._lblABC2_14.BackColor = System.Drawing.SystemColors.Info
		Me._lblABC2_14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblABC2_14.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblABC2_14.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblABC2_14.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblABC2.SetIndex(_lblABC2_14, CType(14, Short))
		Me._lblABC2_14.Location = New System.Drawing.Point(336, 224)
		Me._lblABC2_14.Name = "_lblABC2_14"
		Me._lblABC2_14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblABC2_14.Size = New System.Drawing.Size(33, 17)
		Me._lblABC2_14.TabIndex = 141
		Me._lblABC2_14.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblABC1_14.BackColor = System.Drawing.SystemColors.Info
		Me._lblABC1_14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblABC1_14.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblABC1_14.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblABC1_14.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblABC1.SetIndex(_lblABC1_14, CType(14, Short))
		Me._lblABC1_14.Location = New System.Drawing.Point(296, 224)
		Me._lblABC1_14.Name = "_lblABC1_14"
		Me._lblABC1_14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblABC1_14.Size = New System.Drawing.Size(33, 17)
		Me._lblABC1_14.TabIndex = 142
		Me._lblABC1_14.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblC1_14.BackColor = System.Drawing.SystemColors.Info
		Me._lblC1_14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblC1_14.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblC1_14.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblC1_14.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblC1.SetIndex(_lblC1_14, CType(14, Short))
		Me._lblC1_14.Location = New System.Drawing.Point(208, 224)
		Me._lblC1_14.Name = "_lblC1_14"
		Me._lblC1_14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblC1_14.Size = New System.Drawing.Size(33, 17)
		Me._lblC1_14.TabIndex = 143
		Me._lblC1_14.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblB1_14.BackColor = System.Drawing.SystemColors.Info
		Me._lblB1_14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblB1_14.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblB1_14.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblB1_14.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblB1.SetIndex(_lblB1_14, CType(14, Short))
		Me._lblB1_14.Location = New System.Drawing.Point(168, 224)
		Me._lblB1_14.Name = "_lblB1_14"
		Me._lblB1_14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblB1_14.Size = New System.Drawing.Size(33, 17)
		Me._lblB1_14.TabIndex = 144
		Me._lblB1_14.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblA2_14.BackColor = System.Drawing.SystemColors.Info
		Me._lblA2_14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblA2_14.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblA2_14.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblA2_14.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblA2.SetIndex(_lblA2_14, CType(14, Short))
		Me._lblA2_14.Location = New System.Drawing.Point(128, 224)
		Me._lblA2_14.Name = "_lblA2_14"
		Me._lblA2_14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblA2_14.Size = New System.Drawing.Size(33, 17)
		Me._lblA2_14.TabIndex = 145
		Me._lblA2_14.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblA1_14.BackColor = System.Drawing.SystemColors.Info
		Me._lblA1_14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblA1_14.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblA1_14.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblA1_14.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblA1.SetIndex(_lblA1_14, CType(14, Short))
		Me._lblA1_14.Location = New System.Drawing.Point(88, 224)
		Me._lblA1_14.Name = "_lblA1_14"
		Me._lblA1_14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblA1_14.Size = New System.Drawing.Size(33, 17)
		Me._lblA1_14.TabIndex = 146
		Me._lblA1_14.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblFormLabel_95.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_95.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_95.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_95.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(_lblFormLabel_95, CType(95, Short))
		Me._lblFormLabel_95.Location = New System.Drawing.Point(24, 83)
		Me._lblFormLabel_95.Name = "_lblFormLabel_95"
		Me._lblFormLabel_95.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_95.Size = New System.Drawing.Size(49, 17)
		Me._lblFormLabel_95.TabIndex = 147
		Me._lblFormLabel_95.Text = "> LEL"
		Me._lblABC2_15.BackColor = System.Drawing.SystemColors.Info
		Me._lblABC2_15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblABC2_15.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblABC2_15.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblABC2_15.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblABC2.SetIndex(_lblABC2_15, CType(15, Short))
		Me._lblABC2_15.Location = New System.Drawing.Point(336, 248)
		Me._lblABC2_15.Name = "_lblABC2_15"
		Me._lblABC2_15.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblABC2_15.Size = New System.Drawing.Size(33, 17)
		Me._lblABC2_15.TabIndex = 148
		Me._lblABC2_15.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblABC1_15.BackColor = System.Drawing.SystemColors.Info
		Me._lblABC1_15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblABC1_15.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblABC1_15.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblABC1_15.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblABC1.SetIndex(_lblABC1_15, CType(15, Short))
		Me._lblABC1_15.Location = New System.Drawing.Point(296, 248)
		Me._lblABC1_15.Name = "_lblABC1_15"
		Me._lblABC1_15.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblABC1_15.Size = New System.Drawing.Size(33, 17)
		Me._lblABC1_15.TabIndex = 149
		Me._lblABC1_15.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblC1_15.BackColor = System.Drawing.SystemColors.Info
		Me._lblC1_15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblC1_15.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblC1_15.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblC1_15.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblC1.SetIndex(_lblC1_15, CType(15, Short))
		Me._lblC1_15.Location = New System.Drawing.Point(208, 248)
		Me._lblC1_15.Name = "_lblC1_15"
		Me._lblC1_15.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblC1_15.Size = New System.Drawing.Size(33, 17)
		Me._lblC1_15.TabIndex = 150
		Me._lblC1_15.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblB1_15.BackColor = System.Drawing.SystemColors.Info
		Me._lblB1_15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblB1_15.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblB1_15.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblB1_15.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblB1.SetIndex(_lblB1_15, CType(15, Short))
		Me._lblB1_15.Location = New System.Drawing.Point(168, 248)
		Me._lblB1_15.Name = "_lblB1_15"
		Me._lblB1_15.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblB1_15.Size = New System.Drawing.Size(33, 17)
		Me._lblB1_15.TabIndex = 151
		Me._lblB1_15.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblA2_15.BackColor = System.Drawing.SystemColors.Info
		Me._lblA2_15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblA2_15.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblA2_15.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblA2_15.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblA2.SetIndex(_lblA2_15, CType(15, Short))
		Me._lblA2_15.Location = New System.Drawing.Point(128, 248)
		Me._lblA2_15.Name = "_lblA2_15"
		Me._lblA2_15.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblA2_15.Size = New System.Drawing.Size(33, 17)
		Me._lblA2_15.TabIndex = 152
		Me._lblA2_15.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblA1_15.BackColor = System.Drawing.SystemColors.Info
		Me._lblA1_15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblA1_15.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblA1_15.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblA1_15.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblA1.SetIndex(_lblA1_15, CType(15, Short))
		Me._lblA1_15.Location = New System.Drawing.Point(88, 248)
		Me._lblA1_15.Name = "_lblA1_15"
		Me._lblA1_15.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblA1_15.Size = New System.Drawing.Size(33, 17)
		Me._lblA1_15.TabIndex = 153
		Me._lblA1_15.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblFormLabel_96.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_96.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_96.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_96.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(_lblFormLabel_96, CType(96, Short))
		Me._lblFormLabel_96.Location = New System.Drawing.Point(56, 48)
		Me._lblFormLabel_96.Name = "_lblFormLabel_96"
		Me._lblFormLabel_96.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_96.Size = New System.Drawing.Size(17, 17)
		Me._lblFormLabel_96.TabIndex = 154
		Me._lblFormLabel_96.Text = "%"
		Me._lblL1_0.BackColor = System.Drawing.SystemColors.Info
		Me._lblL1_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblL1_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblL1_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblL1_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblL1.SetIndex(_lblL1_0, CType(0, Short))
		Me._lblL1_0.Location = New System.Drawing.Point(248, 80)
		Me._lblL1_0.Name = "_lblL1_0"
		Me._lblL1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblL1_0.Size = New System.Drawing.Size(33, 17)
		Me._lblL1_0.TabIndex = 240
		Me._lblL1_0.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblL1_1.BackColor = System.Drawing.SystemColors.Info
		Me._lblL1_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblL1_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblL1_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblL1_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblL1.SetIndex(_lblL1_1, CType(1, Short))
		Me._lblL1_1.Location = New System.Drawing.Point(248, 104)
		Me._lblL1_1.Name = "_lblL1_1"
		Me._lblL1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblL1_1.Size = New System.Drawing.Size(33, 17)
		Me._lblL1_1.TabIndex = 241
		Me._lblL1_1.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblL1_2.BackColor = System.Drawing.SystemColors.Info
		Me._lblL1_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblL1_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblL1_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblL1_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblL1.SetIndex(_lblL1_2, CType(2, Short))
		Me._lblL1_2.Location = New System.Drawing.Point(248, 128)
		Me._lblL1_2.Name = "_lblL1_2"
		Me._lblL1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblL1_2.Size = New System.Drawing.Size(33, 17)
		Me._lblL1_2.TabIndex = 242
		Me._lblL1_2.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblL1_3.BackColor = System.Drawing.SystemColors.Info
		Me._lblL1_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblL1_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblL1_3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblL1_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblL1.SetIndex(_lblL1_3, CType(3, Short))
		Me._lblL1_3.Location = New System.Drawing.Point(248, 152)
		Me._lblL1_3.Name = "_lblL1_3"
		Me._lblL1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblL1_3.Size = New System.Drawing.Size(33, 17)
		Me._lblL1_3.TabIndex = 243
		Me._lblL1_3.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblL1_4.BackColor = System.Drawing.SystemColors.Info
		Me._lblL1_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblL1_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblL1_4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblL1_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblL1.SetIndex(_lblL1_4, CType(4, Short))
		Me._lblL1_4.Location = New System.Drawing.Point(248, 176)
		Me._lblL1_4.Name = "_lblL1_4"
		Me._lblL1_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblL1_4.Size = New System.Drawing.Size(33, 17)
		Me._lblL1_4.TabIndex = 244
		Me._lblL1_4.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblL1_5.BackColor = System.Drawing.SystemColors.Info
		Me._lblL1_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblL1_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblL1_5.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblL1_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblL1.SetIndex(_lblL1_5, CType(5, Short))
		Me._lblL1_5.Location = New System.Drawing.Point(248, 200)
		Me._lblL1_5.Name = "_lblL1_5"
		Me._lblL1_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblL1_5.Size = New System.Drawing.Size(33, 17)
		Me._lblL1_5.TabIndex = 245
		Me._lblL1_5.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblL1_6.BackColor = System.Drawing.SystemColors.Info
		Me._lblL1_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblL1_6.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblL1_6.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblL1_6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblL1.SetIndex(_lblL1_6, CType(6, Short))
		Me._lblL1_6.Location = New System.Drawing.Point(248, 224)
		Me._lblL1_6.Name = "_lblL1_6"
		Me._lblL1_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblL1_6.Size = New System.Drawing.Size(33, 17)
		Me._lblL1_6.TabIndex = 246
		Me._lblL1_6.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblL1_7.BackColor = System.Drawing.SystemColors.Info
		Me._lblL1_7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblL1_7.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblL1_7.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblL1_7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblL1.SetIndex(_lblL1_7, CType(7, Short))
		Me._lblL1_7.Location = New System.Drawing.Point(248, 248)
		Me._lblL1_7.Name = "_lblL1_7"
		Me._lblL1_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblL1_7.Size = New System.Drawing.Size(33, 17)
		Me._lblL1_7.TabIndex = 247
		Me._lblL1_7.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._tabRates_TabPage5.BackColor = System.Drawing.SystemColors.Control
		Me._tabRates_TabPage5.Controls.Add(lblCOMPMsg)
		Me._tabRates_TabPage5.Controls.Add(_lblFormLabel_97)
		Me._tabRates_TabPage5.Controls.Add(lblCOMPSMessage)
		Me._tabRates_TabPage5.Controls.Add(_lblFormLabel_99)
		Me._tabRates_TabPage5.Controls.Add(_lblABC2_16)
		Me._tabRates_TabPage5.Controls.Add(_lblABC1_16)
		Me._tabRates_TabPage5.Controls.Add(_lblC1_16)
		Me._tabRates_TabPage5.Controls.Add(_lblB1_16)
		Me._tabRates_TabPage5.Controls.Add(_lblA2_16)
		Me._tabRates_TabPage5.Controls.Add(_lblA1_16)
		Me._tabRates_TabPage5.Controls.Add(_lblFormLabel_100)
		Me._tabRates_TabPage5.Controls.Add(_lblABC2_17)
		Me._tabRates_TabPage5.Controls.Add(_lblABC1_17)
		Me._tabRates_TabPage5.Controls.Add(_lblC1_17)
		Me._tabRates_TabPage5.Controls.Add(_lblB1_17)
		Me._tabRates_TabPage5.Controls.Add(_lblA2_17)
		Me._tabRates_TabPage5.Controls.Add(_lblA1_17)
		Me._tabRates_TabPage5.Controls.Add(_lblFormLabel_101)
		Me._tabRates_TabPage5.Controls.Add(_lblABC2_18)
		Me._tabRates_TabPage5.Controls.Add(_lblABC1_18)
		Me._tabRates_TabPage5.Controls.Add(_lblC1_18)
		Me._tabRates_TabPage5.Controls.Add(_lblB1_18)
		Me._tabRates_TabPage5.Controls.Add(_lblA2_18)
		Me._tabRates_TabPage5.Controls.Add(_lblA1_18)
		Me._tabRates_TabPage5.Controls.Add(_lblFormLabel_102)
		Me._tabRates_TabPage5.Controls.Add(_lblABC2_19)
		Me._tabRates_TabPage5.Controls.Add(_lblABC1_19)
		Me._tabRates_TabPage5.Controls.Add(_lblC1_19)
		Me._tabRates_TabPage5.Controls.Add(_lblB1_19)
		Me._tabRates_TabPage5.Controls.Add(_lblA2_19)
	End Sub
#End Region
End Class
