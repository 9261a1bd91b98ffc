<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFBILogon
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
    Public WithEvents cmdVSIPS As System.Windows.Forms.Button
    Public WithEvents _OptFBIType_11 As System.Windows.Forms.RadioButton
    Public WithEvents _OptFBIType_10 As System.Windows.Forms.RadioButton
    Public WithEvents _OptFBIType_9 As System.Windows.Forms.RadioButton
    Public WithEvents _OptFBIType_8 As System.Windows.Forms.RadioButton
    Public WithEvents _OptFBIType_7 As System.Windows.Forms.RadioButton
    Public WithEvents _OptFBIType_6 As System.Windows.Forms.RadioButton
    Public WithEvents _OptFBIType_5 As System.Windows.Forms.RadioButton
    Public WithEvents _OptFBIType_4 As System.Windows.Forms.RadioButton
    Public WithEvents _OptFBIType_3 As System.Windows.Forms.RadioButton
    Public WithEvents _OptFBIType_2 As System.Windows.Forms.RadioButton
    Public WithEvents _OptFBIType_1 As System.Windows.Forms.RadioButton
    Public WithEvents _OptFBIType_0 As System.Windows.Forms.RadioButton
    Public WithEvents fraFBIType As System.Windows.Forms.GroupBox
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents txtRetypePassword As System.Windows.Forms.TextBox
    Public WithEvents txtPassword As System.Windows.Forms.TextBox
    Public WithEvents txtSenderID As System.Windows.Forms.TextBox
    Public WithEvents Label15 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents OptFBIType As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdVSIPS = New System.Windows.Forms.Button
        Me._OptFBIType_9 = New System.Windows.Forms.RadioButton
        Me._OptFBIType_8 = New System.Windows.Forms.RadioButton
        Me._OptFBIType_7 = New System.Windows.Forms.RadioButton
        Me._OptFBIType_6 = New System.Windows.Forms.RadioButton
        Me._OptFBIType_5 = New System.Windows.Forms.RadioButton
        Me._OptFBIType_4 = New System.Windows.Forms.RadioButton
        Me._OptFBIType_3 = New System.Windows.Forms.RadioButton
        Me._OptFBIType_0 = New System.Windows.Forms.RadioButton
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdOK = New System.Windows.Forms.Button
        Me.txtRetypePassword = New System.Windows.Forms.TextBox
        Me.txtPassword = New System.Windows.Forms.TextBox
        Me.txtSenderID = New System.Windows.Forms.TextBox
        Me.optRTICISMonthlyReturn = New System.Windows.Forms.RadioButton
        Me.optRTICISVerification = New System.Windows.Forms.RadioButton
        Me.optRTIResubmitCISMonthlyReturn = New System.Windows.Forms.RadioButton
        Me.fraFBIType = New System.Windows.Forms.GroupBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.lblCISDoc = New System.Windows.Forms.Label
        Me._OptFBIType_11 = New System.Windows.Forms.RadioButton
        Me._OptFBIType_10 = New System.Windows.Forms.RadioButton
        Me._OptFBIType_2 = New System.Windows.Forms.RadioButton
        Me._OptFBIType_1 = New System.Windows.Forms.RadioButton
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.OptFBIType = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me.fraRTIType = New System.Windows.Forms.GroupBox
        Me.fraPayFrequency = New System.Windows.Forms.GroupBox
        Me.optWeekly = New System.Windows.Forms.RadioButton
        Me.opt2Weekly = New System.Windows.Forms.RadioButton
        Me.opt4Weekly = New System.Windows.Forms.RadioButton
        Me.optMonthly = New System.Windows.Forms.RadioButton
        Me.optRTIEYU = New System.Windows.Forms.RadioButton
        Me.optRTIEPS = New System.Windows.Forms.RadioButton
        Me.optRTIFPS = New System.Windows.Forms.RadioButton
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblRTICISDoc = New System.Windows.Forms.Label
        Me.cmdQueryEASSubmissionStatus = New System.Windows.Forms.Button
        Me.fraFBIType.SuspendLayout()
        Me.Frame1.SuspendLayout()
        CType(Me.OptFBIType, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraRTIType.SuspendLayout()
        Me.fraPayFrequency.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdVSIPS
        '
        Me.cmdVSIPS.BackColor = System.Drawing.SystemColors.Control
        Me.cmdVSIPS.CausesValidation = False
        Me.cmdVSIPS.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdVSIPS.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdVSIPS.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdVSIPS.Location = New System.Drawing.Point(255, 453)
        Me.cmdVSIPS.Name = "cmdVSIPS"
        Me.cmdVSIPS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdVSIPS.Size = New System.Drawing.Size(60, 33)
        Me.cmdVSIPS.TabIndex = 15
        Me.cmdVSIPS.Text = "&VSIPS"
        Me.ToolTip1.SetToolTip(Me.cmdVSIPS, "Send to the developers test system")
        Me.cmdVSIPS.UseVisualStyleBackColor = False
        '
        '_OptFBIType_9
        '
        Me._OptFBIType_9.BackColor = System.Drawing.SystemColors.Control
        Me._OptFBIType_9.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._OptFBIType_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptFBIType_9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._OptFBIType_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptFBIType.SetIndex(Me._OptFBIType_9, CType(9, Short))
        Me._OptFBIType_9.Location = New System.Drawing.Point(288, 40)
        Me._OptFBIType_9.Name = "_OptFBIType_9"
        Me._OptFBIType_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptFBIType_9.Size = New System.Drawing.Size(105, 25)
        Me._OptFBIType_9.TabIndex = 14
        Me._OptFBIType_9.TabStop = True
        Me._OptFBIType_9.Text = "Monthly Return"
        Me.ToolTip1.SetToolTip(Me._OptFBIType_9, "Select to submit a Monthly Return ")
        Me._OptFBIType_9.UseVisualStyleBackColor = False
        '
        '_OptFBIType_8
        '
        Me._OptFBIType_8.BackColor = System.Drawing.SystemColors.Control
        Me._OptFBIType_8.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._OptFBIType_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptFBIType_8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._OptFBIType_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptFBIType.SetIndex(Me._OptFBIType_8, CType(8, Short))
        Me._OptFBIType_8.Location = New System.Drawing.Point(288, 16)
        Me._OptFBIType_8.Name = "_OptFBIType_8"
        Me._OptFBIType_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptFBIType_8.Size = New System.Drawing.Size(105, 25)
        Me._OptFBIType_8.TabIndex = 13
        Me._OptFBIType_8.TabStop = True
        Me._OptFBIType_8.Text = "Verification"
        Me.ToolTip1.SetToolTip(Me._OptFBIType_8, "Select to submit a CIS Verification")
        Me._OptFBIType_8.UseVisualStyleBackColor = False
        '
        '_OptFBIType_7
        '
        Me._OptFBIType_7.BackColor = System.Drawing.SystemColors.Control
        Me._OptFBIType_7.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._OptFBIType_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptFBIType_7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._OptFBIType_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptFBIType.SetIndex(Me._OptFBIType_7, CType(7, Short))
        Me._OptFBIType_7.Location = New System.Drawing.Point(152, 88)
        Me._OptFBIType_7.Name = "_OptFBIType_7"
        Me._OptFBIType_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptFBIType_7.Size = New System.Drawing.Size(121, 25)
        Me._OptFBIType_7.TabIndex = 12
        Me._OptFBIType_7.TabStop = True
        Me._OptFBIType_7.Text = "P35 Part"
        Me.ToolTip1.SetToolTip(Me._OptFBIType_7, "Select to submit a P35 part")
        Me._OptFBIType_7.UseVisualStyleBackColor = False
        '
        '_OptFBIType_6
        '
        Me._OptFBIType_6.BackColor = System.Drawing.SystemColors.Control
        Me._OptFBIType_6.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._OptFBIType_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptFBIType_6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._OptFBIType_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptFBIType.SetIndex(Me._OptFBIType_6, CType(6, Short))
        Me._OptFBIType_6.Location = New System.Drawing.Point(152, 64)
        Me._OptFBIType_6.Name = "_OptFBIType_6"
        Me._OptFBIType_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptFBIType_6.Size = New System.Drawing.Size(121, 25)
        Me._OptFBIType_6.TabIndex = 11
        Me._OptFBIType_6.TabStop = True
        Me._OptFBIType_6.Text = "P14 Part"
        Me.ToolTip1.SetToolTip(Me._OptFBIType_6, "Select to submit a P14 part")
        Me._OptFBIType_6.UseVisualStyleBackColor = False
        '
        '_OptFBIType_5
        '
        Me._OptFBIType_5.BackColor = System.Drawing.SystemColors.Control
        Me._OptFBIType_5.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._OptFBIType_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptFBIType_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._OptFBIType_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptFBIType.SetIndex(Me._OptFBIType_5, CType(5, Short))
        Me._OptFBIType_5.Location = New System.Drawing.Point(152, 40)
        Me._OptFBIType_5.Name = "_OptFBIType_5"
        Me._OptFBIType_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptFBIType_5.Size = New System.Drawing.Size(121, 25)
        Me._OptFBIType_5.TabIndex = 10
        Me._OptFBIType_5.TabStop = True
        Me._OptFBIType_5.Text = "P38A"
        Me.ToolTip1.SetToolTip(Me._OptFBIType_5, "Select to submit P38A's")
        Me._OptFBIType_5.UseVisualStyleBackColor = False
        '
        '_OptFBIType_4
        '
        Me._OptFBIType_4.BackColor = System.Drawing.SystemColors.Control
        Me._OptFBIType_4.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._OptFBIType_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptFBIType_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._OptFBIType_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptFBIType.SetIndex(Me._OptFBIType_4, CType(4, Short))
        Me._OptFBIType_4.Location = New System.Drawing.Point(152, 16)
        Me._OptFBIType_4.Name = "_OptFBIType_4"
        Me._OptFBIType_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptFBIType_4.Size = New System.Drawing.Size(121, 25)
        Me._OptFBIType_4.TabIndex = 9
        Me._OptFBIType_4.TabStop = True
        Me._OptFBIType_4.Text = "Full and Complete"
        Me.ToolTip1.SetToolTip(Me._OptFBIType_4, "Select to submit full & complete submissions")
        Me._OptFBIType_4.UseVisualStyleBackColor = False
        '
        '_OptFBIType_3
        '
        Me._OptFBIType_3.BackColor = System.Drawing.SystemColors.Control
        Me._OptFBIType_3.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._OptFBIType_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptFBIType_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._OptFBIType_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptFBIType.SetIndex(Me._OptFBIType_3, CType(3, Short))
        Me._OptFBIType_3.Location = New System.Drawing.Point(8, 40)
        Me._OptFBIType_3.Name = "_OptFBIType_3"
        Me._OptFBIType_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptFBIType_3.Size = New System.Drawing.Size(89, 25)
        Me._OptFBIType_3.TabIndex = 4
        Me._OptFBIType_3.TabStop = True
        Me._OptFBIType_3.Text = "WNU"
        Me.ToolTip1.SetToolTip(Me._OptFBIType_3, "Select to efile all WNU's not already filed")
        Me._OptFBIType_3.UseVisualStyleBackColor = False
        '
        '_OptFBIType_0
        '
        Me._OptFBIType_0.BackColor = System.Drawing.SystemColors.Control
        Me._OptFBIType_0.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._OptFBIType_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptFBIType_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._OptFBIType_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptFBIType.SetIndex(Me._OptFBIType_0, CType(0, Short))
        Me._OptFBIType_0.Location = New System.Drawing.Point(8, 16)
        Me._OptFBIType_0.Name = "_OptFBIType_0"
        Me._OptFBIType_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptFBIType_0.Size = New System.Drawing.Size(89, 25)
        Me._OptFBIType_0.TabIndex = 3
        Me._OptFBIType_0.TabStop = True
        Me._OptFBIType_0.Text = "P45(1)"
        Me.ToolTip1.SetToolTip(Me._OptFBIType_0, "Select to file all P45(1)'s from a selected date")
        Me._OptFBIType_0.UseVisualStyleBackColor = False
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(387, 454)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(60, 33)
        Me.cmdCancel.TabIndex = 17
        Me.cmdCancel.Text = "&Cancel"
        Me.ToolTip1.SetToolTip(Me.cmdCancel, "Cancel submission process")
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.CausesValidation = False
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(321, 454)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(60, 33)
        Me.cmdOK.TabIndex = 16
        Me.cmdOK.Text = "&OK"
        Me.ToolTip1.SetToolTip(Me.cmdOK, "Continue with selected submission type")
        Me.cmdOK.UseVisualStyleBackColor = False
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
        Me.txtRetypePassword.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.txtRetypePassword, "Re-enter the password")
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
        Me.txtPassword.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.txtPassword, "Password given to HMRC")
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
        Me.txtSenderID.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.txtSenderID, "Sender ID provided by HMRC")
        '
        'optRTICISMonthlyReturn
        '
        Me.optRTICISMonthlyReturn.BackColor = System.Drawing.SystemColors.Control
        Me.optRTICISMonthlyReturn.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.optRTICISMonthlyReturn.Cursor = System.Windows.Forms.Cursors.Default
        Me.optRTICISMonthlyReturn.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRTICISMonthlyReturn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optRTICISMonthlyReturn.Location = New System.Drawing.Point(303, 41)
        Me.optRTICISMonthlyReturn.Name = "optRTICISMonthlyReturn"
        Me.optRTICISMonthlyReturn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optRTICISMonthlyReturn.Size = New System.Drawing.Size(105, 25)
        Me.optRTICISMonthlyReturn.TabIndex = 14
        Me.optRTICISMonthlyReturn.TabStop = True
        Me.optRTICISMonthlyReturn.Text = "Monthly Return"
        Me.ToolTip1.SetToolTip(Me.optRTICISMonthlyReturn, "Select to submit a Monthly Return ")
        Me.optRTICISMonthlyReturn.UseVisualStyleBackColor = False
        '
        'optRTICISVerification
        '
        Me.optRTICISVerification.BackColor = System.Drawing.SystemColors.Control
        Me.optRTICISVerification.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.optRTICISVerification.Cursor = System.Windows.Forms.Cursors.Default
        Me.optRTICISVerification.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRTICISVerification.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optRTICISVerification.Location = New System.Drawing.Point(303, 16)
        Me.optRTICISVerification.Name = "optRTICISVerification"
        Me.optRTICISVerification.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optRTICISVerification.Size = New System.Drawing.Size(105, 25)
        Me.optRTICISVerification.TabIndex = 13
        Me.optRTICISVerification.TabStop = True
        Me.optRTICISVerification.Text = "Verification"
        Me.ToolTip1.SetToolTip(Me.optRTICISVerification, "Select to submit a CIS Verification")
        Me.optRTICISVerification.UseVisualStyleBackColor = False
        '
        'optRTIResubmitCISMonthlyReturn
        '
        Me.optRTIResubmitCISMonthlyReturn.BackColor = System.Drawing.SystemColors.Control
        Me.optRTIResubmitCISMonthlyReturn.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.optRTIResubmitCISMonthlyReturn.Cursor = System.Windows.Forms.Cursors.Default
        Me.optRTIResubmitCISMonthlyReturn.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRTIResubmitCISMonthlyReturn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optRTIResubmitCISMonthlyReturn.Location = New System.Drawing.Point(259, 66)
        Me.optRTIResubmitCISMonthlyReturn.Name = "optRTIResubmitCISMonthlyReturn"
        Me.optRTIResubmitCISMonthlyReturn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optRTIResubmitCISMonthlyReturn.Size = New System.Drawing.Size(149, 25)
        Me.optRTIResubmitCISMonthlyReturn.TabIndex = 66
        Me.optRTIResubmitCISMonthlyReturn.TabStop = True
        Me.optRTIResubmitCISMonthlyReturn.Text = "Resubmit Monthly Return"
        Me.ToolTip1.SetToolTip(Me.optRTIResubmitCISMonthlyReturn, "Select to resubmit a Monthly Return ")
        Me.optRTIResubmitCISMonthlyReturn.UseVisualStyleBackColor = False
        '
        'fraFBIType
        '
        Me.fraFBIType.BackColor = System.Drawing.SystemColors.Control
        Me.fraFBIType.Controls.Add(Me.Label6)
        Me.fraFBIType.Controls.Add(Me.Label5)
        Me.fraFBIType.Controls.Add(Me.lblCISDoc)
        Me.fraFBIType.Controls.Add(Me._OptFBIType_11)
        Me.fraFBIType.Controls.Add(Me._OptFBIType_10)
        Me.fraFBIType.Controls.Add(Me._OptFBIType_9)
        Me.fraFBIType.Controls.Add(Me._OptFBIType_8)
        Me.fraFBIType.Controls.Add(Me._OptFBIType_7)
        Me.fraFBIType.Controls.Add(Me._OptFBIType_6)
        Me.fraFBIType.Controls.Add(Me._OptFBIType_5)
        Me.fraFBIType.Controls.Add(Me._OptFBIType_4)
        Me.fraFBIType.Controls.Add(Me._OptFBIType_3)
        Me.fraFBIType.Controls.Add(Me._OptFBIType_2)
        Me.fraFBIType.Controls.Add(Me._OptFBIType_1)
        Me.fraFBIType.Controls.Add(Me._OptFBIType_0)
        Me.fraFBIType.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraFBIType.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraFBIType.Location = New System.Drawing.Point(16, 144)
        Me.fraFBIType.Name = "fraFBIType"
        Me.fraFBIType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraFBIType.Size = New System.Drawing.Size(432, 169)
        Me.fraFBIType.TabIndex = 21
        Me.fraFBIType.TabStop = False
        Me.fraFBIType.Text = "IN Year"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(321, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(23, 14)
        Me.Label6.TabIndex = 56
        Me.Label6.Text = "CIS"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(166, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(66, 14)
        Me.Label5.TabIndex = 55
        Me.Label5.Text = "End Of Year"
        '
        'lblCISDoc
        '
        Me.lblCISDoc.BackColor = System.Drawing.SystemColors.Control
        Me.lblCISDoc.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCISDoc.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCISDoc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCISDoc.Location = New System.Drawing.Point(287, 69)
        Me.lblCISDoc.Name = "lblCISDoc"
        Me.lblCISDoc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCISDoc.Size = New System.Drawing.Size(139, 92)
        Me.lblCISDoc.TabIndex = 54
        Me.lblCISDoc.Text = "To submit CIS Documents the company must have a UTR and Accounts Office Reference" & _
            " as well as a Tax District and PAYE Reference"
        Me.lblCISDoc.Visible = False
        '
        '_OptFBIType_11
        '
        Me._OptFBIType_11.BackColor = System.Drawing.SystemColors.Control
        Me._OptFBIType_11.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._OptFBIType_11.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptFBIType_11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._OptFBIType_11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptFBIType.SetIndex(Me._OptFBIType_11, CType(11, Short))
        Me._OptFBIType_11.Location = New System.Drawing.Point(8, 136)
        Me._OptFBIType_11.Name = "_OptFBIType_11"
        Me._OptFBIType_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptFBIType_11.Size = New System.Drawing.Size(89, 25)
        Me._OptFBIType_11.TabIndex = 8
        Me._OptFBIType_11.TabStop = True
        Me._OptFBIType_11.Text = "P46 (Ex-Pat)"
        Me._OptFBIType_11.UseVisualStyleBackColor = False
        Me._OptFBIType_11.Visible = False
        '
        '_OptFBIType_10
        '
        Me._OptFBIType_10.BackColor = System.Drawing.SystemColors.Control
        Me._OptFBIType_10.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._OptFBIType_10.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptFBIType_10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._OptFBIType_10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptFBIType.SetIndex(Me._OptFBIType_10, CType(10, Short))
        Me._OptFBIType_10.Location = New System.Drawing.Point(8, 64)
        Me._OptFBIType_10.Name = "_OptFBIType_10"
        Me._OptFBIType_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptFBIType_10.Size = New System.Drawing.Size(89, 25)
        Me._OptFBIType_10.TabIndex = 5
        Me._OptFBIType_10.TabStop = True
        Me._OptFBIType_10.Text = "P46 (Pension)"
        Me._OptFBIType_10.UseVisualStyleBackColor = False
        '
        '_OptFBIType_2
        '
        Me._OptFBIType_2.BackColor = System.Drawing.SystemColors.Control
        Me._OptFBIType_2.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._OptFBIType_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptFBIType_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._OptFBIType_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptFBIType.SetIndex(Me._OptFBIType_2, CType(2, Short))
        Me._OptFBIType_2.Location = New System.Drawing.Point(8, 88)
        Me._OptFBIType_2.Name = "_OptFBIType_2"
        Me._OptFBIType_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptFBIType_2.Size = New System.Drawing.Size(89, 25)
        Me._OptFBIType_2.TabIndex = 7
        Me._OptFBIType_2.TabStop = True
        Me._OptFBIType_2.Text = "P46"
        Me._OptFBIType_2.UseVisualStyleBackColor = False
        '
        '_OptFBIType_1
        '
        Me._OptFBIType_1.BackColor = System.Drawing.SystemColors.Control
        Me._OptFBIType_1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._OptFBIType_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptFBIType_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._OptFBIType_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptFBIType.SetIndex(Me._OptFBIType_1, CType(1, Short))
        Me._OptFBIType_1.Location = New System.Drawing.Point(8, 110)
        Me._OptFBIType_1.Name = "_OptFBIType_1"
        Me._OptFBIType_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptFBIType_1.Size = New System.Drawing.Size(89, 25)
        Me._OptFBIType_1.TabIndex = 6
        Me._OptFBIType_1.TabStop = True
        Me._OptFBIType_1.Text = "P45(3)"
        Me._OptFBIType_1.UseVisualStyleBackColor = False
        Me._OptFBIType_1.Visible = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.txtRetypePassword)
        Me.Frame1.Controls.Add(Me.txtPassword)
        Me.Frame1.Controls.Add(Me.txtSenderID)
        Me.Frame1.Controls.Add(Me.Label15)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(16, 16)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(432, 121)
        Me.Frame1.TabIndex = 18
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "ID Authentication"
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
        Me.Label15.TabIndex = 22
        Me.Label15.Text = "Retype Password"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(16, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(65, 17)
        Me.Label2.TabIndex = 20
        Me.Label2.Text = "Password"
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
        Me.Label1.TabIndex = 19
        Me.Label1.Text = "User ID"
        '
        'fraRTIType
        '
        Me.fraRTIType.BackColor = System.Drawing.SystemColors.Control
        Me.fraRTIType.Controls.Add(Me.optRTIResubmitCISMonthlyReturn)
        Me.fraRTIType.Controls.Add(Me.fraPayFrequency)
        Me.fraRTIType.Controls.Add(Me.optRTIEYU)
        Me.fraRTIType.Controls.Add(Me.optRTIEPS)
        Me.fraRTIType.Controls.Add(Me.optRTIFPS)
        Me.fraRTIType.Controls.Add(Me.Label4)
        Me.fraRTIType.Controls.Add(Me.lblRTICISDoc)
        Me.fraRTIType.Controls.Add(Me.optRTICISMonthlyReturn)
        Me.fraRTIType.Controls.Add(Me.optRTICISVerification)
        Me.fraRTIType.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraRTIType.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraRTIType.Location = New System.Drawing.Point(16, 144)
        Me.fraRTIType.Name = "fraRTIType"
        Me.fraRTIType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraRTIType.Size = New System.Drawing.Size(432, 292)
        Me.fraRTIType.TabIndex = 22
        Me.fraRTIType.TabStop = False
        Me.fraRTIType.Text = "RTI"
        '
        'fraPayFrequency
        '
        Me.fraPayFrequency.BackColor = System.Drawing.SystemColors.Control
        Me.fraPayFrequency.Controls.Add(Me.optWeekly)
        Me.fraPayFrequency.Controls.Add(Me.opt2Weekly)
        Me.fraPayFrequency.Controls.Add(Me.opt4Weekly)
        Me.fraPayFrequency.Controls.Add(Me.optMonthly)
        Me.fraPayFrequency.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraPayFrequency.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraPayFrequency.Location = New System.Drawing.Point(19, 136)
        Me.fraPayFrequency.Name = "fraPayFrequency"
        Me.fraPayFrequency.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPayFrequency.Size = New System.Drawing.Size(105, 105)
        Me.fraPayFrequency.TabIndex = 64
        Me.fraPayFrequency.TabStop = False
        Me.fraPayFrequency.Text = "Pay Frequency"
        Me.fraPayFrequency.Visible = False
        '
        'optWeekly
        '
        Me.optWeekly.BackColor = System.Drawing.SystemColors.Control
        Me.optWeekly.Cursor = System.Windows.Forms.Cursors.Default
        Me.optWeekly.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optWeekly.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optWeekly.Location = New System.Drawing.Point(8, 17)
        Me.optWeekly.Name = "optWeekly"
        Me.optWeekly.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optWeekly.Size = New System.Drawing.Size(87, 17)
        Me.optWeekly.TabIndex = 8
        Me.optWeekly.TabStop = True
        Me.optWeekly.Text = "Weekly"
        Me.optWeekly.UseVisualStyleBackColor = False
        '
        'opt2Weekly
        '
        Me.opt2Weekly.BackColor = System.Drawing.SystemColors.Control
        Me.opt2Weekly.Cursor = System.Windows.Forms.Cursors.Default
        Me.opt2Weekly.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opt2Weekly.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opt2Weekly.Location = New System.Drawing.Point(8, 39)
        Me.opt2Weekly.Name = "opt2Weekly"
        Me.opt2Weekly.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.opt2Weekly.Size = New System.Drawing.Size(87, 17)
        Me.opt2Weekly.TabIndex = 9
        Me.opt2Weekly.TabStop = True
        Me.opt2Weekly.Text = "2 Weekly"
        Me.opt2Weekly.UseVisualStyleBackColor = False
        '
        'opt4Weekly
        '
        Me.opt4Weekly.BackColor = System.Drawing.SystemColors.Control
        Me.opt4Weekly.Cursor = System.Windows.Forms.Cursors.Default
        Me.opt4Weekly.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opt4Weekly.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opt4Weekly.Location = New System.Drawing.Point(8, 61)
        Me.opt4Weekly.Name = "opt4Weekly"
        Me.opt4Weekly.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.opt4Weekly.Size = New System.Drawing.Size(87, 17)
        Me.opt4Weekly.TabIndex = 10
        Me.opt4Weekly.TabStop = True
        Me.opt4Weekly.Text = "4 Weekly"
        Me.opt4Weekly.UseVisualStyleBackColor = False
        '
        'optMonthly
        '
        Me.optMonthly.BackColor = System.Drawing.SystemColors.Control
        Me.optMonthly.Cursor = System.Windows.Forms.Cursors.Default
        Me.optMonthly.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optMonthly.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optMonthly.Location = New System.Drawing.Point(8, 83)
        Me.optMonthly.Name = "optMonthly"
        Me.optMonthly.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optMonthly.Size = New System.Drawing.Size(87, 17)
        Me.optMonthly.TabIndex = 7
        Me.optMonthly.TabStop = True
        Me.optMonthly.Text = "Monthly"
        Me.optMonthly.UseVisualStyleBackColor = False
        '
        'optRTIEYU
        '
        Me.optRTIEYU.AutoSize = True
        Me.optRTIEYU.Location = New System.Drawing.Point(19, 95)
        Me.optRTIEYU.Name = "optRTIEYU"
        Me.optRTIEYU.Size = New System.Drawing.Size(149, 18)
        Me.optRTIEYU.TabIndex = 63
        Me.optRTIEYU.TabStop = True
        Me.optRTIEYU.Text = "EYU - Earlier Year Update"
        Me.optRTIEYU.UseVisualStyleBackColor = True
        Me.optRTIEYU.Visible = False
        '
        'optRTIEPS
        '
        Me.optRTIEPS.AutoSize = True
        Me.optRTIEPS.Location = New System.Drawing.Point(19, 60)
        Me.optRTIEPS.Name = "optRTIEPS"
        Me.optRTIEPS.Size = New System.Drawing.Size(219, 18)
        Me.optRTIEPS.TabIndex = 57
        Me.optRTIEPS.TabStop = True
        Me.optRTIEPS.Text = "EPS - Employer Payment Summary (P32)"
        Me.optRTIEPS.UseVisualStyleBackColor = True
        '
        'optRTIFPS
        '
        Me.optRTIFPS.AutoSize = True
        Me.optRTIFPS.Location = New System.Drawing.Point(19, 23)
        Me.optRTIFPS.Name = "optRTIFPS"
        Me.optRTIFPS.Size = New System.Drawing.Size(199, 18)
        Me.optRTIFPS.TabIndex = 56
        Me.optRTIFPS.TabStop = True
        Me.optRTIFPS.Text = "FPS - Full Submission for Pay Period"
        Me.optRTIFPS.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(328, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(23, 14)
        Me.Label4.TabIndex = 55
        Me.Label4.Text = "CIS"
        '
        'lblRTICISDoc
        '
        Me.lblRTICISDoc.BackColor = System.Drawing.SystemColors.Control
        Me.lblRTICISDoc.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRTICISDoc.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRTICISDoc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRTICISDoc.Location = New System.Drawing.Point(285, 93)
        Me.lblRTICISDoc.Name = "lblRTICISDoc"
        Me.lblRTICISDoc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRTICISDoc.Size = New System.Drawing.Size(139, 92)
        Me.lblRTICISDoc.TabIndex = 54
        Me.lblRTICISDoc.Text = "To submit CIS Documents the company must have a UTR and Accounts Office Reference" & _
            " as well as a Tax District and PAYE Reference"
        Me.lblRTICISDoc.Visible = False
        '
        'cmdQueryEASSubmissionStatus
        '
        Me.cmdQueryEASSubmissionStatus.BackColor = System.Drawing.SystemColors.Control
        Me.cmdQueryEASSubmissionStatus.Location = New System.Drawing.Point(24, 453)
        Me.cmdQueryEASSubmissionStatus.Name = "cmdQueryEASSubmissionStatus"
        Me.cmdQueryEASSubmissionStatus.Size = New System.Drawing.Size(205, 32)
        Me.cmdQueryEASSubmissionStatus.TabIndex = 23
        Me.cmdQueryEASSubmissionStatus.Text = "Query EAS Submission Status"
        Me.cmdQueryEASSubmissionStatus.UseVisualStyleBackColor = False
        '
        'frmFBILogon
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(466, 498)
        Me.Controls.Add(Me.cmdQueryEASSubmissionStatus)
        Me.Controls.Add(Me.fraRTIType)
        Me.Controls.Add(Me.cmdVSIPS)
        Me.Controls.Add(Me.fraFBIType)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.Frame1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 29)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFBILogon"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "FBI Submission "
        Me.fraFBIType.ResumeLayout(False)
        Me.fraFBIType.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        CType(Me.OptFBIType, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraRTIType.ResumeLayout(False)
        Me.fraRTIType.PerformLayout()
        Me.fraPayFrequency.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents lblCISDoc As System.Windows.Forms.Label
    Public WithEvents fraRTIType As System.Windows.Forms.GroupBox
    Public WithEvents lblRTICISDoc As System.Windows.Forms.Label
    Public WithEvents optRTICISMonthlyReturn As System.Windows.Forms.RadioButton
    Public WithEvents optRTICISVerification As System.Windows.Forms.RadioButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents optRTIEPS As System.Windows.Forms.RadioButton
    Friend WithEvents optRTIFPS As System.Windows.Forms.RadioButton
    Friend WithEvents cmdQueryEASSubmissionStatus As System.Windows.Forms.Button
    Public WithEvents fraPayFrequency As System.Windows.Forms.GroupBox
    Public WithEvents optWeekly As System.Windows.Forms.RadioButton
    Public WithEvents opt2Weekly As System.Windows.Forms.RadioButton
    Public WithEvents opt4Weekly As System.Windows.Forms.RadioButton
    Public WithEvents optMonthly As System.Windows.Forms.RadioButton
    Friend WithEvents optRTIEYU As System.Windows.Forms.RadioButton
    Public WithEvents optRTIResubmitCISMonthlyReturn As System.Windows.Forms.RadioButton
#End Region
End Class
