<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmBureauBulkProcess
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
	Public WithEvents chkAllowNeg As System.Windows.Forms.CheckBox
	Public WithEvents chkEmpChanges As System.Windows.Forms.CheckBox
	Public WithEvents chkCloseBatch As System.Windows.Forms.CheckBox
	Public WithEvents chkPayAllEmployees As System.Windows.Forms.CheckBox
	Public WithEvents cmdContinue As System.Windows.Forms.Button
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents prgEmployeesProcessed As System.Windows.Forms.ProgressBar
	Public WithEvents lblTitle2 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdContinue = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.chkAllowNeg = New System.Windows.Forms.CheckBox()
        Me.chkEmpChanges = New System.Windows.Forms.CheckBox()
        Me.chkCloseBatch = New System.Windows.Forms.CheckBox()
        Me.chkPayAllEmployees = New System.Windows.Forms.CheckBox()
        Me.prgEmployeesProcessed = New System.Windows.Forms.ProgressBar()
        Me.lblTitle2 = New System.Windows.Forms.Label()
        Me.chkExcludeOnHold = New System.Windows.Forms.CheckBox()
        Me.chkZeroPay = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'cmdContinue
        '
        Me.cmdContinue.BackColor = System.Drawing.SystemColors.Control
        Me.cmdContinue.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdContinue.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdContinue.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdContinue.Location = New System.Drawing.Point(142, 195)
        Me.cmdContinue.Name = "cmdContinue"
        Me.cmdContinue.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdContinue.Size = New System.Drawing.Size(75, 29)
        Me.cmdContinue.TabIndex = 3
        Me.cmdContinue.Text = "Con&tinue"
        Me.ToolTip1.SetToolTip(Me.cmdContinue, "Click to process the requested employees")
        Me.cmdContinue.UseVisualStyleBackColor = False
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(222, 195)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(75, 29)
        Me.cmdCancel.TabIndex = 0
        Me.cmdCancel.Text = "&Cancel"
        Me.ToolTip1.SetToolTip(Me.cmdCancel, "Click to exit without making any changes")
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'chkAllowNeg
        '
        Me.chkAllowNeg.BackColor = System.Drawing.SystemColors.Control
        Me.chkAllowNeg.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkAllowNeg.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAllowNeg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAllowNeg.Location = New System.Drawing.Point(8, 120)
        Me.chkAllowNeg.Name = "chkAllowNeg"
        Me.chkAllowNeg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkAllowNeg.Size = New System.Drawing.Size(293, 17)
        Me.chkAllowNeg.TabIndex = 7
        Me.chkAllowNeg.Text = "Allow Negative Net Pay"
        Me.chkAllowNeg.UseVisualStyleBackColor = False
        '
        'chkEmpChanges
        '
        Me.chkEmpChanges.BackColor = System.Drawing.SystemColors.Control
        Me.chkEmpChanges.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkEmpChanges.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEmpChanges.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkEmpChanges.Location = New System.Drawing.Point(8, 96)
        Me.chkEmpChanges.Name = "chkEmpChanges"
        Me.chkEmpChanges.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkEmpChanges.Size = New System.Drawing.Size(293, 17)
        Me.chkEmpChanges.TabIndex = 6
        Me.chkEmpChanges.Text = "Update Employee Maintenance only "
        Me.chkEmpChanges.UseVisualStyleBackColor = False
        '
        'chkCloseBatch
        '
        Me.chkCloseBatch.BackColor = System.Drawing.SystemColors.Control
        Me.chkCloseBatch.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCloseBatch.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCloseBatch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCloseBatch.Location = New System.Drawing.Point(8, 72)
        Me.chkCloseBatch.Name = "chkCloseBatch"
        Me.chkCloseBatch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCloseBatch.Size = New System.Drawing.Size(293, 17)
        Me.chkCloseBatch.TabIndex = 5
        Me.chkCloseBatch.Text = "Close Batch Employees after they are paid"
        Me.chkCloseBatch.UseVisualStyleBackColor = False
        '
        'chkPayAllEmployees
        '
        Me.chkPayAllEmployees.BackColor = System.Drawing.SystemColors.Control
        Me.chkPayAllEmployees.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkPayAllEmployees.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPayAllEmployees.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPayAllEmployees.Location = New System.Drawing.Point(8, 48)
        Me.chkPayAllEmployees.Name = "chkPayAllEmployees"
        Me.chkPayAllEmployees.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkPayAllEmployees.Size = New System.Drawing.Size(290, 17)
        Me.chkPayAllEmployees.TabIndex = 4
        Me.chkPayAllEmployees.Text = "Pay All Employees who are not in Batch "
        Me.chkPayAllEmployees.UseVisualStyleBackColor = False
        '
        'prgEmployeesProcessed
        '
        Me.prgEmployeesProcessed.Location = New System.Drawing.Point(0, 230)
        Me.prgEmployeesProcessed.Name = "prgEmployeesProcessed"
        Me.prgEmployeesProcessed.Size = New System.Drawing.Size(301, 24)
        Me.prgEmployeesProcessed.TabIndex = 2
        '
        'lblTitle2
        '
        Me.lblTitle2.BackColor = System.Drawing.SystemColors.Control
        Me.lblTitle2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTitle2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTitle2.Location = New System.Drawing.Point(8, 8)
        Me.lblTitle2.Name = "lblTitle2"
        Me.lblTitle2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTitle2.Size = New System.Drawing.Size(209, 41)
        Me.lblTitle2.TabIndex = 1
        '
        'chkExcludeOnHold
        '
        Me.chkExcludeOnHold.BackColor = System.Drawing.SystemColors.Control
        Me.chkExcludeOnHold.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkExcludeOnHold.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkExcludeOnHold.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkExcludeOnHold.Location = New System.Drawing.Point(8, 143)
        Me.chkExcludeOnHold.Name = "chkExcludeOnHold"
        Me.chkExcludeOnHold.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkExcludeOnHold.Size = New System.Drawing.Size(293, 17)
        Me.chkExcludeOnHold.TabIndex = 8
        Me.chkExcludeOnHold.Text = "Exclude On-Hold"
        Me.chkExcludeOnHold.UseVisualStyleBackColor = False
        '
        'chkZeroPay
        '
        Me.chkZeroPay.BackColor = System.Drawing.SystemColors.Control
        Me.chkZeroPay.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkZeroPay.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkZeroPay.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkZeroPay.Location = New System.Drawing.Point(8, 166)
        Me.chkZeroPay.Name = "chkZeroPay"
        Me.chkZeroPay.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkZeroPay.Size = New System.Drawing.Size(293, 17)
        Me.chkZeroPay.TabIndex = 9
        Me.chkZeroPay.Text = "Allow Zero Net Pay"
        Me.chkZeroPay.UseVisualStyleBackColor = False
        '
        'frmBureauBulkProcess
        '
        Me.AcceptButton = Me.cmdContinue
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(307, 266)
        Me.ControlBox = False
        Me.Controls.Add(Me.chkZeroPay)
        Me.Controls.Add(Me.chkExcludeOnHold)
        Me.Controls.Add(Me.chkAllowNeg)
        Me.Controls.Add(Me.chkEmpChanges)
        Me.Controls.Add(Me.chkCloseBatch)
        Me.Controls.Add(Me.chkPayAllEmployees)
        Me.Controls.Add(Me.cmdContinue)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.prgEmployeesProcessed)
        Me.Controls.Add(Me.lblTitle2)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmBureauBulkProcess"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Bulk Batch Process"
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents chkExcludeOnHold As CheckBox
    Public WithEvents chkZeroPay As CheckBox
#End Region 
End Class
