<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProxySettings
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		Try
			If Disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			MyBase.Dispose(Disposing)
		End Try
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public WithEvents cmdSave As System.Windows.Forms.Button
	Public WithEvents cmdClose As System.Windows.Forms.Button
	Public WithEvents cmdUndo As System.Windows.Forms.Button
	Public WithEvents fraProxy As System.Windows.Forms.GroupBox
	Friend WithEvents txtIPAddress As System.Windows.Forms.TextBox
	Friend WithEvents txtDomain As System.Windows.Forms.TextBox
	Friend WithEvents txtPassword As System.Windows.Forms.TextBox
	Friend WithEvents txtUserName As System.Windows.Forms.TextBox
	Friend WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents GroupBox1 As System.Windows.Forms.GroupBox
	Friend WithEvents txtPortNumber As System.Windows.Forms.TextBox
	Friend WithEvents txtServer As System.Windows.Forms.TextBox
	Friend WithEvents Label7 As System.Windows.Forms.Label
	Friend WithEvents Label8 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.cmdSave = New System.Windows.Forms.Button()
		Me.cmdClose = New System.Windows.Forms.Button()
		Me.cmdUndo = New System.Windows.Forms.Button()
		Me.fraProxy = New System.Windows.Forms.GroupBox()
		Me.txtIPAddress = New System.Windows.Forms.TextBox()
		Me.txtDomain = New System.Windows.Forms.TextBox()
		Me.txtPassword = New System.Windows.Forms.TextBox()
		Me.txtUserName = New System.Windows.Forms.TextBox()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.GroupBox1 = New System.Windows.Forms.GroupBox()
		Me.txtPortNumber = New System.Windows.Forms.TextBox()
		Me.txtServer = New System.Windows.Forms.TextBox()
		Me.Label7 = New System.Windows.Forms.Label()
		Me.Label8 = New System.Windows.Forms.Label()
		Me.fraProxy.SuspendLayout()
		Me.GroupBox1.SuspendLayout()
		Me.SuspendLayout()
		'
		'cmdSave
		'
		Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdSave.Enabled = False
		Me.cmdSave.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSave.Location = New System.Drawing.Point(537, 204)
		Me.cmdSave.Name = "cmdSave"
		Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdSave.Size = New System.Drawing.Size(60, 33)
		Me.cmdSave.TabIndex = 9
		Me.cmdSave.Text = "&Save"
		Me.cmdSave.UseVisualStyleBackColor = False
		'
		'cmdClose
		'
		Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
		Me.cmdClose.CausesValidation = False
		Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdClose.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdClose.Location = New System.Drawing.Point(393, 204)
		Me.cmdClose.Name = "cmdClose"
		Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdClose.Size = New System.Drawing.Size(60, 33)
		Me.cmdClose.TabIndex = 7
		Me.cmdClose.Text = "C&lose"
		Me.cmdClose.UseVisualStyleBackColor = False
		'
		'cmdUndo
		'
		Me.cmdUndo.BackColor = System.Drawing.SystemColors.Control
		Me.cmdUndo.CausesValidation = False
		Me.cmdUndo.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdUndo.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdUndo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdUndo.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdUndo.Location = New System.Drawing.Point(465, 204)
		Me.cmdUndo.Name = "cmdUndo"
		Me.cmdUndo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdUndo.Size = New System.Drawing.Size(60, 33)
		Me.cmdUndo.TabIndex = 8
		Me.cmdUndo.Text = "&Undo"
		Me.cmdUndo.UseVisualStyleBackColor = False
		'
		'fraProxy
		'
		Me.fraProxy.BackColor = System.Drawing.SystemColors.Control
		Me.fraProxy.Controls.Add(Me.txtIPAddress)
		Me.fraProxy.Controls.Add(Me.txtDomain)
		Me.fraProxy.Controls.Add(Me.txtPassword)
		Me.fraProxy.Controls.Add(Me.txtUserName)
		Me.fraProxy.Controls.Add(Me.Label4)
		Me.fraProxy.Controls.Add(Me.Label3)
		Me.fraProxy.Controls.Add(Me.Label2)
		Me.fraProxy.Controls.Add(Me.Label1)
		Me.fraProxy.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraProxy.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraProxy.Location = New System.Drawing.Point(12, 10)
		Me.fraProxy.Name = "fraProxy"
		Me.fraProxy.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraProxy.Size = New System.Drawing.Size(289, 177)
		Me.fraProxy.TabIndex = 13
		Me.fraProxy.TabStop = False
		Me.fraProxy.Text = "Version Responder Proxy Settings"
		'
		'txtIPAddress
		'
		Me.txtIPAddress.Location = New System.Drawing.Point(102, 127)
		Me.txtIPAddress.MaxLength = 16
		Me.txtIPAddress.Name = "txtIPAddress"
		Me.txtIPAddress.Size = New System.Drawing.Size(144, 20)
		Me.txtIPAddress.TabIndex = 4
		'
		'txtDomain
		'
		Me.txtDomain.Location = New System.Drawing.Point(102, 97)
		Me.txtDomain.MaxLength = 50
		Me.txtDomain.Name = "txtDomain"
		Me.txtDomain.Size = New System.Drawing.Size(145, 20)
		Me.txtDomain.TabIndex = 3
		'
		'txtPassword
		'
		Me.txtPassword.Location = New System.Drawing.Point(102, 67)
		Me.txtPassword.MaxLength = 50
		Me.txtPassword.Name = "txtPassword"
		Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
		Me.txtPassword.Size = New System.Drawing.Size(145, 20)
		Me.txtPassword.TabIndex = 2
		'
		'txtUserName
		'
		Me.txtUserName.Location = New System.Drawing.Point(102, 39)
		Me.txtUserName.MaxLength = 50
		Me.txtUserName.Name = "txtUserName"
		Me.txtUserName.Size = New System.Drawing.Size(146, 20)
		Me.txtUserName.TabIndex = 1
		'
		'Label4
		'
		Me.Label4.AutoSize = True
		Me.Label4.Location = New System.Drawing.Point(17, 133)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(59, 14)
		Me.Label4.TabIndex = 3
		Me.Label4.Text = "IP Address"
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.Location = New System.Drawing.Point(17, 100)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(42, 14)
		Me.Label3.TabIndex = 2
		Me.Label3.Text = "Domain"
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.Location = New System.Drawing.Point(17, 73)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(57, 14)
		Me.Label2.TabIndex = 1
		Me.Label2.Text = "Password"
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.Location = New System.Drawing.Point(17, 37)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(60, 14)
		Me.Label1.TabIndex = 0
		Me.Label1.Text = "User Name"
		'
		'GroupBox1
		'
		Me.GroupBox1.BackColor = System.Drawing.SystemColors.Control
		Me.GroupBox1.Controls.Add(Me.txtPortNumber)
		Me.GroupBox1.Controls.Add(Me.txtServer)
		Me.GroupBox1.Controls.Add(Me.Label7)
		Me.GroupBox1.Controls.Add(Me.Label8)
		Me.GroupBox1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.GroupBox1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.GroupBox1.Location = New System.Drawing.Point(307, 12)
		Me.GroupBox1.Name = "GroupBox1"
		Me.GroupBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.GroupBox1.Size = New System.Drawing.Size(289, 177)
		Me.GroupBox1.TabIndex = 14
		Me.GroupBox1.TabStop = False
		Me.GroupBox1.Text = "RTI Proxy Settings"
		'
		'txtPortNumber
		'
		Me.txtPortNumber.Location = New System.Drawing.Point(102, 67)
		Me.txtPortNumber.MaxLength = 50
		Me.txtPortNumber.Name = "txtPortNumber"
		Me.txtPortNumber.Size = New System.Drawing.Size(60, 20)
		Me.txtPortNumber.TabIndex = 6
		'
		'txtServer
		'
		Me.txtServer.Location = New System.Drawing.Point(102, 39)
		Me.txtServer.MaxLength = 50
		Me.txtServer.Name = "txtServer"
		Me.txtServer.Size = New System.Drawing.Size(146, 20)
		Me.txtServer.TabIndex = 5
		'
		'Label7
		'
		Me.Label7.AutoSize = True
		Me.Label7.Location = New System.Drawing.Point(17, 73)
		Me.Label7.Name = "Label7"
		Me.Label7.Size = New System.Drawing.Size(66, 14)
		Me.Label7.TabIndex = 1
		Me.Label7.Text = "Port Number"
		'
		'Label8
		'
		Me.Label8.AutoSize = True
		Me.Label8.Location = New System.Drawing.Point(17, 37)
		Me.Label8.Name = "Label8"
		Me.Label8.Size = New System.Drawing.Size(40, 14)
		Me.Label8.TabIndex = 0
		Me.Label8.Text = "Server"
		'
		'frmProxySettings
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(616, 249)
		Me.Controls.Add(Me.GroupBox1)
		Me.Controls.Add(Me.cmdSave)
		Me.Controls.Add(Me.cmdClose)
		Me.Controls.Add(Me.cmdUndo)
		Me.Controls.Add(Me.fraProxy)
		Me.KeyPreview = True
		Me.Name = "frmProxySettings"
		Me.Text = "Proxy Settings"
		Me.fraProxy.ResumeLayout(False)
		Me.fraProxy.PerformLayout()
		Me.GroupBox1.ResumeLayout(False)
		Me.GroupBox1.PerformLayout()
		Me.ResumeLayout(False)

	End Sub
#End Region
End Class
