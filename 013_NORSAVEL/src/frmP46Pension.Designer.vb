<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmP46Pension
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
    Public WithEvents chkSpouseBereaved As System.Windows.Forms.CheckBox
  Public WithEvents mecJoinDate As System.Windows.Forms.MaskedTextBox
	Public WithEvents lblJoinDate As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents cmdSubmit As System.Windows.Forms.Button
	Public WithEvents cmdSave As System.Windows.Forms.Button
	Public WithEvents cmdClose As System.Windows.Forms.Button
	Public WithEvents chkTestWebsite As System.Windows.Forms.CheckBox
	Public WithEvents txtRetypePassword As System.Windows.Forms.TextBox
	Public WithEvents txtPassword As System.Windows.Forms.TextBox
	Public WithEvents txtSenderID As System.Windows.Forms.TextBox
	Public WithEvents Label15 As System.Windows.Forms.Label
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents fraAuthenication As System.Windows.Forms.GroupBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.mecJoinDate = New System.Windows.Forms.MaskedTextBox()
		Me.cmdSubmit = New System.Windows.Forms.Button()
		Me.cmdSave = New System.Windows.Forms.Button()
		Me.cmdClose = New System.Windows.Forms.Button()
		Me.txtRetypePassword = New System.Windows.Forms.TextBox()
		Me.txtPassword = New System.Windows.Forms.TextBox()
		Me.txtSenderID = New System.Windows.Forms.TextBox()
		Me.Frame1 = New System.Windows.Forms.GroupBox()
		Me.chkSpouseBereaved = New System.Windows.Forms.CheckBox()
		Me.lblJoinDate = New System.Windows.Forms.Label()
		Me.chkTestWebsite = New System.Windows.Forms.CheckBox()
		Me.fraAuthenication = New System.Windows.Forms.GroupBox()
		Me.Label15 = New System.Windows.Forms.Label()
		Me.Label7 = New System.Windows.Forms.Label()
		Me.Label8 = New System.Windows.Forms.Label()
		Me.mecTimeStamp = New System.Windows.Forms.MaskedTextBox()
		Me.lblTimeStamp = New System.Windows.Forms.Label()
		Me.Frame1.SuspendLayout()
		Me.fraAuthenication.SuspendLayout()
		Me.SuspendLayout()
		'
		'mecJoinDate
		'
		Me.mecJoinDate.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mecJoinDate.Location = New System.Drawing.Point(152, 16)
		Me.mecJoinDate.Mask = "##/##/####"
		Me.mecJoinDate.Name = "mecJoinDate"
		Me.mecJoinDate.Size = New System.Drawing.Size(81, 20)
		Me.mecJoinDate.TabIndex = 13
		Me.mecJoinDate.Tag = "DOB|1"
		Me.ToolTip1.SetToolTip(Me.mecJoinDate, "Employees who left on this date and later will be selected")
		'
		'cmdSubmit
		'
		Me.cmdSubmit.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSubmit.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdSubmit.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdSubmit.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSubmit.Location = New System.Drawing.Point(96, 216)
		Me.cmdSubmit.Name = "cmdSubmit"
		Me.cmdSubmit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdSubmit.Size = New System.Drawing.Size(60, 41)
		Me.cmdSubmit.TabIndex = 10
		Me.cmdSubmit.Text = "&Submit"
		Me.ToolTip1.SetToolTip(Me.cmdSubmit, "Save Details")
		Me.cmdSubmit.UseVisualStyleBackColor = False
		'
		'cmdSave
		'
		Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdSave.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSave.Location = New System.Drawing.Point(160, 216)
		Me.cmdSave.Name = "cmdSave"
		Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdSave.Size = New System.Drawing.Size(60, 41)
		Me.cmdSave.TabIndex = 9
		Me.cmdSave.Text = "&Save"
		Me.ToolTip1.SetToolTip(Me.cmdSave, "Save Details")
		Me.cmdSave.UseVisualStyleBackColor = False
		'
		'cmdClose
		'
		Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
		Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdClose.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdClose.Location = New System.Drawing.Point(224, 216)
		Me.cmdClose.Name = "cmdClose"
		Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdClose.Size = New System.Drawing.Size(60, 41)
		Me.cmdClose.TabIndex = 8
		Me.cmdClose.Text = "&Close"
		Me.ToolTip1.SetToolTip(Me.cmdClose, "Save Details")
		Me.cmdClose.UseVisualStyleBackColor = False
		'
		'txtRetypePassword
		'
		Me.txtRetypePassword.AcceptsReturn = True
		Me.txtRetypePassword.BackColor = System.Drawing.SystemColors.Window
		Me.txtRetypePassword.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtRetypePassword.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtRetypePassword.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtRetypePassword.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.txtRetypePassword.Location = New System.Drawing.Point(128, 80)
		Me.txtRetypePassword.MaxLength = 12
		Me.txtRetypePassword.Name = "txtRetypePassword"
		Me.txtRetypePassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
		Me.txtRetypePassword.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtRetypePassword.Size = New System.Drawing.Size(129, 20)
		Me.txtRetypePassword.TabIndex = 3
		Me.ToolTip1.SetToolTip(Me.txtRetypePassword, "Re-enter the password")
		'
		'txtPassword
		'
		Me.txtPassword.AcceptsReturn = True
		Me.txtPassword.BackColor = System.Drawing.SystemColors.Window
		Me.txtPassword.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPassword.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtPassword.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPassword.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.txtPassword.Location = New System.Drawing.Point(128, 56)
		Me.txtPassword.MaxLength = 12
		Me.txtPassword.Name = "txtPassword"
		Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
		Me.txtPassword.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPassword.Size = New System.Drawing.Size(129, 20)
		Me.txtPassword.TabIndex = 2
		Me.ToolTip1.SetToolTip(Me.txtPassword, "Password given to HMRC")
		'
		'txtSenderID
		'
		Me.txtSenderID.AcceptsReturn = True
		Me.txtSenderID.BackColor = System.Drawing.SystemColors.Window
		Me.txtSenderID.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtSenderID.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtSenderID.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtSenderID.Location = New System.Drawing.Point(128, 32)
		Me.txtSenderID.MaxLength = 0
		Me.txtSenderID.Name = "txtSenderID"
		Me.txtSenderID.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtSenderID.Size = New System.Drawing.Size(129, 20)
		Me.txtSenderID.TabIndex = 1
		Me.ToolTip1.SetToolTip(Me.txtSenderID, "Sender ID provided by HMRC")
		'
		'Frame1
		'
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me.chkSpouseBereaved)
		Me.Frame1.Controls.Add(Me.mecJoinDate)
		Me.Frame1.Controls.Add(Me.lblJoinDate)
		Me.Frame1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(8, 136)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(273, 49)
		Me.Frame1.TabIndex = 11
		Me.Frame1.TabStop = False
		'
		'chkSpouseBereaved
		'
		Me.chkSpouseBereaved.BackColor = System.Drawing.SystemColors.Control
		Me.chkSpouseBereaved.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkSpouseBereaved.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkSpouseBereaved.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkSpouseBereaved.Location = New System.Drawing.Point(16, 16)
		Me.chkSpouseBereaved.Name = "chkSpouseBereaved"
		Me.chkSpouseBereaved.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkSpouseBereaved.Size = New System.Drawing.Size(225, 25)
		Me.chkSpouseBereaved.TabIndex = 12
		Me.chkSpouseBereaved.Text = "Recently Spouse Bereaved"
		Me.chkSpouseBereaved.UseVisualStyleBackColor = False
		'
		'lblJoinDate
		'
		Me.lblJoinDate.BackColor = System.Drawing.SystemColors.Control
		Me.lblJoinDate.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblJoinDate.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblJoinDate.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblJoinDate.Location = New System.Drawing.Point(24, 24)
		Me.lblJoinDate.Name = "lblJoinDate"
		Me.lblJoinDate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblJoinDate.Size = New System.Drawing.Size(81, 17)
		Me.lblJoinDate.TabIndex = 14
		Me.lblJoinDate.Text = "From Join Date"
		'
		'chkTestWebsite
		'
		Me.chkTestWebsite.BackColor = System.Drawing.SystemColors.Control
		Me.chkTestWebsite.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkTestWebsite.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkTestWebsite.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkTestWebsite.Location = New System.Drawing.Point(16, 216)
		Me.chkTestWebsite.Name = "chkTestWebsite"
		Me.chkTestWebsite.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkTestWebsite.Size = New System.Drawing.Size(57, 25)
		Me.chkTestWebsite.TabIndex = 7
		Me.chkTestWebsite.Text = "Vsips Test "
		Me.chkTestWebsite.UseVisualStyleBackColor = False
		'
		'fraAuthenication
		'
		Me.fraAuthenication.BackColor = System.Drawing.SystemColors.Control
		Me.fraAuthenication.Controls.Add(Me.txtRetypePassword)
		Me.fraAuthenication.Controls.Add(Me.txtPassword)
		Me.fraAuthenication.Controls.Add(Me.txtSenderID)
		Me.fraAuthenication.Controls.Add(Me.Label15)
		Me.fraAuthenication.Controls.Add(Me.Label7)
		Me.fraAuthenication.Controls.Add(Me.Label8)
		Me.fraAuthenication.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraAuthenication.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraAuthenication.Location = New System.Drawing.Point(8, 8)
		Me.fraAuthenication.Name = "fraAuthenication"
		Me.fraAuthenication.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraAuthenication.Size = New System.Drawing.Size(273, 121)
		Me.fraAuthenication.TabIndex = 0
		Me.fraAuthenication.TabStop = False
		Me.fraAuthenication.Text = "ID Authentication"
		'
		'Label15
		'
		Me.Label15.BackColor = System.Drawing.SystemColors.Control
		Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label15.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label15.Location = New System.Drawing.Point(16, 80)
		Me.Label15.Name = "Label15"
		Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label15.Size = New System.Drawing.Size(113, 17)
		Me.Label15.TabIndex = 6
		Me.Label15.Text = "Retype Password"
		'
		'Label7
		'
		Me.Label7.BackColor = System.Drawing.SystemColors.Control
		Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label7.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label7.Location = New System.Drawing.Point(16, 56)
		Me.Label7.Name = "Label7"
		Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label7.Size = New System.Drawing.Size(65, 17)
		Me.Label7.TabIndex = 5
		Me.Label7.Text = "Password"
		'
		'Label8
		'
		Me.Label8.BackColor = System.Drawing.SystemColors.Control
		Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label8.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label8.Location = New System.Drawing.Point(16, 32)
		Me.Label8.Name = "Label8"
		Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label8.Size = New System.Drawing.Size(65, 17)
		Me.Label8.TabIndex = 4
		Me.Label8.Text = "User ID"
		'
		'mecTimeStamp
		'
		Me.mecTimeStamp.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mecTimeStamp.Location = New System.Drawing.Point(92, 188)
		Me.mecTimeStamp.Mask = "##/##/####"
		Me.mecTimeStamp.Name = "mecTimeStamp"
		Me.mecTimeStamp.Size = New System.Drawing.Size(84, 20)
		Me.mecTimeStamp.TabIndex = 46
		Me.mecTimeStamp.Tag = ""
		'
		'lblTimeStamp
		'
		Me.lblTimeStamp.BackColor = System.Drawing.SystemColors.Control
		Me.lblTimeStamp.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTimeStamp.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTimeStamp.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTimeStamp.Location = New System.Drawing.Point(21, 188)
		Me.lblTimeStamp.Name = "lblTimeStamp"
		Me.lblTimeStamp.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTimeStamp.Size = New System.Drawing.Size(65, 17)
		Me.lblTimeStamp.TabIndex = 45
		Me.lblTimeStamp.Text = "Time Stamp"
		'
		'frmP46Pension
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(291, 266)
		Me.Controls.Add(Me.mecTimeStamp)
		Me.Controls.Add(Me.lblTimeStamp)
		Me.Controls.Add(Me.Frame1)
		Me.Controls.Add(Me.cmdSubmit)
		Me.Controls.Add(Me.cmdSave)
		Me.Controls.Add(Me.cmdClose)
		Me.Controls.Add(Me.chkTestWebsite)
		Me.Controls.Add(Me.fraAuthenication)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.KeyPreview = True
		Me.Location = New System.Drawing.Point(4, 30)
		Me.Name = "frmP46Pension"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "P46 Pension"
		Me.Frame1.ResumeLayout(False)
		Me.Frame1.PerformLayout()
		Me.fraAuthenication.ResumeLayout(False)
		Me.fraAuthenication.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Public WithEvents mecTimeStamp As System.Windows.Forms.MaskedTextBox
	Public WithEvents lblTimeStamp As System.Windows.Forms.Label
#End Region 
End Class
