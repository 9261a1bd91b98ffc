Option Strict Off
Option Explicit On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmMultiPeriod
	Inherits System.Windows.Forms.Form
	
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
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
	Public WithEvents txtFromPayPeriod As System.Windows.Forms.TextBox
	Public WithEvents cboToPayPeriod As System.Windows.Forms.ComboBox
	Public WithEvents cmdCalculate As System.Windows.Forms.Button
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents prgPayPeriodsProcessed As System.Windows.Forms.ProgressBar
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents lblFormLabel As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
           Me.components = New System.ComponentModel.Container
           Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
           Me.txtFromPayPeriod = New System.Windows.Forms.TextBox
           Me.cboToPayPeriod = New System.Windows.Forms.ComboBox
           Me.cmdCalculate = New System.Windows.Forms.Button
           Me.cmdCancel = New System.Windows.Forms.Button
           Me.prgPayPeriodsProcessed = New System.Windows.Forms.ProgressBar
           Me.Label2 = New System.Windows.Forms.Label
           Me.Label1 = New System.Windows.Forms.Label
           Me.lblFormLabel = New System.Windows.Forms.Label
           Me.SuspendLayout()
           '
           'txtFromPayPeriod
           '
           Me.txtFromPayPeriod.AcceptsReturn = True
           Me.txtFromPayPeriod.BackColor = System.Drawing.SystemColors.Window
           Me.txtFromPayPeriod.Cursor = System.Windows.Forms.Cursors.IBeam
           Me.txtFromPayPeriod.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
           Me.txtFromPayPeriod.ForeColor = System.Drawing.SystemColors.WindowText
           Me.txtFromPayPeriod.Location = New System.Drawing.Point(52, 52)
           Me.txtFromPayPeriod.MaxLength = 0
           Me.txtFromPayPeriod.Name = "txtFromPayPeriod"
           Me.txtFromPayPeriod.RightToLeft = System.Windows.Forms.RightToLeft.No
           Me.txtFromPayPeriod.Size = New System.Drawing.Size(49, 20)
           Me.txtFromPayPeriod.TabIndex = 1
           Me.txtFromPayPeriod.Text = "Text1"
           '
           'cboToPayPeriod
           '
           Me.cboToPayPeriod.BackColor = System.Drawing.SystemColors.Window
           Me.cboToPayPeriod.Cursor = System.Windows.Forms.Cursors.Default
           Me.cboToPayPeriod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
           Me.cboToPayPeriod.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
           Me.cboToPayPeriod.ForeColor = System.Drawing.SystemColors.WindowText
           Me.cboToPayPeriod.Location = New System.Drawing.Point(152, 52)
           Me.cboToPayPeriod.Name = "cboToPayPeriod"
           Me.cboToPayPeriod.RightToLeft = System.Windows.Forms.RightToLeft.No
           Me.cboToPayPeriod.Size = New System.Drawing.Size(49, 22)
           Me.cboToPayPeriod.TabIndex = 2
           '
           'cmdCalculate
           '
           Me.cmdCalculate.BackColor = System.Drawing.SystemColors.Control
           Me.cmdCalculate.Cursor = System.Windows.Forms.Cursors.Default
           Me.cmdCalculate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
           Me.cmdCalculate.ForeColor = System.Drawing.SystemColors.ControlText
           Me.cmdCalculate.Location = New System.Drawing.Point(128, 96)
           Me.cmdCalculate.Name = "cmdCalculate"
           Me.cmdCalculate.RightToLeft = System.Windows.Forms.RightToLeft.No
           Me.cmdCalculate.Size = New System.Drawing.Size(73, 25)
           Me.cmdCalculate.TabIndex = 4
           Me.cmdCalculate.Text = "C&alculate"
           Me.cmdCalculate.UseVisualStyleBackColor = False
           '
           'cmdCancel
           '
           Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
           Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
           Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
           Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
           Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
           Me.cmdCancel.Location = New System.Drawing.Point(44, 96)
           Me.cmdCancel.Name = "cmdCancel"
           Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
           Me.cmdCancel.Size = New System.Drawing.Size(73, 25)
           Me.cmdCancel.TabIndex = 3
           Me.cmdCancel.Text = "&Cancel"
           Me.cmdCancel.UseVisualStyleBackColor = False
           '
           'prgPayPeriodsProcessed
           '
           Me.prgPayPeriodsProcessed.Location = New System.Drawing.Point(4, 136)
           Me.prgPayPeriodsProcessed.Name = "prgPayPeriodsProcessed"
           Me.prgPayPeriodsProcessed.Size = New System.Drawing.Size(209, 21)
           Me.prgPayPeriodsProcessed.TabIndex = 5
           Me.prgPayPeriodsProcessed.Visible = False
           '
           'Label2
           '
           Me.Label2.BackColor = System.Drawing.SystemColors.Control
           Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
           Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
           Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
           Me.Label2.Location = New System.Drawing.Point(16, 56)
           Me.Label2.Name = "Label2"
           Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
           Me.Label2.Size = New System.Drawing.Size(33, 21)
           Me.Label2.TabIndex = 7
           Me.Label2.Text = "Start"
           '
           'Label1
           '
           Me.Label1.BackColor = System.Drawing.SystemColors.Control
           Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
           Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
           Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
           Me.Label1.Location = New System.Drawing.Point(128, 56)
           Me.Label1.Name = "Label1"
           Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
           Me.Label1.Size = New System.Drawing.Size(25, 21)
           Me.Label1.TabIndex = 6
           Me.Label1.Text = "End"
           '
           'lblFormLabel
           '
           Me.lblFormLabel.BackColor = System.Drawing.SystemColors.Control
           Me.lblFormLabel.Cursor = System.Windows.Forms.Cursors.Default
           Me.lblFormLabel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
           Me.lblFormLabel.ForeColor = System.Drawing.SystemColors.WindowText
           Me.lblFormLabel.Location = New System.Drawing.Point(16, 16)
           Me.lblFormLabel.Name = "lblFormLabel"
           Me.lblFormLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
           Me.lblFormLabel.Size = New System.Drawing.Size(225, 25)
           Me.lblFormLabel.TabIndex = 0
           Me.lblFormLabel.Text = "Calculate For Pay Periods:"
           '
           'frmMultiPeriod
           '
           Me.AcceptButton = Me.cmdCalculate
           Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
           Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
           Me.BackColor = System.Drawing.SystemColors.Control
           Me.CancelButton = Me.cmdCancel
           Me.ClientSize = New System.Drawing.Size(220, 165)
           Me.ControlBox = False
           Me.Controls.Add(Me.txtFromPayPeriod)
           Me.Controls.Add(Me.cboToPayPeriod)
           Me.Controls.Add(Me.cmdCalculate)
           Me.Controls.Add(Me.cmdCancel)
           Me.Controls.Add(Me.prgPayPeriodsProcessed)
           Me.Controls.Add(Me.Label2)
           Me.Controls.Add(Me.Label1)
           Me.Controls.Add(Me.lblFormLabel)
           Me.Cursor = System.Windows.Forms.Cursors.Default
           Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
           Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
           Me.KeyPreview = True
           Me.Location = New System.Drawing.Point(603, 465)
           Me.MaximizeBox = False
           Me.MinimizeBox = False
           Me.Name = "frmMultiPeriod"
           Me.RightToLeft = System.Windows.Forms.RightToLeft.No
           Me.ShowInTaskbar = False
           Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
           Me.Text = "Multiple Calculation"
           Me.ResumeLayout(False)
           Me.PerformLayout()

       End Sub
   End Class
