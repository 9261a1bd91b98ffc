<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmSignon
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
	Public WithEvents tmrLogon As System.Windows.Forms.Timer
	Public WithEvents txtPassword As System.Windows.Forms.TextBox
	Public WithEvents txtUserName As System.Windows.Forms.TextBox
	Public WithEvents lblFormLabel As System.Windows.Forms.Label
	Public WithEvents frmFormLabel As System.Windows.Forms.Label
	Public WithEvents fraSignon As System.Windows.Forms.GroupBox
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.cmdOK = New System.Windows.Forms.Button
		Me.cmdCancel = New System.Windows.Forms.Button
		Me.tmrLogon = New System.Windows.Forms.Timer(components)
		Me.fraSignon = New System.Windows.Forms.GroupBox
		Me.txtPassword = New System.Windows.Forms.TextBox
		Me.txtUserName = New System.Windows.Forms.TextBox
		Me.lblFormLabel = New System.Windows.Forms.Label
		Me.frmFormLabel = New System.Windows.Forms.Label
		Me.fraSignon.SuspendLayout()
		Me.SuspendLayout()
		Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
		Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdOK.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOK.Location = New System.Drawing.Point(110, 104)
		Me.cmdOK.Name = "cmdOK"
		Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdOK.Size = New System.Drawing.Size(57, 25)
		Me.cmdOK.TabIndex = 5
		Me.cmdOK.Text = "&OK"
		Me.ToolTip1.SetToolTip(Me.cmdOK, "Start the application")
		Me.cmdOK.UseVisualStyleBackColor = False
		Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.Location = New System.Drawing.Point(178, 104)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancel.Size = New System.Drawing.Size(57, 25)
		Me.cmdCancel.TabIndex = 6
		Me.cmdCancel.Text = "&Cancel"
		Me.ToolTip1.SetToolTip(Me.cmdCancel, "Cancel the log on")
		Me.cmdCancel.UseVisualStyleBackColor = False
		Me.tmrLogon.Interval = 1
		Me.fraSignon.BackColor = System.Drawing.SystemColors.Control
		Me.fraSignon.Controls.Add(Me.txtPassword)
		Me.fraSignon.Controls.Add(Me.txtUserName)
		Me.fraSignon.Controls.Add(Me.lblFormLabel)
		Me.fraSignon.Controls.Add(Me.frmFormLabel)
		Me.fraSignon.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraSignon.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraSignon.Location = New System.Drawing.Point(16, 10)
		Me.fraSignon.Name = "fraSignon"
		Me.fraSignon.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraSignon.Size = New System.Drawing.Size(219, 81)
		Me.fraSignon.TabIndex = 0
		Me.fraSignon.TabStop = False
		Me.fraSignon.Text = "Enter your User Name and Password"
		Me.txtPassword.AcceptsReturn = True
		Me.txtPassword.BackColor = System.Drawing.SystemColors.Window
		Me.txtPassword.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPassword.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtPassword.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPassword.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.txtPassword.Location = New System.Drawing.Point(96, 48)
		Me.txtPassword.MaxLength = 8
		Me.txtPassword.Name = "txtPassword"
		Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
		Me.txtPassword.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPassword.Size = New System.Drawing.Size(89, 20)
		Me.txtPassword.TabIndex = 4
		Me.txtUserName.AcceptsReturn = True
		Me.txtUserName.BackColor = System.Drawing.SystemColors.Window
		Me.txtUserName.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtUserName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtUserName.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtUserName.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.txtUserName.Location = New System.Drawing.Point(96, 24)
		Me.txtUserName.MaxLength = 15
		Me.txtUserName.Name = "txtUserName"
		Me.txtUserName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtUserName.Size = New System.Drawing.Size(89, 20)
		Me.txtUserName.TabIndex = 2
		Me.lblFormLabel.BackColor = System.Drawing.SystemColors.Control
		Me.lblFormLabel.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblFormLabel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblFormLabel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.Location = New System.Drawing.Point(20, 51)
		Me.lblFormLabel.Name = "lblFormLabel"
		Me.lblFormLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblFormLabel.Size = New System.Drawing.Size(61, 17)
		Me.lblFormLabel.TabIndex = 3
		Me.lblFormLabel.Text = "Password"
		Me.lblFormLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.frmFormLabel.BackColor = System.Drawing.SystemColors.Control
		Me.frmFormLabel.Cursor = System.Windows.Forms.Cursors.Default
		Me.frmFormLabel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.frmFormLabel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frmFormLabel.Location = New System.Drawing.Point(20, 28)
		Me.frmFormLabel.Name = "frmFormLabel"
		Me.frmFormLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.frmFormLabel.Size = New System.Drawing.Size(61, 17)
		Me.frmFormLabel.TabIndex = 1
		Me.frmFormLabel.Text = "User Name"
		Me.frmFormLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.AcceptButton = Me.cmdOK
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.cmdCancel
		Me.ClientSize = New System.Drawing.Size(247, 140)
		Me.ControlBox = False
		Me.Controls.Add(Me.fraSignon)
		Me.Controls.Add(Me.cmdOK)
		Me.Controls.Add(Me.cmdCancel)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.KeyPreview = True
		Me.Location = New System.Drawing.Point(3, 22)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmSignon"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Login"
		Me.fraSignon.ResumeLayout(False)
		Me.fraSignon.PerformLayout()
		Me.ResumeLayout(False)

	End Sub
#End Region 
End Class
