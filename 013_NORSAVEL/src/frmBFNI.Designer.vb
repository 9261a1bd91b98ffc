Partial Class frmBFNI
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdSave = New System.Windows.Forms.Button
        Me.cmdClearValues = New System.Windows.Forms.Button
        Me._txtBFNI_10 = New System.Windows.Forms.TextBox
        Me._txtBFNI_0 = New System.Windows.Forms.TextBox
        Me._txtBFNI_1 = New System.Windows.Forms.TextBox
        Me._txtBFNI_5 = New System.Windows.Forms.TextBox
        Me._txtBFNI_6 = New System.Windows.Forms.TextBox
        Me._txtBFNI_7 = New System.Windows.Forms.TextBox
        Me._txtBFNI_3 = New System.Windows.Forms.TextBox
        Me._txtBFNI_4 = New System.Windows.Forms.TextBox
        Me._txtBFNI_8 = New System.Windows.Forms.TextBox
        Me._txtBFNI_9 = New System.Windows.Forms.TextBox
        Me._txtBFNI_2 = New System.Windows.Forms.TextBox
        Me._lblFormLabel_10 = New System.Windows.Forms.Label
        Me._lblFormLabel_0 = New System.Windows.Forms.Label
        Me._lblFormLabel_1 = New System.Windows.Forms.Label
        Me._lblFormLabel_5 = New System.Windows.Forms.Label
        Me._lblFormLabel_6 = New System.Windows.Forms.Label
        Me._lblFormLabel_7 = New System.Windows.Forms.Label
        Me._lblFormLabel_3 = New System.Windows.Forms.Label
        Me._lblFormLabel_4 = New System.Windows.Forms.Label
        Me._lblFormLabel_8 = New System.Windows.Forms.Label
        Me._lblFormLabel_9 = New System.Windows.Forms.Label
        Me._lblFormLabel_2 = New System.Windows.Forms.Label
        Me.lblFormLabel = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(components)
        Me.txtBFNI = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(components)
        Me._txtBFNI_11 = New System.Windows.Forms.TextBox
        Me._lblFormLabel_11 = New System.Windows.Forms.Label
        CType(Me.lblFormLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBFNI, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(110, 313)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(73, 25)
        Me.cmdCancel.TabIndex = 13
        Me.cmdCancel.Text = "&Cancel"
        Me.ToolTip1.SetToolTip(Me.cmdCancel, "Cancel")
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'cmdSave
        '
        Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSave.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSave.Location = New System.Drawing.Point(191, 313)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSave.Size = New System.Drawing.Size(73, 25)
        Me.cmdSave.TabIndex = 14
        Me.cmdSave.Text = "&Save"
        Me.ToolTip1.SetToolTip(Me.cmdSave, "Save the changes and close the dialog")
        Me.cmdSave.UseVisualStyleBackColor = False
        '
        'cmdClearValues
        '
        Me.cmdClearValues.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClearValues.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClearValues.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClearValues.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClearValues.Location = New System.Drawing.Point(29, 313)
        Me.cmdClearValues.Name = "cmdClearValues"
        Me.cmdClearValues.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClearValues.Size = New System.Drawing.Size(73, 25)
        Me.cmdClearValues.TabIndex = 12
        Me.cmdClearValues.Text = "C&lear"
        Me.ToolTip1.SetToolTip(Me.cmdClearValues, "Cancel")
        Me.cmdClearValues.UseVisualStyleBackColor = False
        '
        '_txtBFNI_10
        '
        Me._txtBFNI_10.AcceptsReturn = True
        Me._txtBFNI_10.BackColor = System.Drawing.SystemColors.Window
        Me._txtBFNI_10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtBFNI_10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtBFNI_10.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBFNI.SetIndex(Me._txtBFNI_10, CType(10, Short))
        Me._txtBFNI_10.Location = New System.Drawing.Point(152, 256)
        Me._txtBFNI_10.MaxLength = 13
        Me._txtBFNI_10.Name = "_txtBFNI_10"
        Me._txtBFNI_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtBFNI_10.Size = New System.Drawing.Size(110, 21)
        Me._txtBFNI_10.TabIndex = 10
        Me._txtBFNI_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_txtBFNI_0
        '
        Me._txtBFNI_0.AcceptsReturn = True
        Me._txtBFNI_0.BackColor = System.Drawing.SystemColors.Window
        Me._txtBFNI_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtBFNI_0.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtBFNI_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBFNI.SetIndex(Me._txtBFNI_0, CType(0, Short))
        Me._txtBFNI_0.Location = New System.Drawing.Point(152, 16)
        Me._txtBFNI_0.MaxLength = 13
        Me._txtBFNI_0.Name = "_txtBFNI_0"
        Me._txtBFNI_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtBFNI_0.Size = New System.Drawing.Size(110, 21)
        Me._txtBFNI_0.TabIndex = 0
        Me._txtBFNI_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_txtBFNI_1
        '
        Me._txtBFNI_1.AcceptsReturn = True
        Me._txtBFNI_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtBFNI_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtBFNI_1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtBFNI_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBFNI.SetIndex(Me._txtBFNI_1, CType(1, Short))
        Me._txtBFNI_1.Location = New System.Drawing.Point(152, 40)
        Me._txtBFNI_1.MaxLength = 13
        Me._txtBFNI_1.Name = "_txtBFNI_1"
        Me._txtBFNI_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtBFNI_1.Size = New System.Drawing.Size(110, 21)
        Me._txtBFNI_1.TabIndex = 1
        Me._txtBFNI_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_txtBFNI_5
        '
        Me._txtBFNI_5.AcceptsReturn = True
        Me._txtBFNI_5.BackColor = System.Drawing.SystemColors.Window
        Me._txtBFNI_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtBFNI_5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtBFNI_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBFNI.SetIndex(Me._txtBFNI_5, CType(5, Short))
        Me._txtBFNI_5.Location = New System.Drawing.Point(152, 136)
        Me._txtBFNI_5.MaxLength = 13
        Me._txtBFNI_5.Name = "_txtBFNI_5"
        Me._txtBFNI_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtBFNI_5.Size = New System.Drawing.Size(110, 21)
        Me._txtBFNI_5.TabIndex = 5
        Me._txtBFNI_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_txtBFNI_6
        '
        Me._txtBFNI_6.AcceptsReturn = True
        Me._txtBFNI_6.BackColor = System.Drawing.SystemColors.Window
        Me._txtBFNI_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtBFNI_6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtBFNI_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBFNI.SetIndex(Me._txtBFNI_6, CType(6, Short))
        Me._txtBFNI_6.Location = New System.Drawing.Point(152, 160)
        Me._txtBFNI_6.MaxLength = 13
        Me._txtBFNI_6.Name = "_txtBFNI_6"
        Me._txtBFNI_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtBFNI_6.Size = New System.Drawing.Size(110, 21)
        Me._txtBFNI_6.TabIndex = 6
        Me._txtBFNI_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_txtBFNI_7
        '
        Me._txtBFNI_7.AcceptsReturn = True
        Me._txtBFNI_7.BackColor = System.Drawing.SystemColors.Window
        Me._txtBFNI_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtBFNI_7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtBFNI_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBFNI.SetIndex(Me._txtBFNI_7, CType(7, Short))
        Me._txtBFNI_7.Location = New System.Drawing.Point(152, 184)
        Me._txtBFNI_7.MaxLength = 13
        Me._txtBFNI_7.Name = "_txtBFNI_7"
        Me._txtBFNI_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtBFNI_7.Size = New System.Drawing.Size(110, 21)
        Me._txtBFNI_7.TabIndex = 7
        Me._txtBFNI_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_txtBFNI_3
        '
        Me._txtBFNI_3.AcceptsReturn = True
        Me._txtBFNI_3.BackColor = System.Drawing.SystemColors.Window
        Me._txtBFNI_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtBFNI_3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtBFNI_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBFNI.SetIndex(Me._txtBFNI_3, CType(3, Short))
        Me._txtBFNI_3.Location = New System.Drawing.Point(152, 88)
        Me._txtBFNI_3.MaxLength = 13
        Me._txtBFNI_3.Name = "_txtBFNI_3"
        Me._txtBFNI_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtBFNI_3.Size = New System.Drawing.Size(110, 21)
        Me._txtBFNI_3.TabIndex = 3
        Me._txtBFNI_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_txtBFNI_4
        '
        Me._txtBFNI_4.AcceptsReturn = True
        Me._txtBFNI_4.BackColor = System.Drawing.SystemColors.Window
        Me._txtBFNI_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtBFNI_4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtBFNI_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBFNI.SetIndex(Me._txtBFNI_4, CType(4, Short))
        Me._txtBFNI_4.Location = New System.Drawing.Point(152, 112)
        Me._txtBFNI_4.MaxLength = 13
        Me._txtBFNI_4.Name = "_txtBFNI_4"
        Me._txtBFNI_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtBFNI_4.Size = New System.Drawing.Size(110, 21)
        Me._txtBFNI_4.TabIndex = 4
        Me._txtBFNI_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_txtBFNI_8
        '
        Me._txtBFNI_8.AcceptsReturn = True
        Me._txtBFNI_8.BackColor = System.Drawing.SystemColors.Window
        Me._txtBFNI_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtBFNI_8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtBFNI_8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBFNI.SetIndex(Me._txtBFNI_8, CType(8, Short))
        Me._txtBFNI_8.Location = New System.Drawing.Point(152, 208)
        Me._txtBFNI_8.MaxLength = 13
        Me._txtBFNI_8.Name = "_txtBFNI_8"
        Me._txtBFNI_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtBFNI_8.Size = New System.Drawing.Size(110, 21)
        Me._txtBFNI_8.TabIndex = 8
        Me._txtBFNI_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_txtBFNI_9
        '
        Me._txtBFNI_9.AcceptsReturn = True
        Me._txtBFNI_9.BackColor = System.Drawing.SystemColors.Window
        Me._txtBFNI_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtBFNI_9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtBFNI_9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBFNI.SetIndex(Me._txtBFNI_9, CType(9, Short))
        Me._txtBFNI_9.Location = New System.Drawing.Point(152, 232)
        Me._txtBFNI_9.MaxLength = 13
        Me._txtBFNI_9.Name = "_txtBFNI_9"
        Me._txtBFNI_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtBFNI_9.Size = New System.Drawing.Size(110, 21)
        Me._txtBFNI_9.TabIndex = 9
        Me._txtBFNI_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_txtBFNI_2
        '
        Me._txtBFNI_2.AcceptsReturn = True
        Me._txtBFNI_2.BackColor = System.Drawing.SystemColors.Window
        Me._txtBFNI_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtBFNI_2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtBFNI_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBFNI.SetIndex(Me._txtBFNI_2, CType(2, Short))
        Me._txtBFNI_2.Location = New System.Drawing.Point(152, 64)
        Me._txtBFNI_2.MaxLength = 13
        Me._txtBFNI_2.Name = "_txtBFNI_2"
        Me._txtBFNI_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtBFNI_2.Size = New System.Drawing.Size(110, 21)
        Me._txtBFNI_2.TabIndex = 2
        Me._txtBFNI_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_lblFormLabel_10
        '
        Me._lblFormLabel_10.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_10.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_10, CType(10, Short))
        Me._lblFormLabel_10.Location = New System.Drawing.Point(8, 256)
        Me._lblFormLabel_10.Name = "_lblFormLabel_10"
        Me._lblFormLabel_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_10.Size = New System.Drawing.Size(137, 17)
        Me._lblFormLabel_10.TabIndex = 24
        Me._lblFormLabel_10.Text = "B/F NI Er Rebate"
        Me._lblFormLabel_10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblFormLabel_0
        '
        Me._lblFormLabel_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_0.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_0, CType(0, Short))
        Me._lblFormLabel_0.Location = New System.Drawing.Point(48, 19)
        Me._lblFormLabel_0.Name = "_lblFormLabel_0"
        Me._lblFormLabel_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_0.Size = New System.Drawing.Size(97, 17)
        Me._lblFormLabel_0.TabIndex = 22
        Me._lblFormLabel_0.Text = "B/F NI Pay TD"
        Me._lblFormLabel_0.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblFormLabel_1
        '
        Me._lblFormLabel_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_1, CType(1, Short))
        Me._lblFormLabel_1.Location = New System.Drawing.Point(8, 43)
        Me._lblFormLabel_1.Name = "_lblFormLabel_1"
        Me._lblFormLabel_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_1.Size = New System.Drawing.Size(137, 17)
        Me._lblFormLabel_1.TabIndex = 21
        Me._lblFormLabel_1.Text = "B/F Up to LEL Earnings"
        Me._lblFormLabel_1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblFormLabel_5
        '
        Me._lblFormLabel_5.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_5, CType(5, Short))
        Me._lblFormLabel_5.Location = New System.Drawing.Point(8, 139)
        Me._lblFormLabel_5.Name = "_lblFormLabel_5"
        Me._lblFormLabel_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_5.Size = New System.Drawing.Size(137, 17)
        Me._lblFormLabel_5.TabIndex = 20
        Me._lblFormLabel_5.Text = "B/F Total NI"
        Me._lblFormLabel_5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblFormLabel_6
        '
        Me._lblFormLabel_6.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_6, CType(6, Short))
        Me._lblFormLabel_6.Location = New System.Drawing.Point(8, 163)
        Me._lblFormLabel_6.Name = "_lblFormLabel_6"
        Me._lblFormLabel_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_6.Size = New System.Drawing.Size(137, 17)
        Me._lblFormLabel_6.TabIndex = 19
        Me._lblFormLabel_6.Text = "B/F Employee NI"
        Me._lblFormLabel_6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblFormLabel_7
        '
        Me._lblFormLabel_7.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_7, CType(7, Short))
        Me._lblFormLabel_7.Location = New System.Drawing.Point(8, 187)
        Me._lblFormLabel_7.Name = "_lblFormLabel_7"
        Me._lblFormLabel_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_7.Size = New System.Drawing.Size(137, 17)
        Me._lblFormLabel_7.TabIndex = 18
        Me._lblFormLabel_7.Text = "B/F Employer NI"
        Me._lblFormLabel_7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblFormLabel_3
        '
        Me._lblFormLabel_3.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_3, CType(3, Short))
        Me._lblFormLabel_3.Location = New System.Drawing.Point(0, 91)
        Me._lblFormLabel_3.Name = "_lblFormLabel_3"
        Me._lblFormLabel_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_3.Size = New System.Drawing.Size(145, 17)
        Me._lblFormLabel_3.TabIndex = 17
        Me._lblFormLabel_3.Text = "B/F EeT to ErT Earnings"
        Me._lblFormLabel_3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblFormLabel_4
        '
        Me._lblFormLabel_4.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_4, CType(4, Short))
        Me._lblFormLabel_4.Location = New System.Drawing.Point(0, 115)
        Me._lblFormLabel_4.Name = "_lblFormLabel_4"
        Me._lblFormLabel_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_4.Size = New System.Drawing.Size(145, 17)
        Me._lblFormLabel_4.TabIndex = 16
        Me._lblFormLabel_4.Text = "B/F ErT to UEL Earnings"
        Me._lblFormLabel_4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblFormLabel_8
        '
        Me._lblFormLabel_8.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_8, CType(8, Short))
        Me._lblFormLabel_8.Location = New System.Drawing.Point(8, 211)
        Me._lblFormLabel_8.Name = "_lblFormLabel_8"
        Me._lblFormLabel_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_8.Size = New System.Drawing.Size(137, 17)
        Me._lblFormLabel_8.TabIndex = 15
        Me._lblFormLabel_8.Text = "B/F NI Ee Rebate"
        Me._lblFormLabel_8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblFormLabel_9
        '
        Me._lblFormLabel_9.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_9, CType(9, Short))
        Me._lblFormLabel_9.Location = New System.Drawing.Point(8, 235)
        Me._lblFormLabel_9.Name = "_lblFormLabel_9"
        Me._lblFormLabel_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_9.Size = New System.Drawing.Size(137, 17)
        Me._lblFormLabel_9.TabIndex = 14
        Me._lblFormLabel_9.Text = "B/F NI Er Rebate"
        Me._lblFormLabel_9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblFormLabel_2
        '
        Me._lblFormLabel_2.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_2, CType(2, Short))
        Me._lblFormLabel_2.Location = New System.Drawing.Point(0, 67)
        Me._lblFormLabel_2.Name = "_lblFormLabel_2"
        Me._lblFormLabel_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_2.Size = New System.Drawing.Size(145, 17)
        Me._lblFormLabel_2.TabIndex = 13
        Me._lblFormLabel_2.Text = "B/F LEL to EeT Earnings"
        Me._lblFormLabel_2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_txtBFNI_11
        '
        Me._txtBFNI_11.AcceptsReturn = True
        Me._txtBFNI_11.BackColor = System.Drawing.SystemColors.Window
        Me._txtBFNI_11.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtBFNI_11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtBFNI_11.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtBFNI_11.Location = New System.Drawing.Point(152, 280)
        Me._txtBFNI_11.MaxLength = 13
        Me._txtBFNI_11.Name = "_txtBFNI_11"
        Me._txtBFNI_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtBFNI_11.Size = New System.Drawing.Size(110, 21)
        Me._txtBFNI_11.TabIndex = 11
        Me._txtBFNI_11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_lblFormLabel_11
        '
        Me._lblFormLabel_11.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_11.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_11.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblFormLabel_11.Location = New System.Drawing.Point(8, 280)
        Me._lblFormLabel_11.Name = "_lblFormLabel_11"
        Me._lblFormLabel_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_11.Size = New System.Drawing.Size(137, 17)
        Me._lblFormLabel_11.TabIndex = 28
        Me._lblFormLabel_11.Text = "Set at runtime"
        Me._lblFormLabel_11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'frmBFNI
        '
        Me.AcceptButton = Me.cmdSave
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(269, 350)
        Me.Controls.Add(Me._txtBFNI_11)
        Me.Controls.Add(Me._lblFormLabel_11)
        Me.Controls.Add(Me.cmdClearValues)
        Me.Controls.Add(Me._txtBFNI_10)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me._txtBFNI_0)
        Me.Controls.Add(Me._txtBFNI_1)
        Me.Controls.Add(Me._txtBFNI_5)
        Me.Controls.Add(Me._txtBFNI_6)
        Me.Controls.Add(Me._txtBFNI_7)
        Me.Controls.Add(Me._txtBFNI_3)
        Me.Controls.Add(Me._txtBFNI_4)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me._txtBFNI_8)
        Me.Controls.Add(Me._txtBFNI_9)
        Me.Controls.Add(Me._txtBFNI_2)
        Me.Controls.Add(Me._lblFormLabel_10)
        Me.Controls.Add(Me._lblFormLabel_0)
        Me.Controls.Add(Me._lblFormLabel_1)
        Me.Controls.Add(Me._lblFormLabel_5)
        Me.Controls.Add(Me._lblFormLabel_6)
        Me.Controls.Add(Me._lblFormLabel_7)
        Me.Controls.Add(Me._lblFormLabel_3)
        Me.Controls.Add(Me._lblFormLabel_4)
        Me.Controls.Add(Me._lblFormLabel_8)
        Me.Controls.Add(Me._lblFormLabel_9)
        Me.Controls.Add(Me._lblFormLabel_2)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = mstr_MODULE_NAME
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "B/F NI"
        CType(Me.lblFormLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBFNI, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
