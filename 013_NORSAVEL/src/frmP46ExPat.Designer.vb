<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmP46ExPat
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
	Public WithEvents chkTestWebsite As System.Windows.Forms.CheckBox
	Public WithEvents cmdClose As System.Windows.Forms.Button
	Public WithEvents cmdSave As System.Windows.Forms.Button
	Public WithEvents cmdPrint As System.Windows.Forms.Button
	Public WithEvents cmdSubmit As System.Windows.Forms.Button
	Public WithEvents txtSenderID As System.Windows.Forms.TextBox
	Public WithEvents txtPassword As System.Windows.Forms.TextBox
	Public WithEvents txtRetypePassword As System.Windows.Forms.TextBox
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents Label15 As System.Windows.Forms.Label
	Public WithEvents fraAuthenication As System.Windows.Forms.GroupBox
	Public WithEvents chkSloan As System.Windows.Forms.CheckBox
	Public WithEvents Label9 As System.Windows.Forms.Label
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents chkEPM6 As System.Windows.Forms.CheckBox
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents optOutside As System.Windows.Forms.RadioButton
	Public WithEvents optLess As System.Windows.Forms.RadioButton
	Public WithEvents optMore As System.Windows.Forms.RadioButton
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents fraEmp As System.Windows.Forms.GroupBox
	Public WithEvents chkEUCitizen As System.Windows.Forms.CheckBox
	Public WithEvents mecDateJoin As System.Windows.Forms.MaskedTextBox
	Public WithEvents lblName As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents lblTitle As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmP46ExPat))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdClose = New System.Windows.Forms.Button
        Me.cmdSave = New System.Windows.Forms.Button
        Me.cmdPrint = New System.Windows.Forms.Button
        Me.cmdSubmit = New System.Windows.Forms.Button
        Me.txtSenderID = New System.Windows.Forms.TextBox
        Me.txtPassword = New System.Windows.Forms.TextBox
        Me.txtRetypePassword = New System.Windows.Forms.TextBox
        Me.chkTestWebsite = New System.Windows.Forms.CheckBox
        Me.fraAuthenication = New System.Windows.Forms.GroupBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.lblTimeStamp = New System.Windows.Forms.Label
        Me.mecTimeStamp = New System.Windows.Forms.MaskedTextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me.chkSloan = New System.Windows.Forms.CheckBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.chkEPM6 = New System.Windows.Forms.CheckBox
        Me.fraEmp = New System.Windows.Forms.GroupBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.optNotIndicated = New System.Windows.Forms.RadioButton
        Me.optOutside = New System.Windows.Forms.RadioButton
        Me.optLess = New System.Windows.Forms.RadioButton
        Me.optMore = New System.Windows.Forms.RadioButton
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.chkEUCitizen = New System.Windows.Forms.CheckBox
        Me.mecDateJoin = New System.Windows.Forms.MaskedTextBox
        Me.lblName = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblTitle = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.grpSLoanPlanType = New System.Windows.Forms.GroupBox
        Me.radSLoanPlan2 = New System.Windows.Forms.RadioButton
        Me.radSLoanPlan1 = New System.Windows.Forms.RadioButton
        Me.fraAuthenication.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.fraEmp.SuspendLayout()
        Me.grpSLoanPlanType.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClose.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClose.Location = New System.Drawing.Point(281, 530)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClose.Size = New System.Drawing.Size(60, 41)
        Me.cmdClose.TabIndex = 28
        Me.cmdClose.Text = "&Close"
        Me.ToolTip1.SetToolTip(Me.cmdClose, "Save Details")
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'cmdSave
        '
        Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSave.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSave.Location = New System.Drawing.Point(217, 530)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSave.Size = New System.Drawing.Size(60, 41)
        Me.cmdSave.TabIndex = 27
        Me.cmdSave.Text = "&Save"
        Me.ToolTip1.SetToolTip(Me.cmdSave, "Save Details")
        Me.cmdSave.UseVisualStyleBackColor = False
        '
        'cmdPrint
        '
        Me.cmdPrint.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPrint.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPrint.Enabled = False
        Me.cmdPrint.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrint.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPrint.Location = New System.Drawing.Point(153, 530)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPrint.Size = New System.Drawing.Size(60, 41)
        Me.cmdPrint.TabIndex = 26
        Me.cmdPrint.Text = "&Print"
        Me.ToolTip1.SetToolTip(Me.cmdPrint, "Save Details")
        Me.cmdPrint.UseVisualStyleBackColor = False
        '
        'cmdSubmit
        '
        Me.cmdSubmit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSubmit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSubmit.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSubmit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSubmit.Location = New System.Drawing.Point(89, 530)
        Me.cmdSubmit.Name = "cmdSubmit"
        Me.cmdSubmit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSubmit.Size = New System.Drawing.Size(60, 41)
        Me.cmdSubmit.TabIndex = 25
        Me.cmdSubmit.Text = "&Submit"
        Me.ToolTip1.SetToolTip(Me.cmdSubmit, "Save Details")
        Me.cmdSubmit.UseVisualStyleBackColor = False
        '
        'txtSenderID
        '
        Me.txtSenderID.AcceptsReturn = True
        Me.txtSenderID.BackColor = System.Drawing.SystemColors.Window
        Me.txtSenderID.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSenderID.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSenderID.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSenderID.Location = New System.Drawing.Point(128, 32)
        Me.txtSenderID.MaxLength = 0
        Me.txtSenderID.Name = "txtSenderID"
        Me.txtSenderID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSenderID.Size = New System.Drawing.Size(129, 20)
        Me.txtSenderID.TabIndex = 20
        Me.ToolTip1.SetToolTip(Me.txtSenderID, "Sender ID provided by HMRC")
        '
        'txtPassword
        '
        Me.txtPassword.AcceptsReturn = True
        Me.txtPassword.BackColor = System.Drawing.SystemColors.Window
        Me.txtPassword.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPassword.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPassword.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPassword.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtPassword.Location = New System.Drawing.Point(128, 56)
        Me.txtPassword.MaxLength = 12
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPassword.Size = New System.Drawing.Size(129, 20)
        Me.txtPassword.TabIndex = 19
        Me.ToolTip1.SetToolTip(Me.txtPassword, "Password given to HMRC")
        '
        'txtRetypePassword
        '
        Me.txtRetypePassword.AcceptsReturn = True
        Me.txtRetypePassword.BackColor = System.Drawing.SystemColors.Window
        Me.txtRetypePassword.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRetypePassword.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRetypePassword.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRetypePassword.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtRetypePassword.Location = New System.Drawing.Point(128, 80)
        Me.txtRetypePassword.MaxLength = 12
        Me.txtRetypePassword.Name = "txtRetypePassword"
        Me.txtRetypePassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtRetypePassword.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRetypePassword.Size = New System.Drawing.Size(129, 20)
        Me.txtRetypePassword.TabIndex = 18
        Me.ToolTip1.SetToolTip(Me.txtRetypePassword, "Re-enter the password")
        '
        'chkTestWebsite
        '
        Me.chkTestWebsite.BackColor = System.Drawing.SystemColors.Control
        Me.chkTestWebsite.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkTestWebsite.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTestWebsite.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkTestWebsite.Location = New System.Drawing.Point(17, 539)
        Me.chkTestWebsite.Name = "chkTestWebsite"
        Me.chkTestWebsite.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkTestWebsite.Size = New System.Drawing.Size(65, 25)
        Me.chkTestWebsite.TabIndex = 29
        Me.chkTestWebsite.Text = "Vsips Test "
        Me.chkTestWebsite.UseVisualStyleBackColor = False
        '
        'fraAuthenication
        '
        Me.fraAuthenication.BackColor = System.Drawing.SystemColors.Control
        Me.fraAuthenication.Controls.Add(Me.txtSenderID)
        Me.fraAuthenication.Controls.Add(Me.txtPassword)
        Me.fraAuthenication.Controls.Add(Me.txtRetypePassword)
        Me.fraAuthenication.Controls.Add(Me.Label8)
        Me.fraAuthenication.Controls.Add(Me.Label7)
        Me.fraAuthenication.Controls.Add(Me.lblTimeStamp)
        Me.fraAuthenication.Controls.Add(Me.mecTimeStamp)
        Me.fraAuthenication.Controls.Add(Me.Label15)
        Me.fraAuthenication.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraAuthenication.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraAuthenication.Location = New System.Drawing.Point(390, 356)
        Me.fraAuthenication.Name = "fraAuthenication"
        Me.fraAuthenication.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraAuthenication.Size = New System.Drawing.Size(273, 133)
        Me.fraAuthenication.TabIndex = 17
        Me.fraAuthenication.TabStop = False
        Me.fraAuthenication.Text = "ID Authentication"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(16, 32)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(65, 17)
        Me.Label8.TabIndex = 23
        Me.Label8.Text = "User ID"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(16, 56)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(65, 17)
        Me.Label7.TabIndex = 22
        Me.Label7.Text = "Password"
        '
        'lblTimeStamp
        '
        Me.lblTimeStamp.BackColor = System.Drawing.SystemColors.Control
        Me.lblTimeStamp.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTimeStamp.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTimeStamp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTimeStamp.Location = New System.Drawing.Point(40, 104)
        Me.lblTimeStamp.Name = "lblTimeStamp"
        Me.lblTimeStamp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTimeStamp.Size = New System.Drawing.Size(65, 17)
        Me.lblTimeStamp.TabIndex = 43
        Me.lblTimeStamp.Text = "Time Stamp"
        '
        'mecTimeStamp
        '
        Me.mecTimeStamp.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mecTimeStamp.Location = New System.Drawing.Point(128, 101)
        Me.mecTimeStamp.Mask = "##/##/####"
        Me.mecTimeStamp.Name = "mecTimeStamp"
        Me.mecTimeStamp.Size = New System.Drawing.Size(84, 20)
        Me.mecTimeStamp.TabIndex = 44
        Me.mecTimeStamp.Tag = ""
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(16, 80)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(113, 17)
        Me.Label15.TabIndex = 21
        Me.Label15.Text = "Retype Password"
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.chkSloan)
        Me.Frame2.Controls.Add(Me.Label9)
        Me.Frame2.Controls.Add(Me.Label6)
        Me.Frame2.Controls.Add(Me.Label5)
        Me.Frame2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(8, 304)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(369, 133)
        Me.Frame2.TabIndex = 13
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Student Loan"
        '
        'chkSloan
        '
        Me.chkSloan.BackColor = System.Drawing.SystemColors.Control
        Me.chkSloan.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSloan.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSloan.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSloan.Location = New System.Drawing.Point(23, 54)
        Me.chkSloan.Name = "chkSloan"
        Me.chkSloan.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSloan.Size = New System.Drawing.Size(337, 79)
        Me.chkSloan.TabIndex = 15
        Me.chkSloan.Text = resources.GetString("chkSloan.Text")
        Me.chkSloan.UseVisualStyleBackColor = False
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(16, 168)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(337, 28)
        Me.Label9.TabIndex = 24
        Me.Label9.Text = "(if the employee is required to pay their Student Loan through their Bank or Buil" & _
            "ding Society account then please do not tick box D)."
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(6, 86)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(17, 17)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "D"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(8, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(297, 25)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "UK Student Loans only - except Scotland"
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.chkEPM6)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(390, 104)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(265, 41)
        Me.Frame1.TabIndex = 11
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Employer Details"
        '
        'chkEPM6
        '
        Me.chkEPM6.BackColor = System.Drawing.SystemColors.Control
        Me.chkEPM6.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkEPM6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEPM6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkEPM6.Location = New System.Drawing.Point(8, 16)
        Me.chkEPM6.Name = "chkEPM6"
        Me.chkEPM6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkEPM6.Size = New System.Drawing.Size(241, 19)
        Me.chkEPM6.TabIndex = 12
        Me.chkEPM6.Text = "Tick this box if this is a modified EPM6 scheme"
        Me.chkEPM6.UseVisualStyleBackColor = False
        '
        'fraEmp
        '
        Me.fraEmp.BackColor = System.Drawing.SystemColors.Control
        Me.fraEmp.Controls.Add(Me.Label10)
        Me.fraEmp.Controls.Add(Me.optNotIndicated)
        Me.fraEmp.Controls.Add(Me.optOutside)
        Me.fraEmp.Controls.Add(Me.optLess)
        Me.fraEmp.Controls.Add(Me.optMore)
        Me.fraEmp.Controls.Add(Me.Label4)
        Me.fraEmp.Controls.Add(Me.Label3)
        Me.fraEmp.Controls.Add(Me.Label2)
        Me.fraEmp.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraEmp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraEmp.Location = New System.Drawing.Point(8, 104)
        Me.fraEmp.Name = "fraEmp"
        Me.fraEmp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraEmp.Size = New System.Drawing.Size(369, 191)
        Me.fraEmp.TabIndex = 4
        Me.fraEmp.TabStop = False
        Me.fraEmp.Text = "Employees Present Circumstances"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(12, 153)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(17, 17)
        Me.Label10.TabIndex = 12
        Me.Label10.Text = "C"
        '
        'optNotIndicated
        '
        Me.optNotIndicated.BackColor = System.Drawing.SystemColors.Control
        Me.optNotIndicated.Cursor = System.Windows.Forms.Cursors.Default
        Me.optNotIndicated.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optNotIndicated.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optNotIndicated.Location = New System.Drawing.Point(30, 137)
        Me.optNotIndicated.Name = "optNotIndicated"
        Me.optNotIndicated.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optNotIndicated.Size = New System.Drawing.Size(336, 46)
        Me.optNotIndicated.TabIndex = 11
        Me.optNotIndicated.TabStop = True
        Me.optNotIndicated.Text = "The employee has not indicated their present circumstances. NOTE:- the employee t" & _
            "ax code will be set to 0T W1/M1"
        Me.optNotIndicated.UseVisualStyleBackColor = False
        '
        'optOutside
        '
        Me.optOutside.BackColor = System.Drawing.SystemColors.Control
        Me.optOutside.Cursor = System.Windows.Forms.Cursors.Default
        Me.optOutside.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optOutside.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOutside.Location = New System.Drawing.Point(30, 92)
        Me.optOutside.Name = "optOutside"
        Me.optOutside.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optOutside.Size = New System.Drawing.Size(336, 46)
        Me.optOutside.TabIndex = 7
        Me.optOutside.TabStop = True
        Me.optOutside.Text = "The employee will be working for the employer both inside and outside the UK, but" & _
            " will be living abroad."
        Me.optOutside.UseVisualStyleBackColor = False
        '
        'optLess
        '
        Me.optLess.BackColor = System.Drawing.SystemColors.Control
        Me.optLess.Cursor = System.Windows.Forms.Cursors.Default
        Me.optLess.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optLess.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optLess.Location = New System.Drawing.Point(30, 57)
        Me.optLess.Name = "optLess"
        Me.optLess.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optLess.Size = New System.Drawing.Size(313, 33)
        Me.optLess.TabIndex = 6
        Me.optLess.TabStop = True
        Me.optLess.Text = "The employee intends to live in the UK for less than 183 days"
        Me.optLess.UseVisualStyleBackColor = False
        '
        'optMore
        '
        Me.optMore.BackColor = System.Drawing.SystemColors.Control
        Me.optMore.Checked = True
        Me.optMore.Cursor = System.Windows.Forms.Cursors.Default
        Me.optMore.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optMore.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optMore.Location = New System.Drawing.Point(30, 23)
        Me.optMore.Name = "optMore"
        Me.optMore.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optMore.Size = New System.Drawing.Size(337, 25)
        Me.optMore.TabIndex = 5
        Me.optMore.TabStop = True
        Me.optMore.Text = "The employee intends to live in the UK for 183 days or more"
        Me.optMore.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(12, 108)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(17, 18)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "C"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(12, 65)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(17, 17)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "B"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(12, 27)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(17, 17)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "A"
        '
        'chkEUCitizen
        '
        Me.chkEUCitizen.BackColor = System.Drawing.SystemColors.Control
        Me.chkEUCitizen.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkEUCitizen.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEUCitizen.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkEUCitizen.Location = New System.Drawing.Point(16, 30)
        Me.chkEUCitizen.Name = "chkEUCitizen"
        Me.chkEUCitizen.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkEUCitizen.Size = New System.Drawing.Size(345, 34)
        Me.chkEUCitizen.TabIndex = 1
        Me.chkEUCitizen.Text = "Employee is a citizen of the European Economic Area or is a Commonwealth citizen"
        Me.chkEUCitizen.UseVisualStyleBackColor = False
        '
        'mecDateJoin
        '
        Me.mecDateJoin.AllowPromptAsInput = False
        Me.mecDateJoin.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mecDateJoin.Location = New System.Drawing.Point(182, 70)
        Me.mecDateJoin.Mask = "##/##/####"
        Me.mecDateJoin.Name = "mecDateJoin"
        Me.mecDateJoin.Size = New System.Drawing.Size(74, 20)
        Me.mecDateJoin.TabIndex = 3
        Me.mecDateJoin.Tag = "LeaveDate|1"
        '
        'lblName
        '
        Me.lblName.BackColor = System.Drawing.SystemColors.Control
        Me.lblName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblName.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblName.Location = New System.Drawing.Point(240, 8)
        Me.lblName.Name = "lblName"
        Me.lblName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblName.Size = New System.Drawing.Size(225, 25)
        Me.lblName.TabIndex = 30
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(15, 73)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(161, 17)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Date employment start in UK"
        '
        'lblTitle
        '
        Me.lblTitle.BackColor = System.Drawing.SystemColors.Control
        Me.lblTitle.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTitle.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTitle.Location = New System.Drawing.Point(16, 8)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTitle.Size = New System.Drawing.Size(200, 25)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Tick each declaration that applies to"
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Red
        Me.Label11.Location = New System.Drawing.Point(387, 25)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(265, 53)
        Me.Label11.TabIndex = 45
        Me.Label11.Text = "Only use this form if the employee continues to be employed by an overseas employ" & _
            "er (who has sent this individual to work for you)"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(389, 153)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(265, 50)
        Me.Label12.TabIndex = 46
        Me.Label12.Text = "A Seconded Employee is someone who has been sent to work in the UK by their overs" & _
            "eas employer but still has a contract with their overseas employer"
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(389, 203)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(265, 20)
        Me.Label13.TabIndex = 47
        Me.Label13.Text = "New starter seconded to work in the UK"
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(389, 223)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(265, 130)
        Me.Label14.TabIndex = 48
        Me.Label14.Text = resources.GetString("Label14.Text")
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(390, 354)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(265, 83)
        Me.Label16.TabIndex = 49
        Me.Label16.Text = "Do not select - 'New starter seconded to work in the UK’ if the employee has left " & _
            "their overseas employment to come and work in the UK – select the most appropria" & _
            "te of the other four options."
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(391, 419)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(265, 50)
        Me.Label17.TabIndex = 50
        Me.Label17.Text = "Select - 'New starter seconded to work in the UK' if the employee is still employ" & _
            "ed by an overseas employer as well as yourself"
        '
        'grpSLoanPlanType
        '
        Me.grpSLoanPlanType.BackColor = System.Drawing.SystemColors.Control
        Me.grpSLoanPlanType.Controls.Add(Me.radSLoanPlan2)
        Me.grpSLoanPlanType.Controls.Add(Me.radSLoanPlan1)
        Me.grpSLoanPlanType.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpSLoanPlanType.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grpSLoanPlanType.Location = New System.Drawing.Point(8, 440)
        Me.grpSLoanPlanType.Name = "grpSLoanPlanType"
        Me.grpSLoanPlanType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.grpSLoanPlanType.Size = New System.Drawing.Size(369, 82)
        Me.grpSLoanPlanType.TabIndex = 51
        Me.grpSLoanPlanType.TabStop = False
        Me.grpSLoanPlanType.Text = "Student Loan Plan Type"
        '
        'radSLoanPlan2
        '
        Me.radSLoanPlan2.AutoSize = True
        Me.radSLoanPlan2.Location = New System.Drawing.Point(31, 43)
        Me.radSLoanPlan2.Name = "radSLoanPlan2"
        Me.radSLoanPlan2.Size = New System.Drawing.Size(54, 18)
        Me.radSLoanPlan2.TabIndex = 1
        Me.radSLoanPlan2.Text = "Plan 2"
        Me.radSLoanPlan2.UseVisualStyleBackColor = True
        '
        'radSLoanPlan1
        '
        Me.radSLoanPlan1.AutoSize = True
        Me.radSLoanPlan1.Checked = True
        Me.radSLoanPlan1.Location = New System.Drawing.Point(31, 19)
        Me.radSLoanPlan1.Name = "radSLoanPlan1"
        Me.radSLoanPlan1.Size = New System.Drawing.Size(54, 18)
        Me.radSLoanPlan1.TabIndex = 0
        Me.radSLoanPlan1.TabStop = True
        Me.radSLoanPlan1.Text = "Plan 1"
        Me.radSLoanPlan1.UseVisualStyleBackColor = True
        '
        'frmP46ExPat
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(669, 597)
        Me.Controls.Add(Me.fraAuthenication)
        Me.Controls.Add(Me.grpSLoanPlanType)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.chkTestWebsite)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.cmdPrint)
        Me.Controls.Add(Me.cmdSubmit)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.fraEmp)
        Me.Controls.Add(Me.chkEUCitizen)
        Me.Controls.Add(Me.mecDateJoin)
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblTitle)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(4, 30)
        Me.Name = "frmP46ExPat"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "P46 (Ex-Pat) Declaration"
        Me.fraAuthenication.ResumeLayout(False)
        Me.fraAuthenication.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.fraEmp.ResumeLayout(False)
        Me.grpSLoanPlanType.ResumeLayout(False)
        Me.grpSLoanPlanType.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

	End Sub
    Public WithEvents mecTimeStamp As System.Windows.Forms.MaskedTextBox
    Public WithEvents lblTimeStamp As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents optNotIndicated As System.Windows.Forms.RadioButton
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Public WithEvents grpSLoanPlanType As System.Windows.Forms.GroupBox
    Friend WithEvents radSLoanPlan2 As System.Windows.Forms.RadioButton
    Friend WithEvents radSLoanPlan1 As System.Windows.Forms.RadioButton
#End Region 
End Class
