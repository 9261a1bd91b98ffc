<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCISSubcontractorDetails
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
	Public WithEvents cboEmployee As System.Windows.Forms.ComboBox
	Public WithEvents cboStaffNumber As System.Windows.Forms.ComboBox
	Public WithEvents chkTestInLive As System.Windows.Forms.CheckBox
	Public WithEvents txtRetypePassword As System.Windows.Forms.TextBox
	Public WithEvents txtPassword As System.Windows.Forms.TextBox
	Public WithEvents txtSenderID As System.Windows.Forms.TextBox
	Public WithEvents Label15 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents fraID As System.Windows.Forms.GroupBox
	Public WithEvents _optAction_1 As System.Windows.Forms.RadioButton
	Public WithEvents _optAction_0 As System.Windows.Forms.RadioButton
	Public WithEvents fraAction As System.Windows.Forms.GroupBox
	Public WithEvents cmdTransmit As System.Windows.Forms.Button
	Public WithEvents cmdTPVS As System.Windows.Forms.Button
	Public WithEvents cmdFilePreview As System.Windows.Forms.Button
	Public WithEvents cmdVSIPS As System.Windows.Forms.Button
	Public WithEvents cmdPrint As System.Windows.Forms.Button
	Public WithEvents cmdScheduleSubmission As System.Windows.Forms.Button
	Public WithEvents cmdSave As System.Windows.Forms.Button
	Public WithEvents cmdUndo As System.Windows.Forms.Button
	Public WithEvents txtPartnershipUTR As System.Windows.Forms.TextBox
	Public WithEvents txtPartnershipName As System.Windows.Forms.TextBox
	Public WithEvents lblPUTR As System.Windows.Forms.Label
	Public WithEvents lblPName As System.Windows.Forms.Label
	Public WithEvents fraPartnership As System.Windows.Forms.GroupBox
	Public WithEvents txtVerificationNo As System.Windows.Forms.TextBox
	Public WithEvents txtCompanyRegistration As System.Windows.Forms.TextBox
	Public WithEvents txtSubcontractorUTR As System.Windows.Forms.TextBox
	Public WithEvents txtTradingName As System.Windows.Forms.TextBox
	Public WithEvents lblVNum As System.Windows.Forms.Label
	Public WithEvents lblCompReg As System.Windows.Forms.Label
	Public WithEvents lblSUTR As System.Windows.Forms.Label
	Public WithEvents lblTradingName As System.Windows.Forms.Label
	Public WithEvents fraInfo As System.Windows.Forms.GroupBox
	Public WithEvents fraBusinessType As System.Windows.Forms.GroupBox
	Public WithEvents cmdClose As System.Windows.Forms.Button
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents optAction As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	Public WithEvents optBusinessType As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.chkTestInLive = New System.Windows.Forms.CheckBox
		Me.cmdTransmit = New System.Windows.Forms.Button
		Me.cmdTPVS = New System.Windows.Forms.Button
		Me.cmdFilePreview = New System.Windows.Forms.Button
		Me.cmdVSIPS = New System.Windows.Forms.Button
		Me.cmdPrint = New System.Windows.Forms.Button
		Me.cmdScheduleSubmission = New System.Windows.Forms.Button
		Me.cmdSave = New System.Windows.Forms.Button
		Me.cboEmployee = New System.Windows.Forms.ComboBox
		Me.cboStaffNumber = New System.Windows.Forms.ComboBox
		Me.fraID = New System.Windows.Forms.GroupBox
		Me.txtRetypePassword = New System.Windows.Forms.TextBox
		Me.txtPassword = New System.Windows.Forms.TextBox
		Me.txtSenderID = New System.Windows.Forms.TextBox
		Me.Label15 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.fraAction = New System.Windows.Forms.GroupBox
		Me._optAction_1 = New System.Windows.Forms.RadioButton
		Me._optAction_0 = New System.Windows.Forms.RadioButton
		Me.cmdUndo = New System.Windows.Forms.Button
		Me.fraPartnership = New System.Windows.Forms.GroupBox
		Me.txtPartnershipUTR = New System.Windows.Forms.TextBox
		Me.txtPartnershipName = New System.Windows.Forms.TextBox
		Me.lblPUTR = New System.Windows.Forms.Label
		Me.lblPName = New System.Windows.Forms.Label
		Me.fraInfo = New System.Windows.Forms.GroupBox
		Me.txtVATNo = New System.Windows.Forms.TextBox
		Me._lblBilling_1 = New System.Windows.Forms.Label
		Me.txtVerificationNo = New System.Windows.Forms.TextBox
		Me.txtCompanyRegistration = New System.Windows.Forms.TextBox
		Me.txtSubcontractorUTR = New System.Windows.Forms.TextBox
		Me.txtTradingName = New System.Windows.Forms.TextBox
		Me.lblVNum = New System.Windows.Forms.Label
		Me.lblCompReg = New System.Windows.Forms.Label
		Me.lblSUTR = New System.Windows.Forms.Label
		Me.lblTradingName = New System.Windows.Forms.Label
		Me.fraBusinessType = New System.Windows.Forms.GroupBox
		Me._optBusinessType_4 = New System.Windows.Forms.RadioButton
		Me._optBusinessType_3 = New System.Windows.Forms.RadioButton
		Me._optBusinessType_2 = New System.Windows.Forms.RadioButton
		Me._optBusinessType_1 = New System.Windows.Forms.RadioButton
		Me._optBusinessType_0 = New System.Windows.Forms.RadioButton
		Me.cmdClose = New System.Windows.Forms.Button
		Me.Label8 = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me.optAction = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
		Me.optBusinessType = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
		Me.fraID.SuspendLayout()
		Me.fraAction.SuspendLayout()
		Me.fraPartnership.SuspendLayout()
		Me.fraInfo.SuspendLayout()
		Me.fraBusinessType.SuspendLayout()
		CType(Me.optAction, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.optBusinessType, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'chkTestInLive
		'
		Me.chkTestInLive.BackColor = System.Drawing.SystemColors.Control
		Me.chkTestInLive.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkTestInLive.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkTestInLive.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkTestInLive.Location = New System.Drawing.Point(160, 88)
		Me.chkTestInLive.Name = "chkTestInLive"
		Me.chkTestInLive.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkTestInLive.Size = New System.Drawing.Size(73, 29)
		Me.chkTestInLive.TabIndex = 15
		Me.chkTestInLive.Text = "Test In Live"
		Me.ToolTip1.SetToolTip(Me.chkTestInLive, "Set Test-In-Live flag")
		Me.chkTestInLive.UseVisualStyleBackColor = False
		'
		'cmdTransmit
		'
		Me.cmdTransmit.BackColor = System.Drawing.SystemColors.Control
		Me.cmdTransmit.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdTransmit.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdTransmit.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdTransmit.Location = New System.Drawing.Point(285, 344)
		Me.cmdTransmit.Name = "cmdTransmit"
		Me.cmdTransmit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdTransmit.Size = New System.Drawing.Size(60, 41)
		Me.cmdTransmit.TabIndex = 21
		Me.cmdTransmit.Text = "Transmit &Live"
		Me.ToolTip1.SetToolTip(Me.cmdTransmit, "Transmit XML")
		Me.cmdTransmit.UseVisualStyleBackColor = False
		'
		'cmdTPVS
		'
		Me.cmdTPVS.BackColor = System.Drawing.SystemColors.Control
		Me.cmdTPVS.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdTPVS.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdTPVS.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdTPVS.Location = New System.Drawing.Point(8, 367)
		Me.cmdTPVS.Name = "cmdTPVS"
		Me.cmdTPVS.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdTPVS.Size = New System.Drawing.Size(60, 25)
		Me.cmdTPVS.TabIndex = 17
		Me.cmdTPVS.Text = "&TPVS"
		Me.ToolTip1.SetToolTip(Me.cmdTPVS, "Transmit XML to TPVS")
		Me.cmdTPVS.UseVisualStyleBackColor = False
		'
		'cmdFilePreview
		'
		Me.cmdFilePreview.BackColor = System.Drawing.SystemColors.Control
		Me.cmdFilePreview.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdFilePreview.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdFilePreview.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdFilePreview.Location = New System.Drawing.Point(221, 344)
		Me.cmdFilePreview.Name = "cmdFilePreview"
		Me.cmdFilePreview.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdFilePreview.Size = New System.Drawing.Size(60, 41)
		Me.cmdFilePreview.TabIndex = 20
		Me.cmdFilePreview.Text = "&Build XML"
		Me.ToolTip1.SetToolTip(Me.cmdFilePreview, "Build XML file")
		Me.cmdFilePreview.UseVisualStyleBackColor = False
		'
		'cmdVSIPS
		'
		Me.cmdVSIPS.BackColor = System.Drawing.SystemColors.Control
		Me.cmdVSIPS.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdVSIPS.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdVSIPS.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdVSIPS.Location = New System.Drawing.Point(8, 343)
		Me.cmdVSIPS.Name = "cmdVSIPS"
		Me.cmdVSIPS.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdVSIPS.Size = New System.Drawing.Size(60, 25)
		Me.cmdVSIPS.TabIndex = 16
		Me.cmdVSIPS.Text = "&VSIPS"
		Me.ToolTip1.SetToolTip(Me.cmdVSIPS, "Transmit XML to VSIPS")
		Me.cmdVSIPS.UseVisualStyleBackColor = False
		'
		'cmdPrint
		'
		Me.cmdPrint.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPrint.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdPrint.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdPrint.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPrint.Location = New System.Drawing.Point(157, 344)
		Me.cmdPrint.Name = "cmdPrint"
		Me.cmdPrint.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdPrint.Size = New System.Drawing.Size(60, 41)
		Me.cmdPrint.TabIndex = 19
		Me.cmdPrint.Text = "&Print"
		Me.ToolTip1.SetToolTip(Me.cmdPrint, "Print P35 Declarations and Checklist")
		Me.cmdPrint.UseVisualStyleBackColor = False
		'
		'cmdScheduleSubmission
		'
		Me.cmdScheduleSubmission.BackColor = System.Drawing.SystemColors.Control
		Me.cmdScheduleSubmission.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdScheduleSubmission.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdScheduleSubmission.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdScheduleSubmission.Location = New System.Drawing.Point(71, 344)
		Me.cmdScheduleSubmission.Name = "cmdScheduleSubmission"
		Me.cmdScheduleSubmission.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdScheduleSubmission.Size = New System.Drawing.Size(82, 41)
		Me.cmdScheduleSubmission.TabIndex = 18
		Me.cmdScheduleSubmission.Text = "&Schedule this Submission"
		Me.ToolTip1.SetToolTip(Me.cmdScheduleSubmission, "Save this company submission for later submission")
		Me.cmdScheduleSubmission.UseVisualStyleBackColor = False
		'
		'cmdSave
		'
		Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdSave.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSave.Location = New System.Drawing.Point(495, 344)
		Me.cmdSave.Name = "cmdSave"
		Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdSave.Size = New System.Drawing.Size(65, 41)
		Me.cmdSave.TabIndex = 24
		Me.cmdSave.Text = "&Save"
		Me.ToolTip1.SetToolTip(Me.cmdSave, "Save all changes")
		Me.cmdSave.UseVisualStyleBackColor = False
		'
		'cboEmployee
		'
		Me.cboEmployee.BackColor = System.Drawing.SystemColors.Window
		Me.cboEmployee.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboEmployee.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboEmployee.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboEmployee.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboEmployee.Location = New System.Drawing.Point(120, 8)
		Me.cboEmployee.Name = "cboEmployee"
		Me.cboEmployee.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboEmployee.Size = New System.Drawing.Size(214, 22)
		Me.cboEmployee.TabIndex = 41
		'
		'cboStaffNumber
		'
		Me.cboStaffNumber.BackColor = System.Drawing.SystemColors.Window
		Me.cboStaffNumber.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboStaffNumber.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboStaffNumber.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboStaffNumber.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboStaffNumber.Location = New System.Drawing.Point(416, 8)
		Me.cboStaffNumber.Name = "cboStaffNumber"
		Me.cboStaffNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboStaffNumber.Size = New System.Drawing.Size(133, 22)
		Me.cboStaffNumber.TabIndex = 40
		'
		'fraID
		'
		Me.fraID.BackColor = System.Drawing.SystemColors.Control
		Me.fraID.Controls.Add(Me.chkTestInLive)
		Me.fraID.Controls.Add(Me.txtRetypePassword)
		Me.fraID.Controls.Add(Me.txtPassword)
		Me.fraID.Controls.Add(Me.txtSenderID)
		Me.fraID.Controls.Add(Me.Label15)
		Me.fraID.Controls.Add(Me.Label2)
		Me.fraID.Controls.Add(Me.Label1)
		Me.fraID.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraID.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraID.Location = New System.Drawing.Point(320, 168)
		Me.fraID.Name = "fraID"
		Me.fraID.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraID.Size = New System.Drawing.Size(241, 169)
		Me.fraID.TabIndex = 35
		Me.fraID.TabStop = False
		Me.fraID.Text = "ID Authentication"
		'
		'txtRetypePassword
		'
		Me.txtRetypePassword.AcceptsReturn = True
		Me.txtRetypePassword.BackColor = System.Drawing.SystemColors.Window
		Me.txtRetypePassword.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtRetypePassword.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtRetypePassword.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtRetypePassword.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.txtRetypePassword.Location = New System.Drawing.Point(16, 128)
		Me.txtRetypePassword.MaxLength = 12
		Me.txtRetypePassword.Name = "txtRetypePassword"
		Me.txtRetypePassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
		Me.txtRetypePassword.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtRetypePassword.Size = New System.Drawing.Size(129, 20)
		Me.txtRetypePassword.TabIndex = 14
		'
		'txtPassword
		'
		Me.txtPassword.AcceptsReturn = True
		Me.txtPassword.BackColor = System.Drawing.SystemColors.Window
		Me.txtPassword.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPassword.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtPassword.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPassword.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.txtPassword.Location = New System.Drawing.Point(16, 80)
		Me.txtPassword.MaxLength = 12
		Me.txtPassword.Name = "txtPassword"
		Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
		Me.txtPassword.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPassword.Size = New System.Drawing.Size(129, 20)
		Me.txtPassword.TabIndex = 13
		'
		'txtSenderID
		'
		Me.txtSenderID.AcceptsReturn = True
		Me.txtSenderID.BackColor = System.Drawing.SystemColors.Window
		Me.txtSenderID.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtSenderID.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtSenderID.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtSenderID.Location = New System.Drawing.Point(16, 40)
		Me.txtSenderID.MaxLength = 0
		Me.txtSenderID.Name = "txtSenderID"
		Me.txtSenderID.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtSenderID.Size = New System.Drawing.Size(129, 20)
		Me.txtSenderID.TabIndex = 12
		'
		'Label15
		'
		Me.Label15.BackColor = System.Drawing.SystemColors.Control
		Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label15.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label15.Location = New System.Drawing.Point(16, 112)
		Me.Label15.Name = "Label15"
		Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label15.Size = New System.Drawing.Size(113, 17)
		Me.Label15.TabIndex = 38
		Me.Label15.Text = "Retype Password"
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(16, 64)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(65, 17)
		Me.Label2.TabIndex = 37
		Me.Label2.Text = "Password"
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(16, 24)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(65, 17)
		Me.Label1.TabIndex = 36
		Me.Label1.Text = "User ID"
		'
		'fraAction
		'
		Me.fraAction.BackColor = System.Drawing.SystemColors.Control
		Me.fraAction.Controls.Add(Me._optAction_1)
		Me.fraAction.Controls.Add(Me._optAction_0)
		Me.fraAction.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraAction.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraAction.Location = New System.Drawing.Point(320, 96)
		Me.fraAction.Name = "fraAction"
		Me.fraAction.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraAction.Size = New System.Drawing.Size(241, 65)
		Me.fraAction.TabIndex = 34
		Me.fraAction.TabStop = False
		Me.fraAction.Text = "Action"
		'
		'_optAction_1
		'
		Me._optAction_1.BackColor = System.Drawing.SystemColors.Control
		Me._optAction_1.Checked = True
		Me._optAction_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._optAction_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optAction_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optAction.SetIndex(Me._optAction_1, CType(1, Short))
		Me._optAction_1.Location = New System.Drawing.Point(16, 40)
		Me._optAction_1.Name = "_optAction_1"
		Me._optAction_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optAction_1.Size = New System.Drawing.Size(81, 17)
		Me._optAction_1.TabIndex = 11
		Me._optAction_1.TabStop = True
		Me._optAction_1.Text = "Verify"
		Me._optAction_1.UseVisualStyleBackColor = False
		'
		'_optAction_0
		'
		Me._optAction_0.BackColor = System.Drawing.SystemColors.Control
		Me._optAction_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._optAction_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optAction_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optAction.SetIndex(Me._optAction_0, CType(0, Short))
		Me._optAction_0.Location = New System.Drawing.Point(16, 16)
		Me._optAction_0.Name = "_optAction_0"
		Me._optAction_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optAction_0.Size = New System.Drawing.Size(81, 17)
		Me._optAction_0.TabIndex = 10
		Me._optAction_0.TabStop = True
		Me._optAction_0.Text = "Match"
		Me._optAction_0.UseVisualStyleBackColor = False
		'
		'cmdUndo
		'
		Me.cmdUndo.BackColor = System.Drawing.SystemColors.Control
		Me.cmdUndo.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdUndo.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdUndo.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdUndo.Location = New System.Drawing.Point(349, 344)
		Me.cmdUndo.Name = "cmdUndo"
		Me.cmdUndo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdUndo.Size = New System.Drawing.Size(65, 41)
		Me.cmdUndo.TabIndex = 22
		Me.cmdUndo.Text = "&Undo"
		Me.cmdUndo.UseVisualStyleBackColor = False
		'
		'fraPartnership
		'
		Me.fraPartnership.BackColor = System.Drawing.SystemColors.Control
		Me.fraPartnership.Controls.Add(Me.txtPartnershipUTR)
		Me.fraPartnership.Controls.Add(Me.txtPartnershipName)
		Me.fraPartnership.Controls.Add(Me.lblPUTR)
		Me.fraPartnership.Controls.Add(Me.lblPName)
		Me.fraPartnership.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraPartnership.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraPartnership.Location = New System.Drawing.Point(8, 253)
		Me.fraPartnership.Name = "fraPartnership"
		Me.fraPartnership.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraPartnership.Size = New System.Drawing.Size(305, 84)
		Me.fraPartnership.TabIndex = 28
		Me.fraPartnership.TabStop = False
		Me.fraPartnership.Text = "Partnership"
		'
		'txtPartnershipUTR
		'
		Me.txtPartnershipUTR.AcceptsReturn = True
		Me.txtPartnershipUTR.BackColor = System.Drawing.SystemColors.Window
		Me.txtPartnershipUTR.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPartnershipUTR.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtPartnershipUTR.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPartnershipUTR.Location = New System.Drawing.Point(144, 19)
		Me.txtPartnershipUTR.MaxLength = 10
		Me.txtPartnershipUTR.Name = "txtPartnershipUTR"
		Me.txtPartnershipUTR.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPartnershipUTR.Size = New System.Drawing.Size(121, 20)
		Me.txtPartnershipUTR.TabIndex = 8
		'
		'txtPartnershipName
		'
		Me.txtPartnershipName.AcceptsReturn = True
		Me.txtPartnershipName.BackColor = System.Drawing.SystemColors.Window
		Me.txtPartnershipName.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPartnershipName.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtPartnershipName.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPartnershipName.Location = New System.Drawing.Point(144, 50)
		Me.txtPartnershipName.MaxLength = 56
		Me.txtPartnershipName.Name = "txtPartnershipName"
		Me.txtPartnershipName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPartnershipName.Size = New System.Drawing.Size(121, 20)
		Me.txtPartnershipName.TabIndex = 9
		'
		'lblPUTR
		'
		Me.lblPUTR.BackColor = System.Drawing.SystemColors.Control
		Me.lblPUTR.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblPUTR.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblPUTR.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblPUTR.Location = New System.Drawing.Point(16, 19)
		Me.lblPUTR.Name = "lblPUTR"
		Me.lblPUTR.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblPUTR.Size = New System.Drawing.Size(129, 25)
		Me.lblPUTR.TabIndex = 30
		Me.lblPUTR.Text = "Partnership Unique Tax Reference (UTR)"
		'
		'lblPName
		'
		Me.lblPName.BackColor = System.Drawing.SystemColors.Control
		Me.lblPName.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblPName.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblPName.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblPName.Location = New System.Drawing.Point(16, 50)
		Me.lblPName.Name = "lblPName"
		Me.lblPName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblPName.Size = New System.Drawing.Size(129, 17)
		Me.lblPName.TabIndex = 29
		Me.lblPName.Text = "Partnership Name"
		'
		'fraInfo
		'
		Me.fraInfo.BackColor = System.Drawing.SystemColors.Control
		Me.fraInfo.Controls.Add(Me.txtVATNo)
		Me.fraInfo.Controls.Add(Me._lblBilling_1)
		Me.fraInfo.Controls.Add(Me.txtVerificationNo)
		Me.fraInfo.Controls.Add(Me.txtCompanyRegistration)
		Me.fraInfo.Controls.Add(Me.txtSubcontractorUTR)
		Me.fraInfo.Controls.Add(Me.txtTradingName)
		Me.fraInfo.Controls.Add(Me.lblVNum)
		Me.fraInfo.Controls.Add(Me.lblCompReg)
		Me.fraInfo.Controls.Add(Me.lblSUTR)
		Me.fraInfo.Controls.Add(Me.lblTradingName)
		Me.fraInfo.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraInfo.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraInfo.Location = New System.Drawing.Point(8, 88)
		Me.fraInfo.Name = "fraInfo"
		Me.fraInfo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraInfo.Size = New System.Drawing.Size(305, 159)
		Me.fraInfo.TabIndex = 26
		Me.fraInfo.TabStop = False
		'
		'txtVATNo
		'
		Me.txtVATNo.AcceptsReturn = True
		Me.txtVATNo.BackColor = System.Drawing.SystemColors.Window
		Me.txtVATNo.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtVATNo.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtVATNo.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtVATNo.Location = New System.Drawing.Point(144, 133)
		Me.txtVATNo.MaxLength = 12
		Me.txtVATNo.Name = "txtVATNo"
		Me.txtVATNo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtVATNo.Size = New System.Drawing.Size(145, 20)
		Me.txtVATNo.TabIndex = 8
		'
		'_lblBilling_1
		'
		Me._lblBilling_1.BackColor = System.Drawing.SystemColors.Control
		Me._lblBilling_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblBilling_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblBilling_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblBilling_1.Location = New System.Drawing.Point(8, 132)
		Me._lblBilling_1.Name = "_lblBilling_1"
		Me._lblBilling_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblBilling_1.Size = New System.Drawing.Size(81, 21)
		Me._lblBilling_1.TabIndex = 2021
		Me._lblBilling_1.Text = "VAT Number"
		'
		'txtVerificationNo
		'
		Me.txtVerificationNo.AcceptsReturn = True
		Me.txtVerificationNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.txtVerificationNo.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtVerificationNo.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtVerificationNo.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtVerificationNo.Location = New System.Drawing.Point(144, 16)
		Me.txtVerificationNo.MaxLength = 56
		Me.txtVerificationNo.Name = "txtVerificationNo"
		Me.txtVerificationNo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtVerificationNo.Size = New System.Drawing.Size(145, 20)
		Me.txtVerificationNo.TabIndex = 4
		'
		'txtCompanyRegistration
		'
		Me.txtCompanyRegistration.AcceptsReturn = True
		Me.txtCompanyRegistration.BackColor = System.Drawing.SystemColors.Window
		Me.txtCompanyRegistration.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtCompanyRegistration.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtCompanyRegistration.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtCompanyRegistration.Location = New System.Drawing.Point(144, 104)
		Me.txtCompanyRegistration.MaxLength = 8
		Me.txtCompanyRegistration.Name = "txtCompanyRegistration"
		Me.txtCompanyRegistration.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtCompanyRegistration.Size = New System.Drawing.Size(145, 20)
		Me.txtCompanyRegistration.TabIndex = 7
		'
		'txtSubcontractorUTR
		'
		Me.txtSubcontractorUTR.AcceptsReturn = True
		Me.txtSubcontractorUTR.BackColor = System.Drawing.SystemColors.Window
		Me.txtSubcontractorUTR.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtSubcontractorUTR.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtSubcontractorUTR.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtSubcontractorUTR.Location = New System.Drawing.Point(144, 72)
		Me.txtSubcontractorUTR.MaxLength = 10
		Me.txtSubcontractorUTR.Name = "txtSubcontractorUTR"
		Me.txtSubcontractorUTR.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtSubcontractorUTR.Size = New System.Drawing.Size(145, 20)
		Me.txtSubcontractorUTR.TabIndex = 6
		'
		'txtTradingName
		'
		Me.txtTradingName.AcceptsReturn = True
		Me.txtTradingName.BackColor = System.Drawing.SystemColors.Window
		Me.txtTradingName.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtTradingName.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtTradingName.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtTradingName.Location = New System.Drawing.Point(144, 40)
		Me.txtTradingName.MaxLength = 56
		Me.txtTradingName.Name = "txtTradingName"
		Me.txtTradingName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtTradingName.Size = New System.Drawing.Size(145, 20)
		Me.txtTradingName.TabIndex = 5
		'
		'lblVNum
		'
		Me.lblVNum.BackColor = System.Drawing.SystemColors.Control
		Me.lblVNum.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblVNum.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblVNum.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblVNum.Location = New System.Drawing.Point(8, 16)
		Me.lblVNum.Name = "lblVNum"
		Me.lblVNum.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblVNum.Size = New System.Drawing.Size(193, 17)
		Me.lblVNum.TabIndex = 33
		Me.lblVNum.Text = "Verification Number"
		'
		'lblCompReg
		'
		Me.lblCompReg.BackColor = System.Drawing.SystemColors.Control
		Me.lblCompReg.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblCompReg.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCompReg.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblCompReg.Location = New System.Drawing.Point(8, 104)
		Me.lblCompReg.Name = "lblCompReg"
		Me.lblCompReg.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCompReg.Size = New System.Drawing.Size(145, 17)
		Me.lblCompReg.TabIndex = 32
		Me.lblCompReg.Text = "Company Registration No."
		'
		'lblSUTR
		'
		Me.lblSUTR.BackColor = System.Drawing.SystemColors.Control
		Me.lblSUTR.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblSUTR.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblSUTR.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblSUTR.Location = New System.Drawing.Point(8, 72)
		Me.lblSUTR.Name = "lblSUTR"
		Me.lblSUTR.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblSUTR.Size = New System.Drawing.Size(145, 25)
		Me.lblSUTR.TabIndex = 31
		Me.lblSUTR.Text = "Subcontractor Unique Tax Reference (UTR)"
		'
		'lblTradingName
		'
		Me.lblTradingName.BackColor = System.Drawing.SystemColors.Control
		Me.lblTradingName.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTradingName.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTradingName.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTradingName.Location = New System.Drawing.Point(8, 40)
		Me.lblTradingName.Name = "lblTradingName"
		Me.lblTradingName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTradingName.Size = New System.Drawing.Size(97, 33)
		Me.lblTradingName.TabIndex = 27
		Me.lblTradingName.Text = "Trading Name or Company Name"
		'
		'fraBusinessType
		'
		Me.fraBusinessType.BackColor = System.Drawing.SystemColors.Control
		Me.fraBusinessType.Controls.Add(Me._optBusinessType_4)
		Me.fraBusinessType.Controls.Add(Me._optBusinessType_3)
		Me.fraBusinessType.Controls.Add(Me._optBusinessType_2)
		Me.fraBusinessType.Controls.Add(Me._optBusinessType_1)
		Me.fraBusinessType.Controls.Add(Me._optBusinessType_0)
		Me.fraBusinessType.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraBusinessType.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraBusinessType.Location = New System.Drawing.Point(8, 40)
		Me.fraBusinessType.Name = "fraBusinessType"
		Me.fraBusinessType.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraBusinessType.Size = New System.Drawing.Size(553, 41)
		Me.fraBusinessType.TabIndex = 25
		Me.fraBusinessType.TabStop = False
		Me.fraBusinessType.Text = "Business type"
		'
		'_optBusinessType_4
		'
		Me._optBusinessType_4.AutoSize = True
		Me._optBusinessType_4.Location = New System.Drawing.Point(408, 16)
		Me._optBusinessType_4.Name = "_optBusinessType_4"
		Me._optBusinessType_4.Size = New System.Drawing.Size(106, 18)
		Me._optBusinessType_4.TabIndex = 4
		Me._optBusinessType_4.TabStop = True
		Me._optBusinessType_4.Text = "Limited Company"
		Me._optBusinessType_4.UseVisualStyleBackColor = True
		'
		'_optBusinessType_3
		'
		Me._optBusinessType_3.AutoSize = True
		Me._optBusinessType_3.Location = New System.Drawing.Point(312, 16)
		Me._optBusinessType_3.Name = "_optBusinessType_3"
		Me._optBusinessType_3.Size = New System.Drawing.Size(70, 18)
		Me._optBusinessType_3.TabIndex = 3
		Me._optBusinessType_3.TabStop = True
		Me._optBusinessType_3.Text = "Company"
		Me._optBusinessType_3.UseVisualStyleBackColor = True
		'
		'_optBusinessType_2
		'
		Me._optBusinessType_2.AutoSize = True
		Me._optBusinessType_2.Location = New System.Drawing.Point(223, 16)
		Me._optBusinessType_2.Name = "_optBusinessType_2"
		Me._optBusinessType_2.Size = New System.Drawing.Size(50, 18)
		Me._optBusinessType_2.TabIndex = 2
		Me._optBusinessType_2.TabStop = True
		Me._optBusinessType_2.Text = "Trust"
		Me._optBusinessType_2.UseVisualStyleBackColor = True
		'
		'_optBusinessType_1
		'
		Me._optBusinessType_1.AutoSize = True
		Me._optBusinessType_1.Location = New System.Drawing.Point(121, 16)
		Me._optBusinessType_1.Name = "_optBusinessType_1"
		Me._optBusinessType_1.Size = New System.Drawing.Size(80, 18)
		Me._optBusinessType_1.TabIndex = 1
		Me._optBusinessType_1.TabStop = True
		Me._optBusinessType_1.Text = "Partnership"
		Me._optBusinessType_1.UseVisualStyleBackColor = True
		'
		'_optBusinessType_0
		'
		Me._optBusinessType_0.AutoSize = True
		Me._optBusinessType_0.Location = New System.Drawing.Point(24, 16)
		Me._optBusinessType_0.Name = "_optBusinessType_0"
		Me._optBusinessType_0.Size = New System.Drawing.Size(81, 18)
		Me._optBusinessType_0.TabIndex = 0
		Me._optBusinessType_0.TabStop = True
		Me._optBusinessType_0.Text = "Sole Trader"
		Me._optBusinessType_0.UseVisualStyleBackColor = True
		'
		'cmdClose
		'
		Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
		Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdClose.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdClose.Location = New System.Drawing.Point(418, 344)
		Me.cmdClose.Name = "cmdClose"
		Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdClose.Size = New System.Drawing.Size(73, 41)
		Me.cmdClose.TabIndex = 23
		Me.cmdClose.Text = "&Close"
		Me.cmdClose.UseVisualStyleBackColor = False
		'
		'Label8
		'
		Me.Label8.BackColor = System.Drawing.SystemColors.Control
		Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label8.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label8.Location = New System.Drawing.Point(352, 8)
		Me.Label8.Name = "Label8"
		Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label8.Size = New System.Drawing.Size(49, 17)
		Me.Label8.TabIndex = 42
		Me.Label8.Text = "Staff No."
		'
		'Label3
		'
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(8, 8)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(105, 17)
		Me.Label3.TabIndex = 39
		Me.Label3.Text = "Select Employee"
		'
		'frmCISSubcontractorDetails
		'
		Me.AcceptButton = Me.cmdSave
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(574, 395)
		Me.Controls.Add(Me.cboEmployee)
		Me.Controls.Add(Me.cboStaffNumber)
		Me.Controls.Add(Me.fraID)
		Me.Controls.Add(Me.fraAction)
		Me.Controls.Add(Me.cmdTransmit)
		Me.Controls.Add(Me.cmdTPVS)
		Me.Controls.Add(Me.cmdFilePreview)
		Me.Controls.Add(Me.cmdVSIPS)
		Me.Controls.Add(Me.cmdPrint)
		Me.Controls.Add(Me.cmdScheduleSubmission)
		Me.Controls.Add(Me.cmdSave)
		Me.Controls.Add(Me.cmdUndo)
		Me.Controls.Add(Me.fraPartnership)
		Me.Controls.Add(Me.fraInfo)
		Me.Controls.Add(Me.fraBusinessType)
		Me.Controls.Add(Me.cmdClose)
		Me.Controls.Add(Me.Label8)
		Me.Controls.Add(Me.Label3)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.KeyPreview = True
		Me.Location = New System.Drawing.Point(3, 22)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmCISSubcontractorDetails"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "CIS Subcontractor Details"
		Me.fraID.ResumeLayout(False)
		Me.fraID.PerformLayout()
		Me.fraAction.ResumeLayout(False)
		Me.fraPartnership.ResumeLayout(False)
		Me.fraPartnership.PerformLayout()
		Me.fraInfo.ResumeLayout(False)
		Me.fraInfo.PerformLayout()
		Me.fraBusinessType.ResumeLayout(False)
		Me.fraBusinessType.PerformLayout()
		CType(Me.optAction, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.optBusinessType, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents _optBusinessType_3 As System.Windows.Forms.RadioButton
	Friend WithEvents _optBusinessType_2 As System.Windows.Forms.RadioButton
	Friend WithEvents _optBusinessType_1 As System.Windows.Forms.RadioButton
	Friend WithEvents _optBusinessType_0 As System.Windows.Forms.RadioButton
	Friend WithEvents _optBusinessType_4 As System.Windows.Forms.RadioButton
	Public WithEvents txtVATNo As System.Windows.Forms.TextBox
	Public WithEvents _lblBilling_1 As System.Windows.Forms.Label
#End Region 
End Class
