<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrinterAdjustment
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents cboLeft As System.Windows.Forms.ComboBox
	Public WithEvents cboTop As System.Windows.Forms.ComboBox
	Public WithEvents cmdSave As System.Windows.Forms.Button
	Public WithEvents cmdReset As System.Windows.Forms.Button
	Public WithEvents lblPrinterLabel As System.Windows.Forms.Label
	Public WithEvents lblDefaultPrinter As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.cmdSave = New System.Windows.Forms.Button
		Me.cmdReset = New System.Windows.Forms.Button
		Me.cboLeft = New System.Windows.Forms.ComboBox
		Me.cboTop = New System.Windows.Forms.ComboBox
		Me.lblPrinterLabel = New System.Windows.Forms.Label
		Me.lblDefaultPrinter = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me.SuspendLayout()
		Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdSave.Enabled = False
		Me.cmdSave.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSave.Location = New System.Drawing.Point(120, 168)
		Me.cmdSave.Name = "cmdSave"
		Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdSave.Size = New System.Drawing.Size(57, 25)
		Me.cmdSave.TabIndex = 3
		Me.cmdSave.Text = "&Save"
		Me.ToolTip1.SetToolTip(Me.cmdSave, "Change margins to the values selected")
		Me.cmdSave.UseVisualStyleBackColor = False
		Me.cmdReset.BackColor = System.Drawing.SystemColors.Control
		Me.cmdReset.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdReset.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdReset.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdReset.Location = New System.Drawing.Point(8, 168)
		Me.cmdReset.Name = "cmdReset"
		Me.cmdReset.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdReset.Size = New System.Drawing.Size(57, 25)
		Me.cmdReset.TabIndex = 2
		Me.cmdReset.Text = "&Reset"
		Me.ToolTip1.SetToolTip(Me.cmdReset, "Reset margins to 0")
		Me.cmdReset.UseVisualStyleBackColor = False
		Me.cboLeft.BackColor = System.Drawing.SystemColors.Window
		Me.cboLeft.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboLeft.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboLeft.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboLeft.Location = New System.Drawing.Point(104, 104)
		Me.cboLeft.Name = "cboLeft"
		Me.cboLeft.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboLeft.Size = New System.Drawing.Size(73, 21)
		Me.cboLeft.TabIndex = 0
		Me.cboLeft.Text = "Combo1"
		Me.cboTop.BackColor = System.Drawing.SystemColors.Window
		Me.cboTop.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboTop.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboTop.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboTop.Location = New System.Drawing.Point(104, 136)
		Me.cboTop.Name = "cboTop"
		Me.cboTop.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboTop.Size = New System.Drawing.Size(73, 21)
		Me.cboTop.TabIndex = 1
		Me.cboTop.Text = "Combo1"
		Me.lblPrinterLabel.BackColor = System.Drawing.SystemColors.Control
		Me.lblPrinterLabel.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblPrinterLabel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblPrinterLabel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblPrinterLabel.Location = New System.Drawing.Point(8, 0)
		Me.lblPrinterLabel.Name = "lblPrinterLabel"
		Me.lblPrinterLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblPrinterLabel.Size = New System.Drawing.Size(185, 17)
		Me.lblPrinterLabel.TabIndex = 8
		Me.lblPrinterLabel.Text = "Default Crystal Report Printer :"
		Me.lblDefaultPrinter.BackColor = System.Drawing.SystemColors.Control
		Me.lblDefaultPrinter.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblDefaultPrinter.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblDefaultPrinter.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDefaultPrinter.Location = New System.Drawing.Point(8, 16)
		Me.lblDefaultPrinter.Name = "lblDefaultPrinter"
		Me.lblDefaultPrinter.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblDefaultPrinter.Size = New System.Drawing.Size(177, 25)
		Me.lblDefaultPrinter.TabIndex = 7
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label1.Location = New System.Drawing.Point(8, 48)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(169, 41)
		Me.Label1.TabIndex = 6
		Me.Label1.Text = "Special Stationery Alignment  - adjustments are in steps of + or - 0.001 ins."
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(24, 109)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(65, 17)
		Me.Label2.TabIndex = 5
		Me.Label2.Text = "Left Margin"
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(24, 139)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(65, 17)
		Me.Label3.TabIndex = 4
		Me.Label3.Text = "Top Margin"
		Me.AcceptButton = Me.cmdSave
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(197, 204)
		Me.Controls.Add(cboLeft)
		Me.Controls.Add(cboTop)
		Me.Controls.Add(cmdSave)
		Me.Controls.Add(cmdReset)
		Me.Controls.Add(lblPrinterLabel)
		Me.Controls.Add(lblDefaultPrinter)
		Me.Controls.Add(Label1)
		Me.Controls.Add(Label2)
		Me.Controls.Add(Label3)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.KeyPreview = True
		Me.Location = New System.Drawing.Point(3, 22)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmPrinterAdjustment"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Printer Alignment"
		Me.ResumeLayout(False)
	End Sub
#End Region 
End Class
