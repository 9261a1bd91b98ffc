<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmRegistration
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
	Public WithEvents cmdRegister As System.Windows.Forms.Button
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents cmdCheck As System.Windows.Forms.Button
	Public WithEvents txtRegistrationName As System.Windows.Forms.TextBox
	Public WithEvents txtRegistrationCompany As System.Windows.Forms.TextBox
	Public WithEvents _txtRegistrationPin_0 As System.Windows.Forms.TextBox
	Public WithEvents _txtRegistrationPin_1 As System.Windows.Forms.TextBox
	Public WithEvents _txtRegistrationPin_2 As System.Windows.Forms.TextBox
	Public WithEvents _txtRegistrationPin_3 As System.Windows.Forms.TextBox
	Public WithEvents lblLicenseExpiryDate As System.Windows.Forms.Label
	Public WithEvents lblLicenseExpiryDatePrompt As System.Windows.Forms.Label
	Public WithEvents lblSpecial As System.Windows.Forms.Label
	Public WithEvents lblManagement As System.Windows.Forms.Label
	Public WithEvents lblPayrollBureau As System.Windows.Forms.Label
	Public WithEvents lblDemoMessage As System.Windows.Forms.Label
	Public WithEvents lblMaxCompanies As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_5 As System.Windows.Forms.Label
	Public WithEvents lblCYNETEC As System.Windows.Forms.Label
	Public WithEvents lblCYNETECMultiYear As System.Windows.Forms.Label
	Public WithEvents lblQPAY As System.Windows.Forms.Label
	Public WithEvents lblEmpMax As System.Windows.Forms.Label
	Public WithEvents lblUsrMax As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_3 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_7 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_6 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_8 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_0 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_1 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_2 As System.Windows.Forms.Label
	Public WithEvents lblFormLabel As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents txtRegistrationPin As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents lblBureau As System.Windows.Forms.Label
    Public WithEvents lblSpecialist As System.Windows.Forms.Label
    Public WithEvents lblLicenceExpired As System.Windows.Forms.Label
    Public WithEvents lblLicenceExpiredText As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents lblAutoEnrolment As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRegistration))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdRegister = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdCheck = New System.Windows.Forms.Button
        Me.txtRegistrationName = New System.Windows.Forms.TextBox
        Me.txtRegistrationCompany = New System.Windows.Forms.TextBox
        Me._txtRegistrationPin_0 = New System.Windows.Forms.TextBox
        Me._txtRegistrationPin_1 = New System.Windows.Forms.TextBox
        Me._txtRegistrationPin_2 = New System.Windows.Forms.TextBox
        Me._txtRegistrationPin_3 = New System.Windows.Forms.TextBox
        Me.lblLicenseExpiryDate = New System.Windows.Forms.Label
        Me.lblLicenseExpiryDatePrompt = New System.Windows.Forms.Label
        Me.lblSpecial = New System.Windows.Forms.Label
        Me.lblManagement = New System.Windows.Forms.Label
        Me.lblPayrollBureau = New System.Windows.Forms.Label
        Me.lblDemoMessage = New System.Windows.Forms.Label
        Me.lblMaxCompanies = New System.Windows.Forms.Label
        Me._lblFormLabel_5 = New System.Windows.Forms.Label
        Me.lblCYNETEC = New System.Windows.Forms.Label
        Me.lblCYNETECMultiYear = New System.Windows.Forms.Label
        Me.lblQPAY = New System.Windows.Forms.Label
        Me.lblEmpMax = New System.Windows.Forms.Label
        Me.lblUsrMax = New System.Windows.Forms.Label
        Me._lblFormLabel_3 = New System.Windows.Forms.Label
        Me._lblFormLabel_7 = New System.Windows.Forms.Label
        Me._lblFormLabel_6 = New System.Windows.Forms.Label
        Me._lblFormLabel_8 = New System.Windows.Forms.Label
        Me._lblFormLabel_0 = New System.Windows.Forms.Label
        Me._lblFormLabel_1 = New System.Windows.Forms.Label
        Me._lblFormLabel_2 = New System.Windows.Forms.Label
        Me.lblFormLabel = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.txtRegistrationPin = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.lblBureau = New System.Windows.Forms.Label
        Me.lblSpecialist = New System.Windows.Forms.Label
        Me.lblLicenceExpired = New System.Windows.Forms.Label
        Me.lblLicenceExpiredText = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblAutoEnrolment = New System.Windows.Forms.Label
        CType(Me.lblFormLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRegistrationPin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdRegister
        '
        Me.cmdRegister.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRegister.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRegister.Enabled = False
        Me.cmdRegister.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRegister.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRegister.Location = New System.Drawing.Point(221, 375)
        Me.cmdRegister.Name = "cmdRegister"
        Me.cmdRegister.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdRegister.Size = New System.Drawing.Size(81, 33)
        Me.cmdRegister.TabIndex = 7
        Me.cmdRegister.Text = "&Register"
        Me.cmdRegister.UseVisualStyleBackColor = False
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(325, 375)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(81, 33)
        Me.cmdCancel.TabIndex = 8
        Me.cmdCancel.Text = "&Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'cmdCheck
        '
        Me.cmdCheck.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCheck.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCheck.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCheck.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCheck.Location = New System.Drawing.Point(117, 375)
        Me.cmdCheck.Name = "cmdCheck"
        Me.cmdCheck.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCheck.Size = New System.Drawing.Size(81, 33)
        Me.cmdCheck.TabIndex = 6
        Me.cmdCheck.Text = "Chec&k"
        Me.cmdCheck.UseVisualStyleBackColor = False
        '
        'txtRegistrationName
        '
        Me.txtRegistrationName.AcceptsReturn = True
        Me.txtRegistrationName.BackColor = System.Drawing.SystemColors.Window
        Me.txtRegistrationName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRegistrationName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRegistrationName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRegistrationName.Location = New System.Drawing.Point(168, 101)
        Me.txtRegistrationName.MaxLength = 40
        Me.txtRegistrationName.Name = "txtRegistrationName"
        Me.txtRegistrationName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRegistrationName.Size = New System.Drawing.Size(238, 20)
        Me.txtRegistrationName.TabIndex = 0
        '
        'txtRegistrationCompany
        '
        Me.txtRegistrationCompany.AcceptsReturn = True
        Me.txtRegistrationCompany.BackColor = System.Drawing.SystemColors.Window
        Me.txtRegistrationCompany.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRegistrationCompany.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRegistrationCompany.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRegistrationCompany.Location = New System.Drawing.Point(168, 125)
        Me.txtRegistrationCompany.MaxLength = 40
        Me.txtRegistrationCompany.Name = "txtRegistrationCompany"
        Me.txtRegistrationCompany.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRegistrationCompany.Size = New System.Drawing.Size(238, 20)
        Me.txtRegistrationCompany.TabIndex = 1
        '
        '_txtRegistrationPin_0
        '
        Me._txtRegistrationPin_0.AcceptsReturn = True
        Me._txtRegistrationPin_0.BackColor = System.Drawing.SystemColors.Window
        Me._txtRegistrationPin_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtRegistrationPin_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtRegistrationPin_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRegistrationPin.SetIndex(Me._txtRegistrationPin_0, CType(0, Short))
        Me._txtRegistrationPin_0.Location = New System.Drawing.Point(168, 149)
        Me._txtRegistrationPin_0.MaxLength = 4
        Me._txtRegistrationPin_0.Name = "_txtRegistrationPin_0"
        Me._txtRegistrationPin_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtRegistrationPin_0.Size = New System.Drawing.Size(50, 20)
        Me._txtRegistrationPin_0.TabIndex = 2
        '
        '_txtRegistrationPin_1
        '
        Me._txtRegistrationPin_1.AcceptsReturn = True
        Me._txtRegistrationPin_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtRegistrationPin_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtRegistrationPin_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtRegistrationPin_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRegistrationPin.SetIndex(Me._txtRegistrationPin_1, CType(1, Short))
        Me._txtRegistrationPin_1.Location = New System.Drawing.Point(230, 149)
        Me._txtRegistrationPin_1.MaxLength = 4
        Me._txtRegistrationPin_1.Name = "_txtRegistrationPin_1"
        Me._txtRegistrationPin_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtRegistrationPin_1.Size = New System.Drawing.Size(50, 20)
        Me._txtRegistrationPin_1.TabIndex = 3
        '
        '_txtRegistrationPin_2
        '
        Me._txtRegistrationPin_2.AcceptsReturn = True
        Me._txtRegistrationPin_2.BackColor = System.Drawing.SystemColors.Window
        Me._txtRegistrationPin_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtRegistrationPin_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtRegistrationPin_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRegistrationPin.SetIndex(Me._txtRegistrationPin_2, CType(2, Short))
        Me._txtRegistrationPin_2.Location = New System.Drawing.Point(292, 149)
        Me._txtRegistrationPin_2.MaxLength = 4
        Me._txtRegistrationPin_2.Name = "_txtRegistrationPin_2"
        Me._txtRegistrationPin_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtRegistrationPin_2.Size = New System.Drawing.Size(50, 20)
        Me._txtRegistrationPin_2.TabIndex = 4
        '
        '_txtRegistrationPin_3
        '
        Me._txtRegistrationPin_3.AcceptsReturn = True
        Me._txtRegistrationPin_3.BackColor = System.Drawing.SystemColors.Window
        Me._txtRegistrationPin_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtRegistrationPin_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtRegistrationPin_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRegistrationPin.SetIndex(Me._txtRegistrationPin_3, CType(3, Short))
        Me._txtRegistrationPin_3.Location = New System.Drawing.Point(354, 149)
        Me._txtRegistrationPin_3.MaxLength = 4
        Me._txtRegistrationPin_3.Name = "_txtRegistrationPin_3"
        Me._txtRegistrationPin_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtRegistrationPin_3.Size = New System.Drawing.Size(50, 20)
        Me._txtRegistrationPin_3.TabIndex = 5
        '
        'lblLicenseExpiryDate
        '
        Me.lblLicenseExpiryDate.BackColor = System.Drawing.SystemColors.Control
        Me.lblLicenseExpiryDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLicenseExpiryDate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLicenseExpiryDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLicenseExpiryDate.Location = New System.Drawing.Point(172, 177)
        Me.lblLicenseExpiryDate.Name = "lblLicenseExpiryDate"
        Me.lblLicenseExpiryDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLicenseExpiryDate.Size = New System.Drawing.Size(74, 17)
        Me.lblLicenseExpiryDate.TabIndex = 28
        '
        'lblLicenseExpiryDatePrompt
        '
        Me.lblLicenseExpiryDatePrompt.BackColor = System.Drawing.SystemColors.Control
        Me.lblLicenseExpiryDatePrompt.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLicenseExpiryDatePrompt.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLicenseExpiryDatePrompt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLicenseExpiryDatePrompt.Location = New System.Drawing.Point(12, 177)
        Me.lblLicenseExpiryDatePrompt.Name = "lblLicenseExpiryDatePrompt"
        Me.lblLicenseExpiryDatePrompt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLicenseExpiryDatePrompt.Size = New System.Drawing.Size(138, 17)
        Me.lblLicenseExpiryDatePrompt.TabIndex = 27
        Me.lblLicenseExpiryDatePrompt.Text = "License Expires"
        Me.lblLicenseExpiryDatePrompt.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblSpecial
        '
        Me.lblSpecial.BackColor = System.Drawing.SystemColors.Control
        Me.lblSpecial.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSpecial.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSpecial.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSpecial.Location = New System.Drawing.Point(207, 273)
        Me.lblSpecial.Name = "lblSpecial"
        Me.lblSpecial.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSpecial.Size = New System.Drawing.Size(149, 15)
        Me.lblSpecial.TabIndex = 26
        Me.lblSpecial.Text = "Payroll Specialist"
        Me.lblSpecial.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblManagement
        '
        Me.lblManagement.BackColor = System.Drawing.SystemColors.Control
        Me.lblManagement.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblManagement.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblManagement.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblManagement.Location = New System.Drawing.Point(15, 225)
        Me.lblManagement.Name = "lblManagement"
        Me.lblManagement.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblManagement.Size = New System.Drawing.Size(135, 16)
        Me.lblManagement.TabIndex = 25
        Me.lblManagement.Text = "Payroll Management"
        Me.lblManagement.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblPayrollBureau
        '
        Me.lblPayrollBureau.BackColor = System.Drawing.SystemColors.Info
        Me.lblPayrollBureau.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPayrollBureau.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPayrollBureau.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPayrollBureau.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPayrollBureau.Location = New System.Drawing.Point(168, 272)
        Me.lblPayrollBureau.Name = "lblPayrollBureau"
        Me.lblPayrollBureau.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPayrollBureau.Size = New System.Drawing.Size(33, 17)
        Me.lblPayrollBureau.TabIndex = 24
        Me.lblPayrollBureau.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblDemoMessage
        '
        Me.lblDemoMessage.BackColor = System.Drawing.SystemColors.Control
        Me.lblDemoMessage.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDemoMessage.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDemoMessage.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDemoMessage.Location = New System.Drawing.Point(32, 339)
        Me.lblDemoMessage.Name = "lblDemoMessage"
        Me.lblDemoMessage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDemoMessage.Size = New System.Drawing.Size(353, 29)
        Me.lblDemoMessage.TabIndex = 23
        Me.lblDemoMessage.Text = "This license is for a Demonstration version and entitles the user to a 30 day tri" & _
            "al period."
        Me.lblDemoMessage.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblMaxCompanies
        '
        Me.lblMaxCompanies.BackColor = System.Drawing.SystemColors.Info
        Me.lblMaxCompanies.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMaxCompanies.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMaxCompanies.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMaxCompanies.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMaxCompanies.Location = New System.Drawing.Point(363, 223)
        Me.lblMaxCompanies.Name = "lblMaxCompanies"
        Me.lblMaxCompanies.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMaxCompanies.Size = New System.Drawing.Size(41, 17)
        Me.lblMaxCompanies.TabIndex = 22
        Me.lblMaxCompanies.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lblFormLabel_5
        '
        Me._lblFormLabel_5.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_5, CType(5, Short))
        Me._lblFormLabel_5.Location = New System.Drawing.Point(275, 223)
        Me._lblFormLabel_5.Name = "_lblFormLabel_5"
        Me._lblFormLabel_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_5.Size = New System.Drawing.Size(80, 17)
        Me._lblFormLabel_5.TabIndex = 21
        Me._lblFormLabel_5.Text = "Companies"
        Me._lblFormLabel_5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblCYNETEC
        '
        Me.lblCYNETEC.BackColor = System.Drawing.SystemColors.Info
        Me.lblCYNETEC.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCYNETEC.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCYNETEC.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCYNETEC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCYNETEC.Location = New System.Drawing.Point(168, 199)
        Me.lblCYNETEC.Name = "lblCYNETEC"
        Me.lblCYNETEC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCYNETEC.Size = New System.Drawing.Size(33, 17)
        Me.lblCYNETEC.TabIndex = 20
        Me.lblCYNETEC.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblCYNETECMultiYear
        '
        Me.lblCYNETECMultiYear.BackColor = System.Drawing.SystemColors.Info
        Me.lblCYNETECMultiYear.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCYNETECMultiYear.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCYNETECMultiYear.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCYNETECMultiYear.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCYNETECMultiYear.Location = New System.Drawing.Point(363, 198)
        Me.lblCYNETECMultiYear.Name = "lblCYNETECMultiYear"
        Me.lblCYNETECMultiYear.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCYNETECMultiYear.Size = New System.Drawing.Size(41, 17)
        Me.lblCYNETECMultiYear.TabIndex = 19
        Me.lblCYNETECMultiYear.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblQPAY
        '
        Me.lblQPAY.BackColor = System.Drawing.SystemColors.Info
        Me.lblQPAY.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblQPAY.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblQPAY.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQPAY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblQPAY.Location = New System.Drawing.Point(168, 223)
        Me.lblQPAY.Name = "lblQPAY"
        Me.lblQPAY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblQPAY.Size = New System.Drawing.Size(33, 17)
        Me.lblQPAY.TabIndex = 18
        Me.lblQPAY.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblEmpMax
        '
        Me.lblEmpMax.BackColor = System.Drawing.SystemColors.Info
        Me.lblEmpMax.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEmpMax.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEmpMax.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmpMax.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEmpMax.Location = New System.Drawing.Point(363, 247)
        Me.lblEmpMax.Name = "lblEmpMax"
        Me.lblEmpMax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEmpMax.Size = New System.Drawing.Size(41, 17)
        Me.lblEmpMax.TabIndex = 17
        Me.lblEmpMax.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblUsrMax
        '
        Me.lblUsrMax.BackColor = System.Drawing.SystemColors.Info
        Me.lblUsrMax.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblUsrMax.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblUsrMax.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUsrMax.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblUsrMax.Location = New System.Drawing.Point(168, 248)
        Me.lblUsrMax.Name = "lblUsrMax"
        Me.lblUsrMax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblUsrMax.Size = New System.Drawing.Size(33, 17)
        Me.lblUsrMax.TabIndex = 16
        Me.lblUsrMax.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lblFormLabel_3
        '
        Me._lblFormLabel_3.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_3, CType(3, Short))
        Me._lblFormLabel_3.Location = New System.Drawing.Point(3, 199)
        Me._lblFormLabel_3.Name = "_lblFormLabel_3"
        Me._lblFormLabel_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_3.Size = New System.Drawing.Size(147, 17)
        Me._lblFormLabel_3.TabIndex = 15
        Me._lblFormLabel_3.Text = "Current tax year calculator"
        Me._lblFormLabel_3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblFormLabel_7
        '
        Me._lblFormLabel_7.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_7, CType(7, Short))
        Me._lblFormLabel_7.Location = New System.Drawing.Point(270, 198)
        Me._lblFormLabel_7.Name = "_lblFormLabel_7"
        Me._lblFormLabel_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_7.Size = New System.Drawing.Size(85, 17)
        Me._lblFormLabel_7.TabIndex = 14
        Me._lblFormLabel_7.Text = "Multi tax year"
        Me._lblFormLabel_7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblFormLabel_6
        '
        Me._lblFormLabel_6.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_6, CType(6, Short))
        Me._lblFormLabel_6.Location = New System.Drawing.Point(18, 248)
        Me._lblFormLabel_6.Name = "_lblFormLabel_6"
        Me._lblFormLabel_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_6.Size = New System.Drawing.Size(132, 17)
        Me._lblFormLabel_6.TabIndex = 13
        Me._lblFormLabel_6.Text = "Users"
        Me._lblFormLabel_6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblFormLabel_8
        '
        Me._lblFormLabel_8.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_8, CType(8, Short))
        Me._lblFormLabel_8.Location = New System.Drawing.Point(275, 247)
        Me._lblFormLabel_8.Name = "_lblFormLabel_8"
        Me._lblFormLabel_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_8.Size = New System.Drawing.Size(80, 17)
        Me._lblFormLabel_8.TabIndex = 12
        Me._lblFormLabel_8.Text = "Employees"
        Me._lblFormLabel_8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblFormLabel_0
        '
        Me._lblFormLabel_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_0, CType(0, Short))
        Me._lblFormLabel_0.Location = New System.Drawing.Point(12, 104)
        Me._lblFormLabel_0.Name = "_lblFormLabel_0"
        Me._lblFormLabel_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_0.Size = New System.Drawing.Size(138, 17)
        Me._lblFormLabel_0.TabIndex = 11
        Me._lblFormLabel_0.Text = "Registration Name"
        Me._lblFormLabel_0.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblFormLabel_1
        '
        Me._lblFormLabel_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_1, CType(1, Short))
        Me._lblFormLabel_1.Location = New System.Drawing.Point(12, 128)
        Me._lblFormLabel_1.Name = "_lblFormLabel_1"
        Me._lblFormLabel_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_1.Size = New System.Drawing.Size(138, 17)
        Me._lblFormLabel_1.TabIndex = 10
        Me._lblFormLabel_1.Text = "Registration Company"
        Me._lblFormLabel_1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblFormLabel_2
        '
        Me._lblFormLabel_2.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_2, CType(2, Short))
        Me._lblFormLabel_2.Location = New System.Drawing.Point(12, 152)
        Me._lblFormLabel_2.Name = "_lblFormLabel_2"
        Me._lblFormLabel_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_2.Size = New System.Drawing.Size(138, 17)
        Me._lblFormLabel_2.TabIndex = 9
        Me._lblFormLabel_2.Text = "Registration PIN"
        Me._lblFormLabel_2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblBureau
        '
        Me.lblBureau.BackColor = System.Drawing.SystemColors.Control
        Me.lblBureau.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBureau.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBureau.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBureau.Location = New System.Drawing.Point(56, 273)
        Me.lblBureau.Name = "lblBureau"
        Me.lblBureau.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBureau.Size = New System.Drawing.Size(94, 18)
        Me.lblBureau.TabIndex = 30
        Me.lblBureau.Text = "Payroll Bureau"
        Me.lblBureau.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblSpecialist
        '
        Me.lblSpecialist.BackColor = System.Drawing.SystemColors.Info
        Me.lblSpecialist.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSpecialist.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSpecialist.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSpecialist.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSpecialist.Location = New System.Drawing.Point(363, 271)
        Me.lblSpecialist.Name = "lblSpecialist"
        Me.lblSpecialist.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSpecialist.Size = New System.Drawing.Size(41, 19)
        Me.lblSpecialist.TabIndex = 31
        Me.lblSpecialist.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblLicenceExpired
        '
        Me.lblLicenceExpired.BackColor = System.Drawing.SystemColors.Control
        Me.lblLicenceExpired.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLicenceExpired.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLicenceExpired.ForeColor = System.Drawing.Color.Red
        Me.lblLicenceExpired.Location = New System.Drawing.Point(5, 9)
        Me.lblLicenceExpired.Name = "lblLicenceExpired"
        Me.lblLicenceExpired.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLicenceExpired.Size = New System.Drawing.Size(355, 20)
        Me.lblLicenceExpired.TabIndex = 32
        Me.lblLicenceExpired.Text = "License Expires"
        Me.lblLicenceExpired.Visible = False
        '
        'lblLicenceExpiredText
        '
        Me.lblLicenceExpiredText.BackColor = System.Drawing.SystemColors.Control
        Me.lblLicenceExpiredText.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLicenceExpiredText.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLicenceExpiredText.ForeColor = System.Drawing.Color.Red
        Me.lblLicenceExpiredText.Location = New System.Drawing.Point(6, 29)
        Me.lblLicenceExpiredText.Name = "lblLicenceExpiredText"
        Me.lblLicenceExpiredText.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLicenceExpiredText.Size = New System.Drawing.Size(400, 69)
        Me.lblLicenceExpiredText.TabIndex = 33
        Me.lblLicenceExpiredText.Text = "License Expires"
        Me.lblLicenceExpiredText.Visible = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(56, 300)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(94, 18)
        Me.Label1.TabIndex = 35
        Me.Label1.Text = "Auto Enrolment"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblAutoEnrolment
        '
        Me.lblAutoEnrolment.BackColor = System.Drawing.SystemColors.Info
        Me.lblAutoEnrolment.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblAutoEnrolment.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAutoEnrolment.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAutoEnrolment.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAutoEnrolment.Location = New System.Drawing.Point(168, 299)
        Me.lblAutoEnrolment.Name = "lblAutoEnrolment"
        Me.lblAutoEnrolment.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAutoEnrolment.Size = New System.Drawing.Size(33, 17)
        Me.lblAutoEnrolment.TabIndex = 34
        Me.lblAutoEnrolment.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'frmRegistration
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(427, 420)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblAutoEnrolment)
        Me.Controls.Add(Me.lblLicenceExpiredText)
        Me.Controls.Add(Me.lblLicenceExpired)
        Me.Controls.Add(Me.lblSpecialist)
        Me.Controls.Add(Me.lblBureau)
        Me.Controls.Add(Me.cmdRegister)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdCheck)
        Me.Controls.Add(Me.txtRegistrationName)
        Me.Controls.Add(Me.txtRegistrationCompany)
        Me.Controls.Add(Me._txtRegistrationPin_0)
        Me.Controls.Add(Me._txtRegistrationPin_1)
        Me.Controls.Add(Me._txtRegistrationPin_2)
        Me.Controls.Add(Me._txtRegistrationPin_3)
        Me.Controls.Add(Me.lblLicenseExpiryDate)
        Me.Controls.Add(Me.lblLicenseExpiryDatePrompt)
        Me.Controls.Add(Me.lblSpecial)
        Me.Controls.Add(Me.lblManagement)
        Me.Controls.Add(Me.lblPayrollBureau)
        Me.Controls.Add(Me.lblDemoMessage)
        Me.Controls.Add(Me.lblMaxCompanies)
        Me.Controls.Add(Me._lblFormLabel_5)
        Me.Controls.Add(Me.lblCYNETEC)
        Me.Controls.Add(Me.lblCYNETECMultiYear)
        Me.Controls.Add(Me.lblQPAY)
        Me.Controls.Add(Me.lblEmpMax)
        Me.Controls.Add(Me.lblUsrMax)
        Me.Controls.Add(Me._lblFormLabel_3)
        Me.Controls.Add(Me._lblFormLabel_7)
        Me.Controls.Add(Me._lblFormLabel_6)
        Me.Controls.Add(Me._lblFormLabel_8)
        Me.Controls.Add(Me._lblFormLabel_0)
        Me.Controls.Add(Me._lblFormLabel_1)
        Me.Controls.Add(Me._lblFormLabel_2)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRegistration"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Registration"
        CType(Me.lblFormLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRegistrationPin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
