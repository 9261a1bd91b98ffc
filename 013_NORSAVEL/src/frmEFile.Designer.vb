<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEFile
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
	Public WithEvents cmdSubmit As System.Windows.Forms.Button
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents cmdPrintP45 As System.Windows.Forms.Button
    Public WithEvents cmdEfile As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdSubmit = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdPrintP45 = New System.Windows.Forms.Button
        Me.cmdEfile = New System.Windows.Forms.Button
        Me.cmdPrintPlainPaperP45 = New System.Windows.Forms.Button
        Me.grpAuth = New System.Windows.Forms.GroupBox
        Me.txtCredentials = New System.Windows.Forms.TextBox
        Me.txtSenderID = New System.Windows.Forms.TextBox
        Me.txtPassword = New System.Windows.Forms.TextBox
        Me.txtRetypePassword = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.chkTestWebsite = New System.Windows.Forms.CheckBox
        Me.lblTimeStamp = New System.Windows.Forms.Label
        Me.mecTimeStamp = New System.Windows.Forms.MaskedTextBox
        Me._lblFormLabel_6 = New System.Windows.Forms.Label
        Me._lblFormLabel_5 = New System.Windows.Forms.Label
        Me._lblFormLabel_4 = New System.Windows.Forms.Label
        Me.lblTaxDistrictName = New System.Windows.Forms.Label
        Me.txtTaxDistrictRef = New System.Windows.Forms.TextBox
        Me.cmdTaxDistrict = New System.Windows.Forms.Button
        Me.cboTaxDistrict = New System.Windows.Forms.ComboBox
        Me.fraTaxDistrict = New System.Windows.Forms.GroupBox
        Me.txtTaxDistrictDetails = New System.Windows.Forms.TextBox
        Me.grpWarning = New System.Windows.Forms.GroupBox
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.grpAuth.SuspendLayout()
        Me.fraTaxDistrict.SuspendLayout()
        Me.grpWarning.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdSubmit
        '
        Me.cmdSubmit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSubmit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSubmit.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSubmit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSubmit.Location = New System.Drawing.Point(168, 431)
        Me.cmdSubmit.Name = "cmdSubmit"
        Me.cmdSubmit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSubmit.Size = New System.Drawing.Size(65, 43)
        Me.cmdSubmit.TabIndex = 12
        Me.cmdSubmit.Text = "Submit"
        Me.cmdSubmit.UseVisualStyleBackColor = False
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(320, 431)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(73, 43)
        Me.cmdCancel.TabIndex = 14
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'cmdPrintP45
        '
        Me.cmdPrintP45.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPrintP45.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPrintP45.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrintP45.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPrintP45.Location = New System.Drawing.Point(8, 431)
        Me.cmdPrintP45.Name = "cmdPrintP45"
        Me.cmdPrintP45.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPrintP45.Size = New System.Drawing.Size(73, 43)
        Me.cmdPrintP45.TabIndex = 10
        Me.cmdPrintP45.Text = "Print P45"
        Me.cmdPrintP45.UseVisualStyleBackColor = False
        '
        'cmdEfile
        '
        Me.cmdEfile.BackColor = System.Drawing.SystemColors.Control
        Me.cmdEfile.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdEfile.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEfile.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEfile.Location = New System.Drawing.Point(239, 431)
        Me.cmdEfile.Name = "cmdEfile"
        Me.cmdEfile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdEfile.Size = New System.Drawing.Size(75, 43)
        Me.cmdEfile.TabIndex = 13
        Me.cmdEfile.Text = "Schedule Submission"
        Me.cmdEfile.UseVisualStyleBackColor = False
        '
        'cmdPrintPlainPaperP45
        '
        Me.cmdPrintPlainPaperP45.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPrintPlainPaperP45.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPrintPlainPaperP45.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrintPlainPaperP45.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPrintPlainPaperP45.Location = New System.Drawing.Point(87, 431)
        Me.cmdPrintPlainPaperP45.Name = "cmdPrintPlainPaperP45"
        Me.cmdPrintPlainPaperP45.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPrintPlainPaperP45.Size = New System.Drawing.Size(75, 43)
        Me.cmdPrintPlainPaperP45.TabIndex = 11
        Me.cmdPrintPlainPaperP45.Text = "Print P45 Plain Paper"
        Me.cmdPrintPlainPaperP45.UseVisualStyleBackColor = False
        '
        'grpAuth
        '
        Me.grpAuth.BackColor = System.Drawing.SystemColors.Control
        Me.grpAuth.Controls.Add(Me.txtCredentials)
        Me.grpAuth.Controls.Add(Me.txtSenderID)
        Me.grpAuth.Controls.Add(Me.txtPassword)
        Me.grpAuth.Controls.Add(Me.txtRetypePassword)
        Me.grpAuth.Controls.Add(Me.Label3)
        Me.grpAuth.Controls.Add(Me.Label4)
        Me.grpAuth.Controls.Add(Me.Label5)
        Me.grpAuth.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpAuth.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grpAuth.Location = New System.Drawing.Point(8, 144)
        Me.grpAuth.Name = "grpAuth"
        Me.grpAuth.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.grpAuth.Size = New System.Drawing.Size(376, 121)
        Me.grpAuth.TabIndex = 7
        Me.grpAuth.TabStop = False
        Me.grpAuth.Text = "ID Authentication"
        '
        'txtCredentials
        '
        Me.txtCredentials.BackColor = System.Drawing.SystemColors.Control
        Me.txtCredentials.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCredentials.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCredentials.ForeColor = System.Drawing.Color.Red
        Me.txtCredentials.Location = New System.Drawing.Point(6, 85)
        Me.txtCredentials.Multiline = True
        Me.txtCredentials.Name = "txtCredentials"
        Me.txtCredentials.Size = New System.Drawing.Size(364, 30)
        Me.txtCredentials.TabIndex = 53
        Me.txtCredentials.Text = "You must enter your Government Gateway credentials to submit this document online" & _
            "."
        '
        'txtSenderID
        '
        Me.txtSenderID.AcceptsReturn = True
        Me.txtSenderID.BackColor = System.Drawing.SystemColors.Window
        Me.txtSenderID.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSenderID.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSenderID.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSenderID.Location = New System.Drawing.Point(198, 16)
        Me.txtSenderID.MaxLength = 0
        Me.txtSenderID.Name = "txtSenderID"
        Me.txtSenderID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSenderID.Size = New System.Drawing.Size(129, 20)
        Me.txtSenderID.TabIndex = 5
        '
        'txtPassword
        '
        Me.txtPassword.AcceptsReturn = True
        Me.txtPassword.BackColor = System.Drawing.SystemColors.Window
        Me.txtPassword.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPassword.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPassword.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPassword.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtPassword.Location = New System.Drawing.Point(198, 40)
        Me.txtPassword.MaxLength = 12
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPassword.Size = New System.Drawing.Size(129, 20)
        Me.txtPassword.TabIndex = 6
        '
        'txtRetypePassword
        '
        Me.txtRetypePassword.AcceptsReturn = True
        Me.txtRetypePassword.BackColor = System.Drawing.SystemColors.Window
        Me.txtRetypePassword.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRetypePassword.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRetypePassword.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRetypePassword.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtRetypePassword.Location = New System.Drawing.Point(198, 64)
        Me.txtRetypePassword.MaxLength = 12
        Me.txtRetypePassword.Name = "txtRetypePassword"
        Me.txtRetypePassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtRetypePassword.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRetypePassword.Size = New System.Drawing.Size(129, 20)
        Me.txtRetypePassword.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(25, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(65, 17)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "User ID"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(25, 40)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(65, 17)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Password"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(25, 64)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(113, 17)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Retype Password"
        '
        'chkTestWebsite
        '
        Me.chkTestWebsite.BackColor = System.Drawing.SystemColors.Control
        Me.chkTestWebsite.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkTestWebsite.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTestWebsite.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkTestWebsite.Location = New System.Drawing.Point(11, 282)
        Me.chkTestWebsite.Name = "chkTestWebsite"
        Me.chkTestWebsite.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkTestWebsite.Size = New System.Drawing.Size(89, 17)
        Me.chkTestWebsite.TabIndex = 8
        Me.chkTestWebsite.Text = "Vsips Test "
        Me.chkTestWebsite.UseVisualStyleBackColor = False
        '
        'lblTimeStamp
        '
        Me.lblTimeStamp.BackColor = System.Drawing.SystemColors.Control
        Me.lblTimeStamp.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTimeStamp.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTimeStamp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTimeStamp.Location = New System.Drawing.Point(136, 282)
        Me.lblTimeStamp.Name = "lblTimeStamp"
        Me.lblTimeStamp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTimeStamp.Size = New System.Drawing.Size(65, 17)
        Me.lblTimeStamp.TabIndex = 47
        Me.lblTimeStamp.Text = "Time Stamp"
        '
        'mecTimeStamp
        '
        Me.mecTimeStamp.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mecTimeStamp.Location = New System.Drawing.Point(207, 279)
        Me.mecTimeStamp.Mask = "##/##/####"
        Me.mecTimeStamp.Name = "mecTimeStamp"
        Me.mecTimeStamp.Size = New System.Drawing.Size(84, 20)
        Me.mecTimeStamp.TabIndex = 48
        Me.mecTimeStamp.Tag = ""
        '
        '_lblFormLabel_6
        '
        Me._lblFormLabel_6.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblFormLabel_6.Location = New System.Drawing.Point(8, 48)
        Me._lblFormLabel_6.Name = "_lblFormLabel_6"
        Me._lblFormLabel_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_6.Size = New System.Drawing.Size(51, 17)
        Me._lblFormLabel_6.TabIndex = 201
        Me._lblFormLabel_6.Text = "Name"
        '
        '_lblFormLabel_5
        '
        Me._lblFormLabel_5.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblFormLabel_5.Location = New System.Drawing.Point(168, 25)
        Me._lblFormLabel_5.Name = "_lblFormLabel_5"
        Me._lblFormLabel_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_5.Size = New System.Drawing.Size(25, 17)
        Me._lblFormLabel_5.TabIndex = 202
        Me._lblFormLabel_5.Text = "Ref."
        Me._lblFormLabel_5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblFormLabel_4
        '
        Me._lblFormLabel_4.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblFormLabel_4.Location = New System.Drawing.Point(8, 26)
        Me._lblFormLabel_4.Name = "_lblFormLabel_4"
        Me._lblFormLabel_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_4.Size = New System.Drawing.Size(45, 20)
        Me._lblFormLabel_4.TabIndex = 203
        Me._lblFormLabel_4.Text = "Number"
        '
        'lblTaxDistrictName
        '
        Me.lblTaxDistrictName.BackColor = System.Drawing.SystemColors.Window
        Me.lblTaxDistrictName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTaxDistrictName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTaxDistrictName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTaxDistrictName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTaxDistrictName.Location = New System.Drawing.Point(48, 48)
        Me.lblTaxDistrictName.Name = "lblTaxDistrictName"
        Me.lblTaxDistrictName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTaxDistrictName.Size = New System.Drawing.Size(249, 19)
        Me.lblTaxDistrictName.TabIndex = 3
        '
        'txtTaxDistrictRef
        '
        Me.txtTaxDistrictRef.AcceptsReturn = True
        Me.txtTaxDistrictRef.BackColor = System.Drawing.SystemColors.Window
        Me.txtTaxDistrictRef.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTaxDistrictRef.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTaxDistrictRef.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTaxDistrictRef.Location = New System.Drawing.Point(192, 24)
        Me.txtTaxDistrictRef.MaxLength = 10
        Me.txtTaxDistrictRef.Name = "txtTaxDistrictRef"
        Me.txtTaxDistrictRef.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTaxDistrictRef.Size = New System.Drawing.Size(105, 20)
        Me.txtTaxDistrictRef.TabIndex = 2
        Me.txtTaxDistrictRef.Tag = "TaxDistrictRef|1"
        '
        'cmdTaxDistrict
        '
        Me.cmdTaxDistrict.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTaxDistrict.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdTaxDistrict.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTaxDistrict.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTaxDistrict.Location = New System.Drawing.Point(128, 11)
        Me.cmdTaxDistrict.Name = "cmdTaxDistrict"
        Me.cmdTaxDistrict.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdTaxDistrict.Size = New System.Drawing.Size(38, 36)
        Me.cmdTaxDistrict.TabIndex = 1
        Me.cmdTaxDistrict.Text = "Add New"
        Me.cmdTaxDistrict.UseVisualStyleBackColor = False
        '
        'cboTaxDistrict
        '
        Me.cboTaxDistrict.BackColor = System.Drawing.SystemColors.Window
        Me.cboTaxDistrict.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboTaxDistrict.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTaxDistrict.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboTaxDistrict.Location = New System.Drawing.Point(48, 24)
        Me.cboTaxDistrict.MaxLength = 3
        Me.cboTaxDistrict.Name = "cboTaxDistrict"
        Me.cboTaxDistrict.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboTaxDistrict.Size = New System.Drawing.Size(73, 22)
        Me.cboTaxDistrict.Sorted = True
        Me.cboTaxDistrict.TabIndex = 0
        '
        'fraTaxDistrict
        '
        Me.fraTaxDistrict.BackColor = System.Drawing.SystemColors.Control
        Me.fraTaxDistrict.Controls.Add(Me.txtTaxDistrictDetails)
        Me.fraTaxDistrict.Controls.Add(Me.cboTaxDistrict)
        Me.fraTaxDistrict.Controls.Add(Me.cmdTaxDistrict)
        Me.fraTaxDistrict.Controls.Add(Me.txtTaxDistrictRef)
        Me.fraTaxDistrict.Controls.Add(Me.lblTaxDistrictName)
        Me.fraTaxDistrict.Controls.Add(Me._lblFormLabel_4)
        Me.fraTaxDistrict.Controls.Add(Me._lblFormLabel_5)
        Me.fraTaxDistrict.Controls.Add(Me._lblFormLabel_6)
        Me.fraTaxDistrict.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraTaxDistrict.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraTaxDistrict.Location = New System.Drawing.Point(8, 12)
        Me.fraTaxDistrict.Name = "fraTaxDistrict"
        Me.fraTaxDistrict.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraTaxDistrict.Size = New System.Drawing.Size(376, 114)
        Me.fraTaxDistrict.TabIndex = 341
        Me.fraTaxDistrict.TabStop = False
        Me.fraTaxDistrict.Text = "Tax District"
        '
        'txtTaxDistrictDetails
        '
        Me.txtTaxDistrictDetails.BackColor = System.Drawing.SystemColors.Control
        Me.txtTaxDistrictDetails.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTaxDistrictDetails.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTaxDistrictDetails.ForeColor = System.Drawing.Color.Red
        Me.txtTaxDistrictDetails.Location = New System.Drawing.Point(6, 78)
        Me.txtTaxDistrictDetails.Multiline = True
        Me.txtTaxDistrictDetails.Name = "txtTaxDistrictDetails"
        Me.txtTaxDistrictDetails.Size = New System.Drawing.Size(364, 30)
        Me.txtTaxDistrictDetails.TabIndex = 4
        Me.txtTaxDistrictDetails.Text = "You must enter the Tax District Number and Reference to submit this document onli" & _
            "ne."
        '
        'grpWarning
        '
        Me.grpWarning.Controls.Add(Me.TextBox2)
        Me.grpWarning.Controls.Add(Me.TextBox1)
        Me.grpWarning.Location = New System.Drawing.Point(11, 307)
        Me.grpWarning.Name = "grpWarning"
        Me.grpWarning.Size = New System.Drawing.Size(374, 115)
        Me.grpWarning.TabIndex = 342
        Me.grpWarning.TabStop = False
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.ForeColor = System.Drawing.Color.Red
        Me.TextBox2.Location = New System.Drawing.Point(1, 62)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(364, 47)
        Me.TextBox2.TabIndex = 55
        Me.TextBox2.Text = "You must not send HMRC a paper copy of the form, even as a duplicate or in advanc" & _
            "e of filing online or you will be charged a penalty."
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.ForeColor = System.Drawing.Color.Red
        Me.TextBox1.Location = New System.Drawing.Point(3, 19)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(364, 30)
        Me.TextBox1.TabIndex = 54
        Me.TextBox1.Text = "You are, unless you have exemptions, required to file P45's on-line to HMRC from " & _
            "5th April 2011."
        '
        'frmEFile
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(396, 486)
        Me.Controls.Add(Me.grpWarning)
        Me.Controls.Add(Me.fraTaxDistrict)
        Me.Controls.Add(Me.mecTimeStamp)
        Me.Controls.Add(Me.cmdPrintPlainPaperP45)
        Me.Controls.Add(Me.lblTimeStamp)
        Me.Controls.Add(Me.cmdSubmit)
        Me.Controls.Add(Me.chkTestWebsite)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdPrintP45)
        Me.Controls.Add(Me.grpAuth)
        Me.Controls.Add(Me.cmdEfile)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 29)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmEFile"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Form1"
        Me.grpAuth.ResumeLayout(False)
        Me.grpAuth.PerformLayout()
        Me.fraTaxDistrict.ResumeLayout(False)
        Me.fraTaxDistrict.PerformLayout()
        Me.grpWarning.ResumeLayout(False)
        Me.grpWarning.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents cmdPrintPlainPaperP45 As System.Windows.Forms.Button
    Public WithEvents grpAuth As System.Windows.Forms.GroupBox
    Friend WithEvents txtCredentials As System.Windows.Forms.TextBox
    Public WithEvents txtSenderID As System.Windows.Forms.TextBox
    Public WithEvents txtPassword As System.Windows.Forms.TextBox
    Public WithEvents txtRetypePassword As System.Windows.Forms.TextBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents chkTestWebsite As System.Windows.Forms.CheckBox
    Public WithEvents lblTimeStamp As System.Windows.Forms.Label
    Public WithEvents mecTimeStamp As System.Windows.Forms.MaskedTextBox
    Public WithEvents _lblFormLabel_6 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_5 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_4 As System.Windows.Forms.Label
    Public WithEvents lblTaxDistrictName As System.Windows.Forms.Label
    Public WithEvents txtTaxDistrictRef As System.Windows.Forms.TextBox
    Public WithEvents cmdTaxDistrict As System.Windows.Forms.Button
    Public WithEvents cboTaxDistrict As System.Windows.Forms.ComboBox
    Public WithEvents fraTaxDistrict As System.Windows.Forms.GroupBox
    Friend WithEvents txtTaxDistrictDetails As System.Windows.Forms.TextBox
    Friend WithEvents grpWarning As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
#End Region
End Class
