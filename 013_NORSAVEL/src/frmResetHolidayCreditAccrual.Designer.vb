<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmResetHolidayCreditAccrual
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
    Public WithEvents cmdProcess As System.Windows.Forms.Button
    Public WithEvents txtCFBalance As System.Windows.Forms.TextBox
    Public WithEvents chkRestrict As System.Windows.Forms.CheckBox
    Public WithEvents chkCFHolCred As System.Windows.Forms.CheckBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents cboPayFrequency As System.Windows.Forms.ComboBox
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents prgBulkPay As System.Windows.Forms.ProgressBar
    Public WithEvents Label1 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdClose = New System.Windows.Forms.Button
        Me.cmdProcess = New System.Windows.Forms.Button
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me.chkIncLeavers = New System.Windows.Forms.CheckBox
        Me.txtCFBalance = New System.Windows.Forms.TextBox
        Me.chkRestrict = New System.Windows.Forms.CheckBox
        Me.chkCFHolCred = New System.Windows.Forms.CheckBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.cboPayFrequency = New System.Windows.Forms.ComboBox
        Me.prgBulkPay = New System.Windows.Forms.ProgressBar
        Me.Label1 = New System.Windows.Forms.Label
        Me.Frame2.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClose.Location = New System.Drawing.Point(136, 284)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClose.Size = New System.Drawing.Size(73, 33)
        Me.cmdClose.TabIndex = 9
        Me.cmdClose.Text = "&Close"
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'cmdProcess
        '
        Me.cmdProcess.BackColor = System.Drawing.SystemColors.Control
        Me.cmdProcess.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdProcess.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdProcess.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdProcess.Location = New System.Drawing.Point(216, 284)
        Me.cmdProcess.Name = "cmdProcess"
        Me.cmdProcess.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdProcess.Size = New System.Drawing.Size(73, 33)
        Me.cmdProcess.TabIndex = 8
        Me.cmdProcess.Text = "&Process"
        Me.cmdProcess.UseVisualStyleBackColor = False
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.chkIncLeavers)
        Me.Frame2.Controls.Add(Me.txtCFBalance)
        Me.Frame2.Controls.Add(Me.chkRestrict)
        Me.Frame2.Controls.Add(Me.chkCFHolCred)
        Me.Frame2.Controls.Add(Me.Label2)
        Me.Frame2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(8, 120)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(281, 158)
        Me.Frame2.TabIndex = 3
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Entitlement"
        '
        'chkIncLeavers
        '
        Me.chkIncLeavers.BackColor = System.Drawing.SystemColors.Control
        Me.chkIncLeavers.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkIncLeavers.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkIncLeavers.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIncLeavers.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkIncLeavers.Location = New System.Drawing.Point(11, 120)
        Me.chkIncLeavers.Name = "chkIncLeavers"
        Me.chkIncLeavers.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkIncLeavers.Size = New System.Drawing.Size(225, 25)
        Me.chkIncLeavers.TabIndex = 8
        Me.chkIncLeavers.Text = "Include Leavers"
        Me.chkIncLeavers.UseVisualStyleBackColor = False
        '
        'txtCFBalance
        '
        Me.txtCFBalance.AcceptsReturn = True
        Me.txtCFBalance.BackColor = System.Drawing.SystemColors.Window
        Me.txtCFBalance.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCFBalance.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCFBalance.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCFBalance.Location = New System.Drawing.Point(184, 96)
        Me.txtCFBalance.MaxLength = 0
        Me.txtCFBalance.Name = "txtCFBalance"
        Me.txtCFBalance.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCFBalance.Size = New System.Drawing.Size(65, 20)
        Me.txtCFBalance.TabIndex = 7
        Me.txtCFBalance.Text = "0.00"
        Me.txtCFBalance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'chkRestrict
        '
        Me.chkRestrict.BackColor = System.Drawing.SystemColors.Control
        Me.chkRestrict.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkRestrict.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkRestrict.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkRestrict.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkRestrict.Location = New System.Drawing.Point(8, 56)
        Me.chkRestrict.Name = "chkRestrict"
        Me.chkRestrict.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkRestrict.Size = New System.Drawing.Size(225, 25)
        Me.chkRestrict.TabIndex = 5
        Me.chkRestrict.Text = "Restrict Holiday Credits Carried Forward"
        Me.chkRestrict.UseVisualStyleBackColor = False
        '
        'chkCFHolCred
        '
        Me.chkCFHolCred.BackColor = System.Drawing.SystemColors.Control
        Me.chkCFHolCred.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkCFHolCred.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCFHolCred.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCFHolCred.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCFHolCred.Location = New System.Drawing.Point(8, 24)
        Me.chkCFHolCred.Name = "chkCFHolCred"
        Me.chkCFHolCred.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCFHolCred.Size = New System.Drawing.Size(225, 25)
        Me.chkCFHolCred.TabIndex = 4
        Me.chkCFHolCred.Text = "Carry Forward Holiday Credit balance"
        Me.chkCFHolCred.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 96)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(185, 25)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Maximum Carry Forward balance"
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.cboPayFrequency)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(8, 64)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(281, 49)
        Me.Frame1.TabIndex = 1
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Pay Frequency"
        '
        'cboPayFrequency
        '
        Me.cboPayFrequency.BackColor = System.Drawing.SystemColors.Window
        Me.cboPayFrequency.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboPayFrequency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPayFrequency.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPayFrequency.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboPayFrequency.Location = New System.Drawing.Point(16, 16)
        Me.cboPayFrequency.Name = "cboPayFrequency"
        Me.cboPayFrequency.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboPayFrequency.Size = New System.Drawing.Size(121, 22)
        Me.cboPayFrequency.TabIndex = 2
        '
        'prgBulkPay
        '
        Me.prgBulkPay.Location = New System.Drawing.Point(8, 324)
        Me.prgBulkPay.Name = "prgBulkPay"
        Me.prgBulkPay.Size = New System.Drawing.Size(281, 20)
        Me.prgBulkPay.TabIndex = 10
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(8, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(241, 41)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Ensure you have the correct employees selected before processing."
        '
        'frmResetHolidayCreditAccrual
        '
        Me.AcceptButton = Me.cmdProcess
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdClose
        Me.ClientSize = New System.Drawing.Size(296, 354)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdProcess)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.prgBulkPay)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(4, 30)
        Me.Name = "frmResetHolidayCreditAccrual"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Reset Holiday Credit Accrual"
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents chkIncLeavers As System.Windows.Forms.CheckBox
#End Region
End Class
