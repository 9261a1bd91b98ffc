Partial Class frmTaxRates
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Me.fraStdNI2016Onwards.Controls.Add(Me.lblStdNITableCLEL_2016Onwards)
        Me.fraStdNI2016Onwards.Controls.Add(Me.lblStdNITableJLEL_2016Onwards)
        Me.fraStdNI2016Onwards.Controls.Add(Me.lblStdNITableMLEL_2016Onwards)
        Me.fraStdNI2016Onwards.Controls.Add(Me.lblStdNITableZLEL_2016Onwards)
        Me.fraStdNI2016Onwards.Controls.Add(Me.Label71)
        Me.fraStdNI2016Onwards.Controls.Add(Me.lblStdNITableABand1_2016Onwards)
        Me.fraStdNI2016Onwards.Controls.Add(Me.lblStdNITableBBand1_2016Onwards)
        Me.fraStdNI2016Onwards.Controls.Add(Me.lblStdNITableCBand1_2016Onwards)
        Me.fraStdNI2016Onwards.Controls.Add(Me.lblStdNITableJBand1_2016Onwards)
        Me.fraStdNI2016Onwards.Controls.Add(Me.lblStdNITableMBand1_2016Onwards)
        Me.fraStdNI2016Onwards.Controls.Add(Me.lblStdNITableZBand1_2016Onwards)
        Me.fraStdNI2016Onwards.Controls.Add(Me.Label80)
        Me.fraStdNI2016Onwards.Controls.Add(Me.lblStdNITableABand2_2016Onwards)
        Me.fraStdNI2016Onwards.Controls.Add(Me.lblStdNITableBBand2_2016Onwards)
        Me.fraStdNI2016Onwards.Controls.Add(Me.lblStdNITableCBand2_2016Onwards)
        Me.fraStdNI2016Onwards.Controls.Add(Me.lblStdNITableJBand2_2016Onwards)
        Me.fraStdNI2016Onwards.Controls.Add(Me.lblStdNITableMBand2_2016Onwards)
        Me.fraStdNI2016Onwards.Controls.Add(Me.lblStdNITableZBand2_2016Onwards)
        Me.fraStdNI2016Onwards.Controls.Add(Me.Label89)
        Me.fraStdNI2016Onwards.Controls.Add(Me.lblStdNITableABand3_2016Onwards)
        Me.fraStdNI2016Onwards.Controls.Add(Me.lblStdNITableBBand3_2016Onwards)
        Me.fraStdNI2016Onwards.Controls.Add(Me.lblStdNITableCBand3_2016Onwards)
        Me.fraStdNI2016Onwards.Controls.Add(Me.lblStdNITableJBand3_2016Onwards)
        Me.fraStdNI2016Onwards.Controls.Add(Me.lblStdNITableMBand3_2016Onwards)
        Me.fraStdNI2016Onwards.Controls.Add(Me.lblStdNITableZBand3_2016Onwards)
        Me.fraStdNI2016Onwards.Controls.Add(Me.Label99)
        Me.fraStdNI2016Onwards.Controls.Add(Me.lblStdNITableABand4_2016Onwards)
        Me.fraStdNI2016Onwards.Controls.Add(Me.lblStdNITableBBand4_2016Onwards)
        Me.fraStdNI2016Onwards.Controls.Add(Me.lblStdNITableCBand4_2016Onwards)
        Me.fraStdNI2016Onwards.Controls.Add(Me.lblStdNITableJBand4_2016Onwards)
        Me.fraStdNI2016Onwards.Controls.Add(Me.lblStdNITableMBand4_2016Onwards)
        Me.fraStdNI2016Onwards.Controls.Add(Me.lblStdNITableZBand4_2016Onwards)
        Me.fraStdNI2016Onwards.Controls.Add(Me.Label107)
        Me.fraStdNI2016Onwards.Controls.Add(Me.lblStdNITableABand5_2016Onwards)
        Me.fraStdNI2016Onwards.Controls.Add(Me.lblStdNITableBBand5_2016Onwards)
        Me.fraStdNI2016Onwards.Controls.Add(Me.lblStdNITableCBand5_2016Onwards)
        Me.fraStdNI2016Onwards.Controls.Add(Me.lblStdNITableJBand5_2016Onwards)
        Me.fraStdNI2016Onwards.Controls.Add(Me.lblStdNITableMBand5_2016Onwards)
        Me.fraStdNI2016Onwards.Controls.Add(Me.lblStdNITableZBand5_2016Onwards)
        Me.fraStdNI2016Onwards.Controls.Add(Me.Label118)
        Me.fraStdNI2016Onwards.Controls.Add(Me.lblStdNITableABand6_2016Onwards)
        Me.fraStdNI2016Onwards.Controls.Add(Me.lblStdNITableBBand6_2016Onwards)
        Me.fraStdNI2016Onwards.Controls.Add(Me.lblStdNITableCBand6_2016Onwards)
        Me.fraStdNI2016Onwards.Controls.Add(Me.lblStdNITableJBand6_2016Onwards)
        Me.fraStdNI2016Onwards.Controls.Add(Me.lblStdNITableMBand6_2016Onwards)
        Me.fraStdNI2016Onwards.Controls.Add(Me.lblStdNITableZBand6_2016Onwards)
        Me.fraStdNI2016Onwards.Controls.Add(Me.Label126)
        Me.fraStdNI2016Onwards.Controls.Add(Me.lblStdNITableAUEL_2016Onwards)
        Me.fraStdNI2016Onwards.Controls.Add(Me.lblStdNITableBUEL_2016Onwards)
        Me.fraStdNI2016Onwards.Controls.Add(Me.lblStdNITableCUEL_2016Onwards)
        Me.fraStdNI2016Onwards.Controls.Add(Me.lblStdNITableJUEL_2016Onwards)
        Me.fraStdNI2016Onwards.Controls.Add(Me.lblStdNITableMUEL_2016Onwards)
        Me.fraStdNI2016Onwards.Controls.Add(Me.lblStdNITableZUEL_2016Onwards)
        Me.fraStdNI2016Onwards.Controls.Add(Me.Label134)
        Me.fraStdNI2016Onwards.Controls.Add(Me.lblStdNIErOver21LEL_2016Onwards)
        Me.fraStdNI2016Onwards.Controls.Add(Me.lblStdNIErOver21Band1_2016Onwards)
        Me.fraStdNI2016Onwards.Controls.Add(Me.lblStdNIErOver21Band2_2016Onwards)
        Me.fraStdNI2016Onwards.Controls.Add(Me.lblStdNIErOver21Band3_2016Onwards)
        Me.fraStdNI2016Onwards.Controls.Add(Me.lblStdNIErOver21Band4_2016Onwards)
        Me.fraStdNI2016Onwards.Controls.Add(Me.lblStdNIErOver21Band5_2016Onwards)
        Me.fraStdNI2016Onwards.Controls.Add(Me.lblStdNIErOver21Band6_2016Onwards)
        Me.fraStdNI2016Onwards.Controls.Add(Me.lblStdNIErOver21UEL_2016Onwards)
        Me.fraStdNI2016Onwards.Controls.Add(Me.Label143)
        Me.fraStdNI2016Onwards.Location = New System.Drawing.Point(0, 0)
        Me.fraStdNI2016Onwards.Name = "fraStdNI2016Onwards"
        Me.fraStdNI2016Onwards.Size = New System.Drawing.Size(511, 265)
        Me.fraStdNI2016Onwards.TabIndex = 242
        Me.fraStdNI2016Onwards.TabStop = False
        '
        'lblStdNITableHUEL_2016Onwards
        '
        Me.lblStdNITableHUEL_2016Onwards.BackColor = System.Drawing.SystemColors.Info
        Me.lblStdNITableHUEL_2016Onwards.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStdNITableHUEL_2016Onwards.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStdNITableHUEL_2016Onwards.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStdNITableHUEL_2016Onwards.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStdNITableHUEL_2016Onwards.Location = New System.Drawing.Point(383, 236)
        Me.lblStdNITableHUEL_2016Onwards.Name = "lblStdNITableHUEL_2016Onwards"
        Me.lblStdNITableHUEL_2016Onwards.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStdNITableHUEL_2016Onwards.Size = New System.Drawing.Size(33, 17)
        Me.lblStdNITableHUEL_2016Onwards.TabIndex = 322
        Me.lblStdNITableHUEL_2016Onwards.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblStdNITableHBand6_2016Onwards
        '
        Me.lblStdNITableHBand6_2016Onwards.BackColor = System.Drawing.SystemColors.Info
        Me.lblStdNITableHBand6_2016Onwards.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStdNITableHBand6_2016Onwards.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStdNITableHBand6_2016Onwards.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStdNITableHBand6_2016Onwards.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStdNITableHBand6_2016Onwards.Location = New System.Drawing.Point(383, 212)
        Me.lblStdNITableHBand6_2016Onwards.Name = "lblStdNITableHBand6_2016Onwards"
        Me.lblStdNITableHBand6_2016Onwards.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStdNITableHBand6_2016Onwards.Size = New System.Drawing.Size(33, 17)
        Me.lblStdNITableHBand6_2016Onwards.TabIndex = 321
        Me.lblStdNITableHBand6_2016Onwards.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblStdNITableHBand5_2016Onwards
        '
        Me.lblStdNITableHBand5_2016Onwards.BackColor = System.Drawing.SystemColors.Info
        Me.lblStdNITableHBand5_2016Onwards.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStdNITableHBand5_2016Onwards.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStdNITableHBand5_2016Onwards.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStdNITableHBand5_2016Onwards.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStdNITableHBand5_2016Onwards.Location = New System.Drawing.Point(383, 188)
        Me.lblStdNITableHBand5_2016Onwards.Name = "lblStdNITableHBand5_2016Onwards"
        Me.lblStdNITableHBand5_2016Onwards.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStdNITableHBand5_2016Onwards.Size = New System.Drawing.Size(33, 17)
        Me.lblStdNITableHBand5_2016Onwards.TabIndex = 320
        Me.lblStdNITableHBand5_2016Onwards.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblStdNITableHBand4_2016Onwards
        '
        Me.lblStdNITableHBand4_2016Onwards.BackColor = System.Drawing.SystemColors.Info
        Me.lblStdNITableHBand4_2016Onwards.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStdNITableHBand4_2016Onwards.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStdNITableHBand4_2016Onwards.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStdNITableHBand4_2016Onwards.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStdNITableHBand4_2016Onwards.Location = New System.Drawing.Point(383, 164)
        Me.lblStdNITableHBand4_2016Onwards.Name = "lblStdNITableHBand4_2016Onwards"
        Me.lblStdNITableHBand4_2016Onwards.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStdNITableHBand4_2016Onwards.Size = New System.Drawing.Size(33, 17)
        Me.lblStdNITableHBand4_2016Onwards.TabIndex = 319
        Me.lblStdNITableHBand4_2016Onwards.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblStdNITableHBand3_2016Onwards
        '
        Me.lblStdNITableHBand3_2016Onwards.BackColor = System.Drawing.SystemColors.Info
        Me.lblStdNITableHBand3_2016Onwards.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStdNITableHBand3_2016Onwards.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStdNITableHBand3_2016Onwards.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStdNITableHBand3_2016Onwards.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStdNITableHBand3_2016Onwards.Location = New System.Drawing.Point(383, 140)
        Me.lblStdNITableHBand3_2016Onwards.Name = "lblStdNITableHBand3_2016Onwards"
        Me.lblStdNITableHBand3_2016Onwards.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStdNITableHBand3_2016Onwards.Size = New System.Drawing.Size(33, 17)
        Me.lblStdNITableHBand3_2016Onwards.TabIndex = 318
        Me.lblStdNITableHBand3_2016Onwards.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblStdNITableHBand2_2016Onwards
        '
        Me.lblStdNITableHBand2_2016Onwards.BackColor = System.Drawing.SystemColors.Info
        Me.lblStdNITableHBand2_2016Onwards.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStdNITableHBand2_2016Onwards.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStdNITableHBand2_2016Onwards.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStdNITableHBand2_2016Onwards.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStdNITableHBand2_2016Onwards.Location = New System.Drawing.Point(383, 116)
        Me.lblStdNITableHBand2_2016Onwards.Name = "lblStdNITableHBand2_2016Onwards"
        Me.lblStdNITableHBand2_2016Onwards.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStdNITableHBand2_2016Onwards.Size = New System.Drawing.Size(33, 17)
        Me.lblStdNITableHBand2_2016Onwards.TabIndex = 317
        Me.lblStdNITableHBand2_2016Onwards.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblStdNITableHBand1_2016Onwards
        '
        Me.lblStdNITableHBand1_2016Onwards.BackColor = System.Drawing.SystemColors.Info
        Me.lblStdNITableHBand1_2016Onwards.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStdNITableHBand1_2016Onwards.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStdNITableHBand1_2016Onwards.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStdNITableHBand1_2016Onwards.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStdNITableHBand1_2016Onwards.Location = New System.Drawing.Point(383, 92)
        Me.lblStdNITableHBand1_2016Onwards.Name = "lblStdNITableHBand1_2016Onwards"
        Me.lblStdNITableHBand1_2016Onwards.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStdNITableHBand1_2016Onwards.Size = New System.Drawing.Size(33, 17)
        Me.lblStdNITableHBand1_2016Onwards.TabIndex = 316
        Me.lblStdNITableHBand1_2016Onwards.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblStdNITableHLEL_2016Onwards
        '
        Me.lblStdNITableHLEL_2016Onwards.BackColor = System.Drawing.SystemColors.Info
        Me.lblStdNITableHLEL_2016Onwards.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStdNITableHLEL_2016Onwards.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStdNITableHLEL_2016Onwards.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStdNITableHLEL_2016Onwards.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStdNITableHLEL_2016Onwards.Location = New System.Drawing.Point(383, 68)
        Me.lblStdNITableHLEL_2016Onwards.Name = "lblStdNITableHLEL_2016Onwards"
        Me.lblStdNITableHLEL_2016Onwards.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStdNITableHLEL_2016Onwards.Size = New System.Drawing.Size(33, 17)
        Me.lblStdNITableHLEL_2016Onwards.TabIndex = 315
        Me.lblStdNITableHLEL_2016Onwards.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.SystemColors.Control
        Me.Label28.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label28.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label28.Location = New System.Drawing.Point(295, 14)
        Me.Label28.Name = "Label28"
        Me.Label28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label28.Size = New System.Drawing.Size(158, 17)
        Me.Label28.TabIndex = 314
        Me.Label28.Text = "  Under 21          App. Under 25"
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.SystemColors.Control
        Me.Label33.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label33.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label33.Location = New System.Drawing.Point(58, 46)
        Me.Label33.Name = "Label33"
        Me.Label33.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label33.Size = New System.Drawing.Size(357, 17)
        Me.Label33.TabIndex = 313
        Me.Label33.Text = "    A           B           C           J                                  M           Z             H"
        '
        'Label39
        '
        Me.Label39.BackColor = System.Drawing.SystemColors.Control
        Me.Label39.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label39.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label39.Location = New System.Drawing.Point(58, 31)
        Me.Label39.Name = "Label39"
        Me.Label39.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label39.Size = New System.Drawing.Size(446, 17)
        Me.Label39.TabIndex = 312
        Me.Label39.Text = "Table     Table     Table     Table      Employer    Table     Table       Table              Employer"
        '
        'lblStdNIErUnder21LEL_2016Onwards
        '
        Me.lblStdNIErUnder21LEL_2016Onwards.BackColor = System.Drawing.SystemColors.Info
        Me.lblStdNIErUnder21LEL_2016Onwards.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStdNIErUnder21LEL_2016Onwards.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStdNIErUnder21LEL_2016Onwards.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStdNIErUnder21LEL_2016Onwards.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStdNIErUnder21LEL_2016Onwards.Location = New System.Drawing.Point(455, 68)
        Me.lblStdNIErUnder21LEL_2016Onwards.Name = "lblStdNIErUnder21LEL_2016Onwards"
        Me.lblStdNIErUnder21LEL_2016Onwards.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStdNIErUnder21LEL_2016Onwards.Size = New System.Drawing.Size(33, 17)
        Me.lblStdNIErUnder21LEL_2016Onwards.TabIndex = 304
        Me.lblStdNIErUnder21LEL_2016Onwards.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblStdNIErUnder21Band1_2016Onwards
        '
        Me.lblStdNIErUnder21Band1_2016Onwards.BackColor = System.Drawing.SystemColors.Info
        Me.lblStdNIErUnder21Band1_2016Onwards.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStdNIErUnder21Band1_2016Onwards.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStdNIErUnder21Band1_2016Onwards.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStdNIErUnder21Band1_2016Onwards.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStdNIErUnder21Band1_2016Onwards.Location = New System.Drawing.Point(455, 92)
        Me.lblStdNIErUnder21Band1_2016Onwards.Name = "lblStdNIErUnder21Band1_2016Onwards"
        Me.lblStdNIErUnder21Band1_2016Onwards.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStdNIErUnder21Band1_2016Onwards.Size = New System.Drawing.Size(33, 17)
        Me.lblStdNIErUnder21Band1_2016Onwards.TabIndex = 305
        Me.lblStdNIErUnder21Band1_2016Onwards.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblStdNIErUnder21Band2_2016Onwards
        '
        Me.lblStdNIErUnder21Band2_2016Onwards.BackColor = System.Drawing.SystemColors.Info
        Me.lblStdNIErUnder21Band2_2016Onwards.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStdNIErUnder21Band2_2016Onwards.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStdNIErUnder21Band2_2016Onwards.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStdNIErUnder21Band2_2016Onwards.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStdNIErUnder21Band2_2016Onwards.Location = New System.Drawing.Point(455, 116)
        Me.lblStdNIErUnder21Band2_2016Onwards.Name = "lblStdNIErUnder21Band2_2016Onwards"
        Me.lblStdNIErUnder21Band2_2016Onwards.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStdNIErUnder21Band2_2016Onwards.Size = New System.Drawing.Size(33, 17)
        Me.lblStdNIErUnder21Band2_2016Onwards.TabIndex = 306
        Me.lblStdNIErUnder21Band2_2016Onwards.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblStdNIErUnder21Band3_2016Onwards
        '
        Me.lblStdNIErUnder21Band3_2016Onwards.BackColor = System.Drawing.SystemColors.Info
        Me.lblStdNIErUnder21Band3_2016Onwards.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStdNIErUnder21Band3_2016Onwards.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStdNIErUnder21Band3_2016Onwards.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStdNIErUnder21Band3_2016Onwards.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStdNIErUnder21Band3_2016Onwards.Location = New System.Drawing.Point(455, 140)
        Me.lblStdNIErUnder21Band3_2016Onwards.Name = "lblStdNIErUnder21Band3_2016Onwards"
        Me.lblStdNIErUnder21Band3_2016Onwards.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStdNIErUnder21Band3_2016Onwards.Size = New System.Drawing.Size(33, 17)
        Me.lblStdNIErUnder21Band3_2016Onwards.TabIndex = 307
        Me.lblStdNIErUnder21Band3_2016Onwards.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblStdNIErUnder21Band4_2016Onwards
        '
        Me.lblStdNIErUnder21Band4_2016Onwards.BackColor = System.Drawing.SystemColors.Info
        Me.lblStdNIErUnder21Band4_2016Onwards.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStdNIErUnder21Band4_2016Onwards.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStdNIErUnder21Band4_2016Onwards.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStdNIErUnder21Band4_2016Onwards.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStdNIErUnder21Band4_2016Onwards.Location = New System.Drawing.Point(455, 164)
        Me.lblStdNIErUnder21Band4_2016Onwards.Name = "lblStdNIErUnder21Band4_2016Onwards"
        Me.lblStdNIErUnder21Band4_2016Onwards.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStdNIErUnder21Band4_2016Onwards.Size = New System.Drawing.Size(33, 17)
        Me.lblStdNIErUnder21Band4_2016Onwards.TabIndex = 308
        Me.lblStdNIErUnder21Band4_2016Onwards.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblStdNIErUnder21Band5_2016Onwards
        '
        Me.lblStdNIErUnder21Band5_2016Onwards.BackColor = System.Drawing.SystemColors.Info
        Me.lblStdNIErUnder21Band5_2016Onwards.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStdNIErUnder21Band5_2016Onwards.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStdNIErUnder21Band5_2016Onwards.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStdNIErUnder21Band5_2016Onwards.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStdNIErUnder21Band5_2016Onwards.Location = New System.Drawing.Point(455, 188)
        Me.lblStdNIErUnder21Band5_2016Onwards.Name = "lblStdNIErUnder21Band5_2016Onwards"
        Me.lblStdNIErUnder21Band5_2016Onwards.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStdNIErUnder21Band5_2016Onwards.Size = New System.Drawing.Size(33, 17)
        Me.lblStdNIErUnder21Band5_2016Onwards.TabIndex = 309
        Me.lblStdNIErUnder21Band5_2016Onwards.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblStdNIErUnder21Band6_2016Onwards
        '
        Me.lblStdNIErUnder21Band6_2016Onwards.BackColor = System.Drawing.SystemColors.Info
        Me.lblStdNIErUnder21Band6_2016Onwards.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStdNIErUnder21Band6_2016Onwards.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStdNIErUnder21Band6_2016Onwards.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStdNIErUnder21Band6_2016Onwards.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStdNIErUnder21Band6_2016Onwards.Location = New System.Drawing.Point(455, 212)
        Me.lblStdNIErUnder21Band6_2016Onwards.Name = "lblStdNIErUnder21Band6_2016Onwards"
        Me.lblStdNIErUnder21Band6_2016Onwards.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStdNIErUnder21Band6_2016Onwards.Size = New System.Drawing.Size(33, 17)
        Me.lblStdNIErUnder21Band6_2016Onwards.TabIndex = 310
        Me.lblStdNIErUnder21Band6_2016Onwards.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblStdNIErUnder21UEL_2016Onwards
        '
        Me.lblStdNIErUnder21UEL_2016Onwards.BackColor = System.Drawing.SystemColors.Info
        Me.lblStdNIErUnder21UEL_2016Onwards.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStdNIErUnder21UEL_2016Onwards.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStdNIErUnder21UEL_2016Onwards.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStdNIErUnder21UEL_2016Onwards.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStdNIErUnder21UEL_2016Onwards.Location = New System.Drawing.Point(455, 236)
        Me.lblStdNIErUnder21UEL_2016Onwards.Name = "lblStdNIErUnder21UEL_2016Onwards"
        Me.lblStdNIErUnder21UEL_2016Onwards.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStdNIErUnder21UEL_2016Onwards.Size = New System.Drawing.Size(33, 17)
        Me.lblStdNIErUnder21UEL_2016Onwards.TabIndex = 311
        Me.lblStdNIErUnder21UEL_2016Onwards.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblStdNITableBLEL_2016Onwards
        '
        Me.lblStdNITableBLEL_2016Onwards.BackColor = System.Drawing.SystemColors.Info
        Me.lblStdNITableBLEL_2016Onwards.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStdNITableBLEL_2016Onwards.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStdNITableBLEL_2016Onwards.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStdNITableBLEL_2016Onwards.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStdNITableBLEL_2016Onwards.Location = New System.Drawing.Point(101, 68)
        Me.lblStdNITableBLEL_2016Onwards.Name = "lblStdNITableBLEL_2016Onwards"
        Me.lblStdNITableBLEL_2016Onwards.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStdNITableBLEL_2016Onwards.Size = New System.Drawing.Size(33, 17)
        Me.lblStdNITableBLEL_2016Onwards.TabIndex = 240
        Me.lblStdNITableBLEL_2016Onwards.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblStdNITableALEL_2016Onwards
        '
        Me.lblStdNITableALEL_2016Onwards.BackColor = System.Drawing.SystemColors.Info
        Me.lblStdNITableALEL_2016Onwards.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStdNITableALEL_2016Onwards.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStdNITableALEL_2016Onwards.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStdNITableALEL_2016Onwards.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStdNITableALEL_2016Onwards.Location = New System.Drawing.Point(61, 68)
        Me.lblStdNITableALEL_2016Onwards.Name = "lblStdNITableALEL_2016Onwards"
        Me.lblStdNITableALEL_2016Onwards.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStdNITableALEL_2016Onwards.Size = New System.Drawing.Size(33, 17)
        Me.lblStdNITableALEL_2016Onwards.TabIndex = 241
        Me.lblStdNITableALEL_2016Onwards.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblStdNITableCLEL_2016Onwards
        '
        Me.lblStdNITableCLEL_2016Onwards.BackColor = System.Drawing.SystemColors.Info
        Me.lblStdNITableCLEL_2016Onwards.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStdNITableCLEL_2016Onwards.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStdNITableCLEL_2016Onwards.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStdNITableCLEL_2016Onwards.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStdNITableCLEL_2016Onwards.Location = New System.Drawing.Point(141, 68)
        Me.lblStdNITableCLEL_2016Onwards.Name = "lblStdNITableCLEL_2016Onwards"
        Me.lblStdNITableCLEL_2016Onwards.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStdNITableCLEL_2016Onwards.Size = New System.Drawing.Size(33, 17)
        Me.lblStdNITableCLEL_2016Onwards.TabIndex = 242
        Me.lblStdNITableCLEL_2016Onwards.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblStdNITableJLEL_2016Onwards
        '
        Me.lblStdNITableJLEL_2016Onwards.BackColor = System.Drawing.SystemColors.Info
        Me.lblStdNITableJLEL_2016Onwards.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStdNITableJLEL_2016Onwards.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStdNITableJLEL_2016Onwards.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStdNITableJLEL_2016Onwards.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStdNITableJLEL_2016Onwards.Location = New System.Drawing.Point(181, 68)
        Me.lblStdNITableJLEL_2016Onwards.Name = "lblStdNITableJLEL_2016Onwards"
        Me.lblStdNITableJLEL_2016Onwards.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStdNITableJLEL_2016Onwards.Size = New System.Drawing.Size(33, 17)
        Me.lblStdNITableJLEL_2016Onwards.TabIndex = 243
        Me.lblStdNITableJLEL_2016Onwards.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblStdNITableMLEL_2016Onwards
        '
        Me.lblStdNITableMLEL_2016Onwards.BackColor = System.Drawing.SystemColors.Info
        Me.lblStdNITableMLEL_2016Onwards.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStdNITableMLEL_2016Onwards.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStdNITableMLEL_2016Onwards.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStdNITableMLEL_2016Onwards.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStdNITableMLEL_2016Onwards.Location = New System.Drawing.Point(296, 68)
        Me.lblStdNITableMLEL_2016Onwards.Name = "lblStdNITableMLEL_2016Onwards"
        Me.lblStdNITableMLEL_2016Onwards.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStdNITableMLEL_2016Onwards.Size = New System.Drawing.Size(33, 17)
        Me.lblStdNITableMLEL_2016Onwards.TabIndex = 244
        Me.lblStdNITableMLEL_2016Onwards.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblStdNITableZLEL_2016Onwards
        '
        Me.lblStdNITableZLEL_2016Onwards.BackColor = System.Drawing.SystemColors.Info
        Me.lblStdNITableZLEL_2016Onwards.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStdNITableZLEL_2016Onwards.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStdNITableZLEL_2016Onwards.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStdNITableZLEL_2016Onwards.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStdNITableZLEL_2016Onwards.Location = New System.Drawing.Point(336, 68)
        Me.lblStdNITableZLEL_2016Onwards.Name = "lblStdNITableZLEL_2016Onwards"
        Me.lblStdNITableZLEL_2016Onwards.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStdNITableZLEL_2016Onwards.Size = New System.Drawing.Size(33, 17)
        Me.lblStdNITableZLEL_2016Onwards.TabIndex = 245
        Me.lblStdNITableZLEL_2016Onwards.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label71
        '
        Me.Label71.BackColor = System.Drawing.SystemColors.Control
        Me.Label71.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label71.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label71.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label71.Location = New System.Drawing.Point(6, 71)
        Me.Label71.Name = "Label71"
        Me.Label71.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label71.Size = New System.Drawing.Size(49, 17)
        Me.Label71.TabIndex = 246
        Me.Label71.Text = "> LEL"
        '
        'lblStdNITableABand1_2016Onwards
        '
        Me.lblStdNITableABand1_2016Onwards.BackColor = System.Drawing.SystemColors.Info
        Me.lblStdNITableABand1_2016Onwards.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStdNITableABand1_2016Onwards.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStdNITableABand1_2016Onwards.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStdNITableABand1_2016Onwards.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStdNITableABand1_2016Onwards.Location = New System.Drawing.Point(61, 92)
        Me.lblStdNITableABand1_2016Onwards.Name = "lblStdNITableABand1_2016Onwards"
        Me.lblStdNITableABand1_2016Onwards.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStdNITableABand1_2016Onwards.Size = New System.Drawing.Size(33, 17)
        Me.lblStdNITableABand1_2016Onwards.TabIndex = 247
        Me.lblStdNITableABand1_2016Onwards.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblStdNITableBBand1_2016Onwards
        '
        Me.lblStdNITableBBand1_2016Onwards.BackColor = System.Drawing.SystemColors.Info
        Me.lblStdNITableBBand1_2016Onwards.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStdNITableBBand1_2016Onwards.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStdNITableBBand1_2016Onwards.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStdNITableBBand1_2016Onwards.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStdNITableBBand1_2016Onwards.Location = New System.Drawing.Point(101, 92)
        Me.lblStdNITableBBand1_2016Onwards.Name = "lblStdNITableBBand1_2016Onwards"
        Me.lblStdNITableBBand1_2016Onwards.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStdNITableBBand1_2016Onwards.Size = New System.Drawing.Size(33, 17)
        Me.lblStdNITableBBand1_2016Onwards.TabIndex = 248
        Me.lblStdNITableBBand1_2016Onwards.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblStdNITableCBand1_2016Onwards
        '
        Me.lblStdNITableCBand1_2016Onwards.BackColor = System.Drawing.SystemColors.Info
        Me.lblStdNITableCBand1_2016Onwards.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStdNITableCBand1_2016Onwards.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStdNITableCBand1_2016Onwards.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStdNITableCBand1_2016Onwards.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStdNITableCBand1_2016Onwards.Location = New System.Drawing.Point(141, 92)
        Me.lblStdNITableCBand1_2016Onwards.Name = "lblStdNITableCBand1_2016Onwards"
        Me.lblStdNITableCBand1_2016Onwards.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStdNITableCBand1_2016Onwards.Size = New System.Drawing.Size(33, 17)
        Me.lblStdNITableCBand1_2016Onwards.TabIndex = 249
        Me.lblStdNITableCBand1_2016Onwards.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblStdNITableJBand1_2016Onwards
        '
        Me.lblStdNITableJBand1_2016Onwards.BackColor = System.Drawing.SystemColors.Info
        Me.lblStdNITableJBand1_2016Onwards.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStdNITableJBand1_2016Onwards.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStdNITableJBand1_2016Onwards.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStdNITableJBand1_2016Onwards.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStdNITableJBand1_2016Onwards.Location = New System.Drawing.Point(181, 92)
        Me.lblStdNITableJBand1_2016Onwards.Name = "lblStdNITableJBand1_2016Onwards"
        Me.lblStdNITableJBand1_2016Onwards.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStdNITableJBand1_2016Onwards.Size = New System.Drawing.Size(33, 17)
        Me.lblStdNITableJBand1_2016Onwards.TabIndex = 250
        Me.lblStdNITableJBand1_2016Onwards.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblStdNITableMBand1_2016Onwards
        '
        Me.lblStdNITableMBand1_2016Onwards.BackColor = System.Drawing.SystemColors.Info
        Me.lblStdNITableMBand1_2016Onwards.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStdNITableMBand1_2016Onwards.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStdNITableMBand1_2016Onwards.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStdNITableMBand1_2016Onwards.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStdNITableMBand1_2016Onwards.Location = New System.Drawing.Point(296, 92)
        Me.lblStdNITableMBand1_2016Onwards.Name = "lblStdNITableMBand1_2016Onwards"
        Me.lblStdNITableMBand1_2016Onwards.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStdNITableMBand1_2016Onwards.Size = New System.Drawing.Size(33, 17)
        Me.lblStdNITableMBand1_2016Onwards.TabIndex = 251
        Me.lblStdNITableMBand1_2016Onwards.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblStdNITableZBand1_2016Onwards
        '
        Me.lblStdNITableZBand1_2016Onwards.BackColor = System.Drawing.SystemColors.Info
        Me.lblStdNITableZBand1_2016Onwards.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStdNITableZBand1_2016Onwards.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStdNITableZBand1_2016Onwards.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStdNITableZBand1_2016Onwards.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStdNITableZBand1_2016Onwards.Location = New System.Drawing.Point(336, 92)
        Me.lblStdNITableZBand1_2016Onwards.Name = "lblStdNITableZBand1_2016Onwards"
        Me.lblStdNITableZBand1_2016Onwards.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStdNITableZBand1_2016Onwards.Size = New System.Drawing.Size(33, 17)
        Me.lblStdNITableZBand1_2016Onwards.TabIndex = 252
        Me.lblStdNITableZBand1_2016Onwards.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label80
        '
        Me.Label80.BackColor = System.Drawing.SystemColors.Control
        Me.Label80.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label80.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label80.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label80.Location = New System.Drawing.Point(6, 95)
        Me.Label80.Name = "Label80"
        Me.Label80.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label80.Size = New System.Drawing.Size(57, 17)
        Me.Label80.TabIndex = 253
        Me.Label80.Text = "> Band1"
        '
        'lblStdNITableABand2_2016Onwards
        '
        Me.lblStdNITableABand2_2016Onwards.BackColor = System.Drawing.SystemColors.Info
        Me.lblStdNITableABand2_2016Onwards.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStdNITableABand2_2016Onwards.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStdNITableABand2_2016Onwards.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStdNITableABand2_2016Onwards.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStdNITableABand2_2016Onwards.Location = New System.Drawing.Point(61, 116)
        Me.lblStdNITableABand2_2016Onwards.Name = "lblStdNITableABand2_2016Onwards"
        Me.lblStdNITableABand2_2016Onwards.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStdNITableABand2_2016Onwards.Size = New System.Drawing.Size(33, 17)
        Me.lblStdNITableABand2_2016Onwards.TabIndex = 254
        Me.lblStdNITableABand2_2016Onwards.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblStdNITableBBand2_2016Onwards
        '
        Me.lblStdNITableBBand2_2016Onwards.BackColor = System.Drawing.SystemColors.Info
        Me.lblStdNITableBBand2_2016Onwards.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStdNITableBBand2_2016Onwards.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStdNITableBBand2_2016Onwards.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStdNITableBBand2_2016Onwards.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStdNITableBBand2_2016Onwards.Location = New System.Drawing.Point(101, 116)
        Me.lblStdNITableBBand2_2016Onwards.Name = "lblStdNITableBBand2_2016Onwards"
        Me.lblStdNITableBBand2_2016Onwards.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStdNITableBBand2_2016Onwards.Size = New System.Drawing.Size(33, 17)
        Me.lblStdNITableBBand2_2016Onwards.TabIndex = 255
        Me.lblStdNITableBBand2_2016Onwards.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblStdNITableCBand2_2016Onwards
        '
        Me.lblStdNITableCBand2_2016Onwards.BackColor = System.Drawing.SystemColors.Info
        Me.lblStdNITableCBand2_2016Onwards.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStdNITableCBand2_2016Onwards.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStdNITableCBand2_2016Onwards.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStdNITableCBand2_2016Onwards.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStdNITableCBand2_2016Onwards.Location = New System.Drawing.Point(141, 116)
        Me.lblStdNITableCBand2_2016Onwards.Name = "lblStdNITableCBand2_2016Onwards"
        Me.lblStdNITableCBand2_2016Onwards.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStdNITableCBand2_2016Onwards.Size = New System.Drawing.Size(33, 17)
        Me.lblStdNITableCBand2_2016Onwards.TabIndex = 256
        Me.lblStdNITableCBand2_2016Onwards.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblStdNITableJBand2_2016Onwards
        '
        Me.lblStdNITableJBand2_2016Onwards.BackColor = System.Drawing.SystemColors.Info
        Me.lblStdNITableJBand2_2016Onwards.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStdNITableJBand2_2016Onwards.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStdNITableJBand2_2016Onwards.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStdNITableJBand2_2016Onwards.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStdNITableJBand2_2016Onwards.Location = New System.Drawing.Point(181, 116)
        Me.lblStdNITableJBand2_2016Onwards.Name = "lblStdNITableJBand2_2016Onwards"
        Me.lblStdNITableJBand2_2016Onwards.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStdNITableJBand2_2016Onwards.Size = New System.Drawing.Size(33, 17)
        Me.lblStdNITableJBand2_2016Onwards.TabIndex = 257
        Me.lblStdNITableJBand2_2016Onwards.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblStdNITableMBand2_2016Onwards
        '
        Me.lblStdNITableMBand2_2016Onwards.BackColor = System.Drawing.SystemColors.Info
        Me.lblStdNITableMBand2_2016Onwards.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStdNITableMBand2_2016Onwards.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStdNITableMBand2_2016Onwards.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStdNITableMBand2_2016Onwards.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStdNITableMBand2_2016Onwards.Location = New System.Drawing.Point(296, 116)
        Me.lblStdNITableMBand2_2016Onwards.Name = "lblStdNITableMBand2_2016Onwards"
        Me.lblStdNITableMBand2_2016Onwards.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStdNITableMBand2_2016Onwards.Size = New System.Drawing.Size(33, 17)
        Me.lblStdNITableMBand2_2016Onwards.TabIndex = 258
        Me.lblStdNITableMBand2_2016Onwards.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblStdNITableZBand2_2016Onwards
        '
        Me.lblStdNITableZBand2_2016Onwards.BackColor = System.Drawing.SystemColors.Info
        Me.lblStdNITableZBand2_2016Onwards.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStdNITableZBand2_2016Onwards.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStdNITableZBand2_2016Onwards.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStdNITableZBand2_2016Onwards.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStdNITableZBand2_2016Onwards.Location = New System.Drawing.Point(336, 116)
        Me.lblStdNITableZBand2_2016Onwards.Name = "lblStdNITableZBand2_2016Onwards"
        Me.lblStdNITableZBand2_2016Onwards.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStdNITableZBand2_2016Onwards.Size = New System.Drawing.Size(33, 17)
        Me.lblStdNITableZBand2_2016Onwards.TabIndex = 259
        Me.lblStdNITableZBand2_2016Onwards.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label89
        '
        Me.Label89.BackColor = System.Drawing.SystemColors.Control
        Me.Label89.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label89.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label89.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label89.Location = New System.Drawing.Point(6, 119)
        Me.Label89.Name = "Label89"
        Me.Label89.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label89.Size = New System.Drawing.Size(57, 17)
        Me.Label89.TabIndex = 260
        Me.Label89.Text = "> Band2"
        '
        'lblStdNITableABand3_2016Onwards
        '
        Me.lblStdNITableABand3_2016Onwards.BackColor = System.Drawing.SystemColors.Info
        Me.lblStdNITableABand3_2016Onwards.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStdNITableABand3_2016Onwards.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStdNITableABand3_2016Onwards.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStdNITableABand3_2016Onwards.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStdNITableABand3_2016Onwards.Location = New System.Drawing.Point(61, 140)
        Me.lblStdNITableABand3_2016Onwards.Name = "lblStdNITableABand3_2016Onwards"
        Me.lblStdNITableABand3_2016Onwards.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStdNITableABand3_2016Onwards.Size = New System.Drawing.Size(33, 17)
        Me.lblStdNITableABand3_2016Onwards.TabIndex = 261
        Me.lblStdNITableABand3_2016Onwards.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblStdNITableBBand3_2016Onwards
        '
        Me.lblStdNITableBBand3_2016Onwards.BackColor = System.Drawing.SystemColors.Info
        Me.lblStdNITableBBand3_2016Onwards.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStdNITableBBand3_2016Onwards.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStdNITableBBand3_2016Onwards.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStdNITableBBand3_2016Onwards.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStdNITableBBand3_2016Onwards.Location = New System.Drawing.Point(101, 140)
        Me.lblStdNITableBBand3_2016Onwards.Name = "lblStdNITableBBand3_2016Onwards"
        Me.lblStdNITableBBand3_2016Onwards.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStdNITableBBand3_2016Onwards.Size = New System.Drawing.Size(33, 17)
        Me.lblStdNITableBBand3_2016Onwards.TabIndex = 262
        Me.lblStdNITableBBand3_2016Onwards.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblStdNITableCBand3_2016Onwards
        '
        Me.lblStdNITableCBand3_2016Onwards.BackColor = System.Drawing.SystemColors.Info
        Me.lblStdNITableCBand3_2016Onwards.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStdNITableCBand3_2016Onwards.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStdNITableCBand3_2016Onwards.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStdNITableCBand3_2016Onwards.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStdNITableCBand3_2016Onwards.Location = New System.Drawing.Point(141, 140)
        Me.lblStdNITableCBand3_2016Onwards.Name = "lblStdNITableCBand3_2016Onwards"
        Me.lblStdNITableCBand3_2016Onwards.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStdNITableCBand3_2016Onwards.Size = New System.Drawing.Size(33, 17)
        Me.lblStdNITableCBand3_2016Onwards.TabIndex = 263
        Me.lblStdNITableCBand3_2016Onwards.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblStdNITableJBand3_2016Onwards
        '
        Me.lblStdNITableJBand3_2016Onwards.BackColor = System.Drawing.SystemColors.Info
        Me.lblStdNITableJBand3_2016Onwards.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStdNITableJBand3_2016Onwards.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStdNITableJBand3_2016Onwards.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStdNITableJBand3_2016Onwards.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStdNITableJBand3_2016Onwards.Location = New System.Drawing.Point(181, 140)
        Me.lblStdNITableJBand3_2016Onwards.Name = "lblStdNITableJBand3_2016Onwards"
        Me.lblStdNITableJBand3_2016Onwards.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStdNITableJBand3_2016Onwards.Size = New System.Drawing.Size(33, 17)
        Me.lblStdNITableJBand3_2016Onwards.TabIndex = 264
        Me.lblStdNITableJBand3_2016Onwards.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblStdNITableMBand3_2016Onwards
        '
        Me.lblStdNITableMBand3_2016Onwards.BackColor = System.Drawing.SystemColors.Info
        Me.lblStdNITableMBand3_2016Onwards.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStdNITableMBand3_2016Onwards.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStdNITableMBand3_2016Onwards.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStdNITableMBand3_2016Onwards.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStdNITableMBand3_2016Onwards.Location = New System.Drawing.Point(296, 140)
        Me.lblStdNITableMBand3_2016Onwards.Name = "lblStdNITableMBand3_2016Onwards"
        Me.lblStdNITableMBand3_2016Onwards.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStdNITableMBand3_2016Onwards.Size = New System.Drawing.Size(33, 17)
        Me.lblStdNITableMBand3_2016Onwards.TabIndex = 265
        Me.lblStdNITableMBand3_2016Onwards.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblStdNITableZBand3_2016Onwards
        '
        Me.lblStdNITableZBand3_2016Onwards.BackColor = System.Drawing.SystemColors.Info
        Me.lblStdNITableZBand3_2016Onwards.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStdNITableZBand3_2016Onwards.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStdNITableZBand3_2016Onwards.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStdNITableZBand3_2016Onwards.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStdNITableZBand3_2016Onwards.Location = New System.Drawing.Point(336, 140)
        Me.lblStdNITableZBand3_2016Onwards.Name = "lblStdNITableZBand3_2016Onwards"
        Me.lblStdNITableZBand3_2016Onwards.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStdNITableZBand3_2016Onwards.Size = New System.Drawing.Size(33, 17)
        Me.lblStdNITableZBand3_2016Onwards.TabIndex = 266
        Me.lblStdNITableZBand3_2016Onwards.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label99
        '
        Me.Label99.BackColor = System.Drawing.SystemColors.Control
        Me.Label99.Cursor = System.Windows.Forms.Cursors.Default
    End Sub
End Class
