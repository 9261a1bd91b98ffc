<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEmpEmailPassword
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose (ByVal Disposing As Boolean)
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
	Public WithEvents cmdSetPassword As System.Windows.Forms.Button
	Public WithEvents txtRetypePassword As System.Windows.Forms.TextBox
	Public WithEvents txtPassword As System.Windows.Forms.TextBox
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.cmdClose = New System.Windows.Forms.Button
		Me.cmdSetPassword = New System.Windows.Forms.Button
		Me.txtRetypePassword = New System.Windows.Forms.TextBox
		Me.txtPassword = New System.Windows.Forms.TextBox
		Me.Label3 = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.SuspendLayout()
		'
		'cmdClose
		'
		Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
		Me.cmdClose.CausesValidation = False
		Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdClose.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdClose.Location = New System.Drawing.Point(216, 144)
		Me.cmdClose.Name = "cmdClose"
		Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdClose.Size = New System.Drawing.Size(60, 39)
		Me.cmdClose.TabIndex = 5
		Me.cmdClose.Text = "&Close"
		Me.ToolTip1.SetToolTip(Me.cmdClose, "Continue with selected submission type")
		Me.cmdClose.UseVisualStyleBackColor = False
		'
		'cmdSetPassword
		'
		Me.cmdSetPassword.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSetPassword.CausesValidation = False
		Me.cmdSetPassword.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdSetPassword.Enabled = False
		Me.cmdSetPassword.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdSetPassword.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSetPassword.Location = New System.Drawing.Point(128, 144)
		Me.cmdSetPassword.Name = "cmdSetPassword"
		Me.cmdSetPassword.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdSetPassword.Size = New System.Drawing.Size(76, 39)
		Me.cmdSetPassword.TabIndex = 4
		Me.cmdSetPassword.Text = "&Set Passwords"
		Me.ToolTip1.SetToolTip(Me.cmdSetPassword, "Continue with selected submission type")
		Me.cmdSetPassword.UseVisualStyleBackColor = False
		'
		'txtRetypePassword
		'
		Me.txtRetypePassword.AcceptsReturn = True
		Me.txtRetypePassword.BackColor = System.Drawing.SystemColors.Window
		Me.txtRetypePassword.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtRetypePassword.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtRetypePassword.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtRetypePassword.Location = New System.Drawing.Point(16, 104)
		Me.txtRetypePassword.MaxLength = 8
		Me.txtRetypePassword.Name = "txtRetypePassword"
		Me.txtRetypePassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
		Me.txtRetypePassword.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtRetypePassword.Size = New System.Drawing.Size(265, 20)
		Me.txtRetypePassword.TabIndex = 3
		'
		'txtPassword
		'
		Me.txtPassword.AcceptsReturn = True
		Me.txtPassword.BackColor = System.Drawing.SystemColors.Window
		Me.txtPassword.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPassword.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtPassword.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPassword.Location = New System.Drawing.Point(16, 40)
		Me.txtPassword.MaxLength = 8
		Me.txtPassword.Name = "txtPassword"
		Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
		Me.txtPassword.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPassword.Size = New System.Drawing.Size(265, 20)
		Me.txtPassword.TabIndex = 2
		'
		'Label3
		'
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(16, 80)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(169, 17)
		Me.Label3.TabIndex = 1
		Me.Label3.Text = "Retype Password"
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(16, 24)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(169, 17)
		Me.Label1.TabIndex = 0
		Me.Label1.Text = "Employee Email Password"
		'
		'frmEmpEmailPassword
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(300, 195)
		Me.Controls.Add(Me.cmdClose)
		Me.Controls.Add(Me.cmdSetPassword)
		Me.Controls.Add(Me.txtRetypePassword)
		Me.Controls.Add(Me.txtPassword)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.Label1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.KeyPreview = True
		Me.Location = New System.Drawing.Point(3, 29)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmEmpEmailPassword"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Set employee payslip email passwords"
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 
End Class
