<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmTaxPeriods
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
	Public WithEvents cmdClose As System.Windows.Forms.Button
	Public WithEvents lblTaxMonth As System.Windows.Forms.Label
	Public WithEvents lblTaxMonth2 As System.Windows.Forms.Label
	Public WithEvents lblMonthlyPaid As System.Windows.Forms.Label
	Public WithEvents lblWeeklyPaid As System.Windows.Forms.Label
	Public WithEvents lblWeek As System.Windows.Forms.Label
	Public WithEvents lblMonth As System.Windows.Forms.Label
	Public WithEvents lblW As System.Windows.Forms.Label
	Public WithEvents lblM As System.Windows.Forms.Label
	Public WithEvents lblWarning As System.Windows.Forms.Label
	Public WithEvents _lblFormlabel_0 As System.Windows.Forms.Label
	Public WithEvents lblFormlabel As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.cmdClose = New System.Windows.Forms.Button
		Me.lblTaxMonth = New System.Windows.Forms.Label
		Me.lblTaxMonth2 = New System.Windows.Forms.Label
		Me.lblMonthlyPaid = New System.Windows.Forms.Label
		Me.lblWeeklyPaid = New System.Windows.Forms.Label
		Me.lblWeek = New System.Windows.Forms.Label
		Me.lblMonth = New System.Windows.Forms.Label
		Me.lblW = New System.Windows.Forms.Label
		Me.lblM = New System.Windows.Forms.Label
		Me.lblWarning = New System.Windows.Forms.Label
		Me._lblFormlabel_0 = New System.Windows.Forms.Label
		Me.lblFormlabel = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
		Me.MonthCalendar1 = New System.Windows.Forms.MonthCalendar
		CType(Me.lblFormlabel, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
		Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdClose.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdClose.Location = New System.Drawing.Point(264, 312)
		Me.cmdClose.Name = "cmdClose"
		Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdClose.Size = New System.Drawing.Size(79, 25)
		Me.cmdClose.TabIndex = 1
		Me.cmdClose.Text = "&Close"
		Me.ToolTip1.SetToolTip(Me.cmdClose, "Click to close the dialogue")
		Me.cmdClose.UseVisualStyleBackColor = False
		Me.lblTaxMonth.BackColor = System.Drawing.SystemColors.Info
		Me.lblTaxMonth.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblTaxMonth.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTaxMonth.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTaxMonth.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTaxMonth.Location = New System.Drawing.Point(120, 280)
		Me.lblTaxMonth.Name = "lblTaxMonth"
		Me.lblTaxMonth.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTaxMonth.Size = New System.Drawing.Size(35, 17)
		Me.lblTaxMonth.TabIndex = 11
		Me.lblTaxMonth.Text = "Label1"
		Me.lblTaxMonth.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.lblTaxMonth2.BackColor = System.Drawing.SystemColors.Control
		Me.lblTaxMonth2.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTaxMonth2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTaxMonth2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTaxMonth2.Location = New System.Drawing.Point(56, 280)
		Me.lblTaxMonth2.Name = "lblTaxMonth2"
		Me.lblTaxMonth2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTaxMonth2.Size = New System.Drawing.Size(65, 17)
		Me.lblTaxMonth2.TabIndex = 10
		Me.lblTaxMonth2.Text = "Tax Month"
		Me.lblMonthlyPaid.BackColor = System.Drawing.SystemColors.Control
		Me.lblMonthlyPaid.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblMonthlyPaid.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblMonthlyPaid.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblMonthlyPaid.Location = New System.Drawing.Point(216, 232)
		Me.lblMonthlyPaid.Name = "lblMonthlyPaid"
		Me.lblMonthlyPaid.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblMonthlyPaid.Size = New System.Drawing.Size(68, 17)
		Me.lblMonthlyPaid.TabIndex = 9
		Me.lblMonthlyPaid.Text = "Monthly Paid"
		Me.lblWeeklyPaid.BackColor = System.Drawing.SystemColors.Control
		Me.lblWeeklyPaid.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblWeeklyPaid.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblWeeklyPaid.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblWeeklyPaid.Location = New System.Drawing.Point(80, 232)
		Me.lblWeeklyPaid.Name = "lblWeeklyPaid"
		Me.lblWeeklyPaid.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblWeeklyPaid.Size = New System.Drawing.Size(65, 17)
		Me.lblWeeklyPaid.TabIndex = 8
		Me.lblWeeklyPaid.Text = "Weekly Paid"
		Me.lblWeek.BackColor = System.Drawing.SystemColors.Info
		Me.lblWeek.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblWeek.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblWeek.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblWeek.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblWeek.Location = New System.Drawing.Point(120, 256)
		Me.lblWeek.Name = "lblWeek"
		Me.lblWeek.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblWeek.Size = New System.Drawing.Size(35, 17)
		Me.lblWeek.TabIndex = 6
		Me.lblWeek.Text = "Label1"
		Me.lblWeek.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.lblMonth.BackColor = System.Drawing.SystemColors.Info
		Me.lblMonth.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblMonth.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblMonth.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblMonth.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblMonth.Location = New System.Drawing.Point(256, 256)
		Me.lblMonth.Name = "lblMonth"
		Me.lblMonth.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblMonth.Size = New System.Drawing.Size(35, 17)
		Me.lblMonth.TabIndex = 5
		Me.lblMonth.Text = "Label1"
		Me.lblMonth.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.lblW.BackColor = System.Drawing.SystemColors.Control
		Me.lblW.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblW.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblW.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblW.Location = New System.Drawing.Point(48, 256)
		Me.lblW.Name = "lblW"
		Me.lblW.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblW.Size = New System.Drawing.Size(65, 17)
		Me.lblW.TabIndex = 4
		Me.lblW.Text = "Tax Week"
		Me.lblW.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lblM.BackColor = System.Drawing.SystemColors.Control
		Me.lblM.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblM.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblM.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblM.Location = New System.Drawing.Point(184, 256)
		Me.lblM.Name = "lblM"
		Me.lblM.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblM.Size = New System.Drawing.Size(65, 17)
		Me.lblM.TabIndex = 3
		Me.lblM.Text = "Tax Month"
		Me.lblM.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lblWarning.BackColor = System.Drawing.SystemColors.Control
		Me.lblWarning.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblWarning.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblWarning.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblWarning.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblWarning.Location = New System.Drawing.Point(48, 304)
		Me.lblWarning.Name = "lblWarning"
		Me.lblWarning.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblWarning.Size = New System.Drawing.Size(201, 19)
		Me.lblWarning.TabIndex = 2
		Me.lblWarning.Text = "Pay date not in current tax year"
		Me.lblWarning.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me._lblFormlabel_0.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormlabel_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormlabel_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormlabel_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblFormlabel.SetIndex(Me._lblFormlabel_0, CType(0, Short))
		Me._lblFormlabel_0.Location = New System.Drawing.Point(16, 8)
		Me._lblFormlabel_0.Name = "_lblFormlabel_0"
		Me._lblFormlabel_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormlabel_0.Size = New System.Drawing.Size(217, 17)
		Me._lblFormlabel_0.TabIndex = 0
		Me._lblFormlabel_0.Text = "Select a pay date ..."
		Me.MonthCalendar1.Location = New System.Drawing.Point(113, 34)
		Me.MonthCalendar1.MaxSelectionCount = 1
		Me.MonthCalendar1.Name = "MonthCalendar1"
		Me.MonthCalendar1.TabIndex = 12
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.cmdClose
		Me.ClientSize = New System.Drawing.Size(377, 349)
		Me.Controls.Add(Me.MonthCalendar1)
		Me.Controls.Add(Me.cmdClose)
		Me.Controls.Add(Me.lblTaxMonth)
		Me.Controls.Add(Me.lblTaxMonth2)
		Me.Controls.Add(Me.lblMonthlyPaid)
		Me.Controls.Add(Me.lblWeeklyPaid)
		Me.Controls.Add(Me.lblWeek)
		Me.Controls.Add(Me.lblMonth)
		Me.Controls.Add(Me.lblW)
		Me.Controls.Add(Me.lblM)
		Me.Controls.Add(Me.lblWarning)
		Me.Controls.Add(Me._lblFormlabel_0)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.KeyPreview = True
		Me.Location = New System.Drawing.Point(3, 22)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmTaxPeriods"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Tax Month"
		CType(Me.lblFormlabel, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents MonthCalendar1 As System.Windows.Forms.MonthCalendar
#End Region 
End Class
