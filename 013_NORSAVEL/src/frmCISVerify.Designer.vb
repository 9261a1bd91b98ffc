<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCISVerify
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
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
	Public WithEvents txtSenderID As System.Windows.Forms.TextBox
	Public WithEvents txtPassword As System.Windows.Forms.TextBox
	Public WithEvents txtRetypePassword As System.Windows.Forms.TextBox
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label15 As System.Windows.Forms.Label
	Public WithEvents Frame3 As System.Windows.Forms.GroupBox
	Public WithEvents cmdTPVS As System.Windows.Forms.Button
	Public WithEvents cmdVSIPS As System.Windows.Forms.Button
	Public WithEvents cmdScheduleSubmission As System.Windows.Forms.Button
	Public WithEvents cmdPrint As System.Windows.Forms.Button
	Public WithEvents cmdTransmit As System.Windows.Forms.Button
	Public WithEvents _optAction_0 As System.Windows.Forms.RadioButton
	Public WithEvents _optAction_1 As System.Windows.Forms.RadioButton
	Public WithEvents fraAction As System.Windows.Forms.GroupBox
	Public WithEvents cmdClose As System.Windows.Forms.Button
	Public WithEvents cmdBuildXML As System.Windows.Forms.Button
	Public WithEvents lstCompany As System.Windows.Forms.ListBox
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents fraCompany As System.Windows.Forms.GroupBox
	Public WithEvents Label2 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	Public WithEvents optAction As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.cmdTPVS = New System.Windows.Forms.Button
		Me.cmdVSIPS = New System.Windows.Forms.Button
		Me.cmdScheduleSubmission = New System.Windows.Forms.Button
		Me.cmdPrint = New System.Windows.Forms.Button
		Me.cmdTransmit = New System.Windows.Forms.Button
		Me.cmdClose = New System.Windows.Forms.Button
		Me.cmdBuildXML = New System.Windows.Forms.Button
		Me.Frame3 = New System.Windows.Forms.GroupBox
		Me.txtSenderID = New System.Windows.Forms.TextBox
		Me.txtPassword = New System.Windows.Forms.TextBox
		Me.txtRetypePassword = New System.Windows.Forms.TextBox
		Me.Label5 = New System.Windows.Forms.Label
		Me.Label4 = New System.Windows.Forms.Label
		Me.Label15 = New System.Windows.Forms.Label
		Me.fraAction = New System.Windows.Forms.GroupBox
		Me._optAction_0 = New System.Windows.Forms.RadioButton
		Me._optAction_1 = New System.Windows.Forms.RadioButton
		Me.fraCompany = New System.Windows.Forms.GroupBox
		Me.lstCompany = New System.Windows.Forms.ListBox
		Me.Label3 = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.optAction = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(components)
		Me.Frame3.SuspendLayout()
		Me.fraAction.SuspendLayout()
		Me.fraCompany.SuspendLayout()
		CType(Me.optAction, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'cmdTPVS
		'
		Me.cmdTPVS.BackColor = System.Drawing.SystemColors.Control
		Me.cmdTPVS.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdTPVS.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdTPVS.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdTPVS.Location = New System.Drawing.Point(12, 400)
		Me.cmdTPVS.Name = "cmdTPVS"
		Me.cmdTPVS.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdTPVS.Size = New System.Drawing.Size(60, 25)
		Me.cmdTPVS.TabIndex = 18
		Me.cmdTPVS.Text = "&TPVS"
		Me.ToolTip1.SetToolTip(Me.cmdTPVS, "Transmit XML to TPVS")
		Me.cmdTPVS.UseVisualStyleBackColor = False
		'
		'cmdVSIPS
		'
		Me.cmdVSIPS.BackColor = System.Drawing.SystemColors.Control
		Me.cmdVSIPS.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdVSIPS.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdVSIPS.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdVSIPS.Location = New System.Drawing.Point(12, 376)
		Me.cmdVSIPS.Name = "cmdVSIPS"
		Me.cmdVSIPS.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdVSIPS.Size = New System.Drawing.Size(60, 25)
		Me.cmdVSIPS.TabIndex = 17
		Me.cmdVSIPS.Text = "&VSIPS"
		Me.ToolTip1.SetToolTip(Me.cmdVSIPS, "Transmit XML to VSIPS")
		Me.cmdVSIPS.UseVisualStyleBackColor = False
		'
		'cmdScheduleSubmission
		'
		Me.cmdScheduleSubmission.BackColor = System.Drawing.SystemColors.Control
		Me.cmdScheduleSubmission.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdScheduleSubmission.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdScheduleSubmission.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdScheduleSubmission.Location = New System.Drawing.Point(91, 384)
		Me.cmdScheduleSubmission.Name = "cmdScheduleSubmission"
		Me.cmdScheduleSubmission.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdScheduleSubmission.Size = New System.Drawing.Size(95, 41)
		Me.cmdScheduleSubmission.TabIndex = 16
		Me.cmdScheduleSubmission.Text = "&Schedule this Submission"
		Me.ToolTip1.SetToolTip(Me.cmdScheduleSubmission, "Save this company submission for later submission")
		Me.cmdScheduleSubmission.UseVisualStyleBackColor = False
		'
		'cmdPrint
		'
		Me.cmdPrint.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPrint.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdPrint.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdPrint.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPrint.Location = New System.Drawing.Point(192, 384)
		Me.cmdPrint.Name = "cmdPrint"
		Me.cmdPrint.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdPrint.Size = New System.Drawing.Size(82, 41)
		Me.cmdPrint.TabIndex = 15
		Me.cmdPrint.Text = "&Print"
		Me.ToolTip1.SetToolTip(Me.cmdPrint, "Print P35 Declarations and Checklist")
		Me.cmdPrint.UseVisualStyleBackColor = False
		'
		'cmdTransmit
		'
		Me.cmdTransmit.BackColor = System.Drawing.SystemColors.Control
		Me.cmdTransmit.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdTransmit.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdTransmit.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdTransmit.Location = New System.Drawing.Point(280, 384)
		Me.cmdTransmit.Name = "cmdTransmit"
		Me.cmdTransmit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdTransmit.Size = New System.Drawing.Size(82, 41)
		Me.cmdTransmit.TabIndex = 14
		Me.cmdTransmit.Text = "Transmit &Live"
		Me.ToolTip1.SetToolTip(Me.cmdTransmit, "Transmit XML")
		Me.cmdTransmit.UseVisualStyleBackColor = False
		'
		'cmdClose
		'
		Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
		Me.cmdClose.CausesValidation = False
		Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdClose.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdClose.Location = New System.Drawing.Point(456, 384)
		Me.cmdClose.Name = "cmdClose"
		Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdClose.Size = New System.Drawing.Size(82, 41)
		Me.cmdClose.TabIndex = 8
		Me.cmdClose.Text = "C&lose"
		Me.ToolTip1.SetToolTip(Me.cmdClose, "Close the form")
		Me.cmdClose.UseVisualStyleBackColor = False
		'
		'cmdBuildXML
		'
		Me.cmdBuildXML.BackColor = System.Drawing.SystemColors.Control
		Me.cmdBuildXML.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdBuildXML.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdBuildXML.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdBuildXML.Location = New System.Drawing.Point(368, 384)
		Me.cmdBuildXML.Name = "cmdBuildXML"
		Me.cmdBuildXML.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdBuildXML.Size = New System.Drawing.Size(82, 41)
		Me.cmdBuildXML.TabIndex = 7
		Me.cmdBuildXML.Text = "&Build XML"
		Me.ToolTip1.SetToolTip(Me.cmdBuildXML, "Build XML submisison file for later submission")
		Me.cmdBuildXML.UseVisualStyleBackColor = False
		'
		'Frame3
		'
		Me.Frame3.BackColor = System.Drawing.SystemColors.Control
		Me.Frame3.Controls.Add(Me.txtSenderID)
		Me.Frame3.Controls.Add(Me.txtPassword)
		Me.Frame3.Controls.Add(Me.txtRetypePassword)
		Me.Frame3.Controls.Add(Me.Label5)
		Me.Frame3.Controls.Add(Me.Label4)
		Me.Frame3.Controls.Add(Me.Label15)
		Me.Frame3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame3.Location = New System.Drawing.Point(384, 184)
		Me.Frame3.Name = "Frame3"
		Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame3.Size = New System.Drawing.Size(153, 161)
		Me.Frame3.TabIndex = 20
		Me.Frame3.TabStop = False
		Me.Frame3.Text = "ID Authentication"
		'
		'txtSenderID
		'
		Me.txtSenderID.AcceptsReturn = True
		Me.txtSenderID.BackColor = System.Drawing.SystemColors.Window
		Me.txtSenderID.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtSenderID.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtSenderID.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtSenderID.Location = New System.Drawing.Point(8, 40)
		Me.txtSenderID.MaxLength = 0
		Me.txtSenderID.Name = "txtSenderID"
		Me.txtSenderID.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtSenderID.Size = New System.Drawing.Size(129, 20)
		Me.txtSenderID.TabIndex = 23
		'
		'txtPassword
		'
		Me.txtPassword.AcceptsReturn = True
		Me.txtPassword.BackColor = System.Drawing.SystemColors.Window
		Me.txtPassword.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPassword.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtPassword.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPassword.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.txtPassword.Location = New System.Drawing.Point(8, 80)
		Me.txtPassword.MaxLength = 12
		Me.txtPassword.Name = "txtPassword"
		Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
		Me.txtPassword.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPassword.Size = New System.Drawing.Size(129, 20)
		Me.txtPassword.TabIndex = 22
		'
		'txtRetypePassword
		'
		Me.txtRetypePassword.AcceptsReturn = True
		Me.txtRetypePassword.BackColor = System.Drawing.SystemColors.Window
		Me.txtRetypePassword.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtRetypePassword.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtRetypePassword.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtRetypePassword.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.txtRetypePassword.Location = New System.Drawing.Point(8, 128)
		Me.txtRetypePassword.MaxLength = 12
		Me.txtRetypePassword.Name = "txtRetypePassword"
		Me.txtRetypePassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
		Me.txtRetypePassword.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtRetypePassword.Size = New System.Drawing.Size(129, 20)
		Me.txtRetypePassword.TabIndex = 21
		'
		'Label5
		'
		Me.Label5.BackColor = System.Drawing.SystemColors.Control
		Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label5.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(8, 24)
		Me.Label5.Name = "Label5"
		Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label5.Size = New System.Drawing.Size(65, 17)
		Me.Label5.TabIndex = 26
		Me.Label5.Text = "User ID"
		'
		'Label4
		'
		Me.Label4.BackColor = System.Drawing.SystemColors.Control
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(8, 64)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(65, 17)
		Me.Label4.TabIndex = 25
		Me.Label4.Text = "Password"
		'
		'Label15
		'
		Me.Label15.BackColor = System.Drawing.SystemColors.Control
		Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label15.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label15.Location = New System.Drawing.Point(8, 112)
		Me.Label15.Name = "Label15"
		Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label15.Size = New System.Drawing.Size(113, 17)
		Me.Label15.TabIndex = 24
		Me.Label15.Text = "Retype Password"
		'
		'fraAction
		'
		Me.fraAction.BackColor = System.Drawing.SystemColors.Control
		Me.fraAction.Controls.Add(Me._optAction_0)
		Me.fraAction.Controls.Add(Me._optAction_1)
		Me.fraAction.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraAction.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraAction.Location = New System.Drawing.Point(384, 64)
		Me.fraAction.Name = "fraAction"
		Me.fraAction.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraAction.Size = New System.Drawing.Size(153, 113)
		Me.fraAction.TabIndex = 11
		Me.fraAction.TabStop = False
		Me.fraAction.Text = "Action"
		'
		'_optAction_0
		'
		Me._optAction_0.BackColor = System.Drawing.SystemColors.Control
		Me._optAction_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._optAction_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optAction_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optAction.SetIndex(Me._optAction_0, CType(0, Short))
		Me._optAction_0.Location = New System.Drawing.Point(16, 24)
		Me._optAction_0.Name = "_optAction_0"
		Me._optAction_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optAction_0.Size = New System.Drawing.Size(81, 17)
		Me._optAction_0.TabIndex = 13
		Me._optAction_0.TabStop = True
		Me._optAction_0.Text = "Match"
		Me._optAction_0.UseVisualStyleBackColor = False
		'
		'_optAction_1
		'
		Me._optAction_1.BackColor = System.Drawing.SystemColors.Control
		Me._optAction_1.Checked = True
		Me._optAction_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._optAction_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optAction_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optAction.SetIndex(Me._optAction_1, CType(1, Short))
		Me._optAction_1.Location = New System.Drawing.Point(16, 64)
		Me._optAction_1.Name = "_optAction_1"
		Me._optAction_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optAction_1.Size = New System.Drawing.Size(81, 17)
		Me._optAction_1.TabIndex = 12
		Me._optAction_1.TabStop = True
		Me._optAction_1.Text = "Verify"
		Me._optAction_1.UseVisualStyleBackColor = False
		'
		'fraCompany
		'
		Me.fraCompany.BackColor = System.Drawing.SystemColors.Control
		Me.fraCompany.Controls.Add(Me.lstCompany)
		Me.fraCompany.Controls.Add(Me.Label3)
		Me.fraCompany.Controls.Add(Me.Label1)
		Me.fraCompany.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraCompany.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraCompany.Location = New System.Drawing.Point(8, 8)
		Me.fraCompany.Name = "fraCompany"
		Me.fraCompany.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraCompany.Size = New System.Drawing.Size(369, 369)
		Me.fraCompany.TabIndex = 0
		Me.fraCompany.TabStop = False
		'
		'lstCompany
		'
		Me.lstCompany.BackColor = System.Drawing.SystemColors.Window
		Me.lstCompany.Cursor = System.Windows.Forms.Cursors.Default
		Me.lstCompany.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lstCompany.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lstCompany.ItemHeight = 14
		Me.lstCompany.Location = New System.Drawing.Point(16, 32)
		Me.lstCompany.Name = "lstCompany"
		Me.lstCompany.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lstCompany.Size = New System.Drawing.Size(329, 298)
		Me.lstCompany.TabIndex = 9
		'
		'Label3
		'
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(8, 332)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(201, 24)
		Me.Label3.TabIndex = 19
		Me.Label3.Text = "Only select one company at a time."
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(16, 16)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(89, 17)
		Me.Label1.TabIndex = 6
		Me.Label1.Text = "Company Name"
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(384, 16)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(169, 41)
		Me.Label2.TabIndex = 10
		Me.Label2.Text = "These Xml files are sent by using schedule submission"
		'
		'frmCISVerify
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(550, 432)
		Me.Controls.Add(Me.Frame3)
		Me.Controls.Add(Me.cmdTPVS)
		Me.Controls.Add(Me.cmdVSIPS)
		Me.Controls.Add(Me.cmdScheduleSubmission)
		Me.Controls.Add(Me.cmdPrint)
		Me.Controls.Add(Me.cmdTransmit)
		Me.Controls.Add(Me.fraAction)
		Me.Controls.Add(Me.cmdClose)
		Me.Controls.Add(Me.cmdBuildXML)
		Me.Controls.Add(Me.fraCompany)
		Me.Controls.Add(Me.Label2)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.KeyPreview = True
		Me.Location = New System.Drawing.Point(3, 29)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmCISVerify"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Select Subcontractors for Submission"
		Me.Frame3.ResumeLayout(False)
		Me.Frame3.PerformLayout()
		Me.fraAction.ResumeLayout(False)
		Me.fraCompany.ResumeLayout(False)
		CType(Me.optAction, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
#End Region 
End Class
