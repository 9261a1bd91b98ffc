Imports Microsoft.VisualBasic.Compatibility
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmFBIP46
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
	Public WithEvents cmdSave As System.Windows.Forms.Button
	Public WithEvents cmdPrint As System.Windows.Forms.Button
	Public WithEvents chkTestWebsite As System.Windows.Forms.CheckBox
	Public WithEvents txtSenderID As System.Windows.Forms.TextBox
	Public WithEvents txtPassword As System.Windows.Forms.TextBox
	Public WithEvents txtRetypePassword As System.Windows.Forms.TextBox
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents Label15 As System.Windows.Forms.Label
	Public WithEvents fraAuthenication As System.Windows.Forms.GroupBox
	Public WithEvents cmdSubmit As System.Windows.Forms.Button
	Public WithEvents chkSLoanNotFullyRepaid As System.Windows.Forms.CheckBox
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents _optEmpCirc_2 As System.Windows.Forms.RadioButton
	Public WithEvents _optEmpCirc_1 As System.Windows.Forms.RadioButton
	Public WithEvents _optEmpCirc_0 As System.Windows.Forms.RadioButton
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents cmdClose As System.Windows.Forms.Button
	Public WithEvents lblName As System.Windows.Forms.Label
	Public WithEvents lblTitle As System.Windows.Forms.Label
	Public WithEvents optEmpCirc As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFBIP46))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.cmdSave = New System.Windows.Forms.Button
		Me.cmdSubmit = New System.Windows.Forms.Button
		Me.cmdClose = New System.Windows.Forms.Button
		Me.cmdPrint = New System.Windows.Forms.Button
		Me.chkTestWebsite = New System.Windows.Forms.CheckBox
		Me.fraAuthenication = New System.Windows.Forms.GroupBox
		Me.txtSenderID = New System.Windows.Forms.TextBox
		Me.txtPassword = New System.Windows.Forms.TextBox
		Me.txtRetypePassword = New System.Windows.Forms.TextBox
		Me.Label1 = New System.Windows.Forms.Label
		Me.Label7 = New System.Windows.Forms.Label
		Me.Label15 = New System.Windows.Forms.Label
		Me.Frame2 = New System.Windows.Forms.GroupBox
		Me.chkSLoanRepaying = New System.Windows.Forms.CheckBox
		Me.chkSLoanNotFullyRepaid = New System.Windows.Forms.CheckBox
		Me.Frame1 = New System.Windows.Forms.GroupBox
		Me.Label8 = New System.Windows.Forms.Label
		Me.optNotIndicated = New System.Windows.Forms.RadioButton
		Me._optEmpCirc_2 = New System.Windows.Forms.RadioButton
		Me._optEmpCirc_1 = New System.Windows.Forms.RadioButton
		Me._optEmpCirc_0 = New System.Windows.Forms.RadioButton
		Me.Label4 = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.lblName = New System.Windows.Forms.Label
		Me.lblTitle = New System.Windows.Forms.Label
		Me.optEmpCirc = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(components)
		Me.lblTimeStamp = New System.Windows.Forms.Label
		Me.mecTimeStamp = New System.Windows.Forms.MaskedTextBox
		Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
		Me.grpSLoanPlanType = New System.Windows.Forms.GroupBox
		Me.radSLoanPlan2 = New System.Windows.Forms.RadioButton
		Me.radSLoanPlan1 = New System.Windows.Forms.RadioButton
		Me.fraAuthenication.SuspendLayout()
		Me.Frame2.SuspendLayout()
		Me.Frame1.SuspendLayout()
		CType(Me.optEmpCirc, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.grpSLoanPlanType.SuspendLayout()
		Me.SuspendLayout()
		'
		'cmdSave
		'
		Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdSave.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSave.Location = New System.Drawing.Point(261, 459)
		Me.cmdSave.Name = "cmdSave"
		Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdSave.Size = New System.Drawing.Size(68, 41)
		Me.cmdSave.TabIndex = 24
		Me.cmdSave.Text = "&Save"
		Me.ToolTip1.SetToolTip(Me.cmdSave, "Build a transmission file for later submission")
		Me.cmdSave.UseVisualStyleBackColor = False
		'
		'cmdSubmit
		'
		Me.cmdSubmit.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSubmit.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdSubmit.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdSubmit.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSubmit.Location = New System.Drawing.Point(109, 459)
		Me.cmdSubmit.Name = "cmdSubmit"
		Me.cmdSubmit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdSubmit.Size = New System.Drawing.Size(68, 41)
		Me.cmdSubmit.TabIndex = 14
		Me.cmdSubmit.Text = "&Submit"
		Me.ToolTip1.SetToolTip(Me.cmdSubmit, "Build a transmission file for later submission")
		Me.cmdSubmit.UseVisualStyleBackColor = False
		'
		'cmdClose
		'
		Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
		Me.cmdClose.CausesValidation = False
		Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdClose.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdClose.Location = New System.Drawing.Point(333, 459)
		Me.cmdClose.Name = "cmdClose"
		Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdClose.Size = New System.Drawing.Size(60, 41)
		Me.cmdClose.TabIndex = 0
		Me.cmdClose.Text = "C&lose"
		Me.ToolTip1.SetToolTip(Me.cmdClose, "Close the form")
		Me.cmdClose.UseVisualStyleBackColor = False
		'
		'cmdPrint
		'
		Me.cmdPrint.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPrint.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdPrint.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdPrint.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPrint.Location = New System.Drawing.Point(181, 459)
		Me.cmdPrint.Name = "cmdPrint"
		Me.cmdPrint.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdPrint.Size = New System.Drawing.Size(73, 41)
		Me.cmdPrint.TabIndex = 23
		Me.cmdPrint.Text = "Print"
		Me.cmdPrint.UseVisualStyleBackColor = False
		'
		'chkTestWebsite
		'
		Me.chkTestWebsite.BackColor = System.Drawing.SystemColors.Control
		Me.chkTestWebsite.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkTestWebsite.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkTestWebsite.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkTestWebsite.Location = New System.Drawing.Point(13, 459)
		Me.chkTestWebsite.Name = "chkTestWebsite"
		Me.chkTestWebsite.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkTestWebsite.Size = New System.Drawing.Size(81, 17)
		Me.chkTestWebsite.TabIndex = 22
		Me.chkTestWebsite.Text = "Vsips Test "
		Me.chkTestWebsite.UseVisualStyleBackColor = False
		'
		'fraAuthenication
		'
		Me.fraAuthenication.BackColor = System.Drawing.SystemColors.Control
		Me.fraAuthenication.Controls.Add(Me.txtSenderID)
		Me.fraAuthenication.Controls.Add(Me.txtPassword)
		Me.fraAuthenication.Controls.Add(Me.txtRetypePassword)
		Me.fraAuthenication.Controls.Add(Me.Label1)
		Me.fraAuthenication.Controls.Add(Me.Label7)
		Me.fraAuthenication.Controls.Add(Me.Label15)
		Me.fraAuthenication.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraAuthenication.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraAuthenication.Location = New System.Drawing.Point(436, 32)
		Me.fraAuthenication.Name = "fraAuthenication"
		Me.fraAuthenication.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraAuthenication.Size = New System.Drawing.Size(271, 121)
		Me.fraAuthenication.TabIndex = 15
		Me.fraAuthenication.TabStop = False
		Me.fraAuthenication.Text = "ID Authentication"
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
		Me.txtSenderID.TabIndex = 18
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
		Me.txtPassword.TabIndex = 17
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
		Me.txtRetypePassword.TabIndex = 16
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(16, 32)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(65, 17)
		Me.Label1.TabIndex = 21
		Me.Label1.Text = "User ID"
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
		Me.Label7.TabIndex = 20
		Me.Label7.Text = "Password"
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
		Me.Label15.TabIndex = 19
		Me.Label15.Text = "Retype Password"
		'
		'Frame2
		'
		Me.Frame2.BackColor = System.Drawing.SystemColors.Control
		Me.Frame2.Controls.Add(Me.chkSLoanRepaying)
		Me.Frame2.Controls.Add(Me.chkSLoanNotFullyRepaid)
		Me.Frame2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame2.Location = New System.Drawing.Point(8, 253)
		Me.Frame2.Name = "Frame2"
		Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame2.Size = New System.Drawing.Size(426, 102)
		Me.Frame2.TabIndex = 6
		Me.Frame2.TabStop = False
		Me.Frame2.Text = "Student Loan"
		'
		'chkSLoanRepaying
		'
		Me.chkSLoanRepaying.BackColor = System.Drawing.SystemColors.Control
		Me.chkSLoanRepaying.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkSLoanRepaying.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkSLoanRepaying.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkSLoanRepaying.Location = New System.Drawing.Point(31, 50)
		Me.chkSLoanRepaying.Name = "chkSLoanRepaying"
		Me.chkSLoanRepaying.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkSLoanRepaying.Size = New System.Drawing.Size(359, 41)
		Me.chkSLoanRepaying.TabIndex = 8
		Me.chkSLoanRepaying.Text = "Is the employee repaying their Student Loan  direct to the Student Loan Company b" & _
		"y agreed monthly payments?"
		Me.chkSLoanRepaying.UseVisualStyleBackColor = False
		'
		'chkSLoanNotFullyRepaid
		'
		Me.chkSLoanNotFullyRepaid.BackColor = System.Drawing.SystemColors.Control
		Me.chkSLoanNotFullyRepaid.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkSLoanNotFullyRepaid.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkSLoanNotFullyRepaid.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkSLoanNotFullyRepaid.Location = New System.Drawing.Point(31, 19)
		Me.chkSLoanNotFullyRepaid.Name = "chkSLoanNotFullyRepaid"
		Me.chkSLoanNotFullyRepaid.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkSLoanNotFullyRepaid.Size = New System.Drawing.Size(383, 34)
		Me.chkSLoanNotFullyRepaid.TabIndex = 7
		Me.chkSLoanNotFullyRepaid.Text = "Does the employee have a Student Loan which is not fully repaid?"
		Me.chkSLoanNotFullyRepaid.UseVisualStyleBackColor = False
		'
		'Frame1
		'
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me.Label8)
		Me.Frame1.Controls.Add(Me.optNotIndicated)
		Me.Frame1.Controls.Add(Me._optEmpCirc_2)
		Me.Frame1.Controls.Add(Me._optEmpCirc_1)
		Me.Frame1.Controls.Add(Me._optEmpCirc_0)
		Me.Frame1.Controls.Add(Me.Label4)
		Me.Frame1.Controls.Add(Me.Label3)
		Me.Frame1.Controls.Add(Me.Label2)
		Me.Frame1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(8, 32)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(422, 215)
		Me.Frame1.TabIndex = 2
		Me.Frame1.TabStop = False
		Me.Frame1.Text = "Employee's Present Circumstances"
		'
		'Label8
		'
		Me.Label8.BackColor = System.Drawing.SystemColors.Control
		Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label8.Location = New System.Drawing.Point(6, 179)
		Me.Label8.Name = "Label8"
		Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label8.Size = New System.Drawing.Size(17, 25)
		Me.Label8.TabIndex = 14
		Me.Label8.Text = "C"
		'
		'optNotIndicated
		'
		Me.optNotIndicated.BackColor = System.Drawing.SystemColors.Control
		Me.optNotIndicated.Cursor = System.Windows.Forms.Cursors.Default
		Me.optNotIndicated.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optNotIndicated.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optNotIndicated.Location = New System.Drawing.Point(24, 163)
		Me.optNotIndicated.Name = "optNotIndicated"
		Me.optNotIndicated.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optNotIndicated.Size = New System.Drawing.Size(361, 46)
		Me.optNotIndicated.TabIndex = 13
		Me.optNotIndicated.TabStop = True
		Me.optNotIndicated.Text = "The employee has not indicated their present circumstances.        NOTE:- the emp" & _
		"loyee tax code will be set to 0T W1/M1"
		Me.optNotIndicated.UseVisualStyleBackColor = False
		'
		'_optEmpCirc_2
		'
		Me._optEmpCirc_2.BackColor = System.Drawing.SystemColors.Control
		Me._optEmpCirc_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._optEmpCirc_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optEmpCirc_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optEmpCirc.SetIndex(Me._optEmpCirc_2, CType(2, Short))
		Me._optEmpCirc_2.Location = New System.Drawing.Point(24, 120)
		Me._optEmpCirc_2.Name = "_optEmpCirc_2"
		Me._optEmpCirc_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optEmpCirc_2.Size = New System.Drawing.Size(390, 46)
		Me._optEmpCirc_2.TabIndex = 12
		Me._optEmpCirc_2.TabStop = True
		Me._optEmpCirc_2.Text = "The employee has another job or receives a state or occupational pension. NOTE:- t" & _
		"he employee tax code will be set to BR using a Cumulative Tax Basis"
		Me._optEmpCirc_2.UseVisualStyleBackColor = False
		'
		'_optEmpCirc_1
		'
		Me._optEmpCirc_1.BackColor = System.Drawing.SystemColors.Control
		Me._optEmpCirc_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._optEmpCirc_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optEmpCirc_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optEmpCirc.SetIndex(Me._optEmpCirc_1, CType(1, Short))
		Me._optEmpCirc_1.Location = New System.Drawing.Point(24, 72)
		Me._optEmpCirc_1.Name = "_optEmpCirc_1"
		Me._optEmpCirc_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optEmpCirc_1.Size = New System.Drawing.Size(377, 49)
		Me._optEmpCirc_1.TabIndex = 11
		Me._optEmpCirc_1.TabStop = True
		Me._optEmpCirc_1.Text = resources.GetString("_optEmpCirc_1.Text")
		Me._optEmpCirc_1.UseVisualStyleBackColor = False
		'
		'_optEmpCirc_0
		'
		Me._optEmpCirc_0.BackColor = System.Drawing.SystemColors.Control
		Me._optEmpCirc_0.Checked = True
		Me._optEmpCirc_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._optEmpCirc_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optEmpCirc_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optEmpCirc.SetIndex(Me._optEmpCirc_0, CType(0, Short))
		Me._optEmpCirc_0.Location = New System.Drawing.Point(24, 24)
		Me._optEmpCirc_0.Name = "_optEmpCirc_0"
		Me._optEmpCirc_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optEmpCirc_0.Size = New System.Drawing.Size(377, 49)
		Me._optEmpCirc_0.TabIndex = 10
		Me._optEmpCirc_0.TabStop = True
		Me._optEmpCirc_0.Text = "This is the employee's first job since last 6th April and they HAVE NOT been rece" & _
		"iving  Jobseekers Allowance, or taxable incapacity benefit or a state or occupat" & _
		"ional pension."
		Me._optEmpCirc_0.UseVisualStyleBackColor = False
		'
		'Label4
		'
		Me.Label4.BackColor = System.Drawing.SystemColors.Control
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(8, 130)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(17, 25)
		Me.Label4.TabIndex = 5
		Me.Label4.Text = "C"
		'
		'Label3
		'
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(8, 84)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(17, 25)
		Me.Label3.TabIndex = 4
		Me.Label3.Text = "B"
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(8, 34)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(17, 25)
		Me.Label2.TabIndex = 3
		Me.Label2.Text = "A"
		'
		'lblName
		'
		Me.lblName.BackColor = System.Drawing.SystemColors.Control
		Me.lblName.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblName.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblName.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblName.Location = New System.Drawing.Point(192, 8)
		Me.lblName.Name = "lblName"
		Me.lblName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblName.Size = New System.Drawing.Size(225, 17)
		Me.lblName.TabIndex = 13
		'
		'lblTitle
		'
		Me.lblTitle.BackColor = System.Drawing.SystemColors.Control
		Me.lblTitle.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTitle.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTitle.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTitle.Location = New System.Drawing.Point(8, 8)
		Me.lblTitle.Name = "lblTitle"
		Me.lblTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTitle.Size = New System.Drawing.Size(185, 17)
		Me.lblTitle.TabIndex = 1
		Me.lblTitle.Text = "Tick each declaration that applies to "
		'
		'lblTimeStamp
		'
		Me.lblTimeStamp.BackColor = System.Drawing.SystemColors.Control
		Me.lblTimeStamp.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTimeStamp.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTimeStamp.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTimeStamp.Location = New System.Drawing.Point(440, 248)
		Me.lblTimeStamp.Name = "lblTimeStamp"
		Me.lblTimeStamp.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTimeStamp.Size = New System.Drawing.Size(65, 17)
		Me.lblTimeStamp.TabIndex = 25
		Me.lblTimeStamp.Text = "Time Stamp"
		'
		'mecTimeStamp
		'
		Me.mecTimeStamp.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mecTimeStamp.Location = New System.Drawing.Point(511, 248)
		Me.mecTimeStamp.Mask = "##/##/####"
		Me.mecTimeStamp.Name = "mecTimeStamp"
		Me.mecTimeStamp.Size = New System.Drawing.Size(84, 20)
		Me.mecTimeStamp.TabIndex = 42
		Me.mecTimeStamp.Tag = ""
		'
		'grpSLoanPlanType
		'
		Me.grpSLoanPlanType.BackColor = System.Drawing.SystemColors.Control
		Me.grpSLoanPlanType.Controls.Add(Me.radSLoanPlan2)
		Me.grpSLoanPlanType.Controls.Add(Me.radSLoanPlan1)
		Me.grpSLoanPlanType.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.grpSLoanPlanType.ForeColor = System.Drawing.SystemColors.ControlText
		Me.grpSLoanPlanType.Location = New System.Drawing.Point(8, 361)
		Me.grpSLoanPlanType.Name = "grpSLoanPlanType"
		Me.grpSLoanPlanType.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.grpSLoanPlanType.Size = New System.Drawing.Size(426, 82)
		Me.grpSLoanPlanType.TabIndex = 43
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
		'frmFBIP46
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(717, 512)
		Me.Controls.Add(Me.grpSLoanPlanType)
		Me.Controls.Add(Me.mecTimeStamp)
		Me.Controls.Add(Me.lblTimeStamp)
		Me.Controls.Add(Me.cmdSave)
		Me.Controls.Add(Me.cmdPrint)
		Me.Controls.Add(Me.chkTestWebsite)
		Me.Controls.Add(Me.fraAuthenication)
		Me.Controls.Add(Me.cmdSubmit)
		Me.Controls.Add(Me.Frame2)
		Me.Controls.Add(Me.Frame1)
		Me.Controls.Add(Me.cmdClose)
		Me.Controls.Add(Me.lblName)
		Me.Controls.Add(Me.lblTitle)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
		Me.KeyPreview = True
		Me.Location = New System.Drawing.Point(4, 30)
		Me.Name = "frmFBIP46"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.HelpProvider1.SetShowHelp(Me, True)
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "P46 Declaration"
		Me.fraAuthenication.ResumeLayout(False)
		Me.fraAuthenication.PerformLayout()
		Me.Frame2.ResumeLayout(False)
		Me.Frame1.ResumeLayout(False)
		CType(Me.optEmpCirc, System.ComponentModel.ISupportInitialize).EndInit()
		Me.grpSLoanPlanType.ResumeLayout(False)
		Me.grpSLoanPlanType.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Public WithEvents lblTimeStamp As System.Windows.Forms.Label
	Public WithEvents mecTimeStamp As System.Windows.Forms.MaskedTextBox
	Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents optNotIndicated As System.Windows.Forms.RadioButton
	Public WithEvents chkSLoanRepaying As System.Windows.Forms.CheckBox
	Public WithEvents grpSLoanPlanType As System.Windows.Forms.GroupBox
	Friend WithEvents radSLoanPlan2 As System.Windows.Forms.RadioButton
	Friend WithEvents radSLoanPlan1 As System.Windows.Forms.RadioButton
#End Region 
End Class
