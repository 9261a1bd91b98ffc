Partial Class frmStandardGLCodes
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmStandardGLCodes))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.cboBS_AEODeductions = New System.Windows.Forms.ComboBox
		Me.cboBS_LoanDeductions = New System.Windows.Forms.ComboBox
		Me.cboCompany = New System.Windows.Forms.ComboBox
		Me.cboBS_SPPCompensation = New System.Windows.Forms.ComboBox
		Me.cboBS_SPPRecovery = New System.Windows.Forms.ComboBox
		Me.cboBS_SAPCompensation = New System.Windows.Forms.ComboBox
		Me.cboBS_SAPRecovery = New System.Windows.Forms.ComboBox
		Me.cboBS_SMPCompensation = New System.Windows.Forms.ComboBox
		Me.cboBS_SMPRecovery = New System.Windows.Forms.ComboBox
		Me.cboBS_SSPRecovery = New System.Windows.Forms.ComboBox
		Me.cboBS_StudentLoan = New System.Windows.Forms.ComboBox
		Me.cboBS_EmployerPension = New System.Windows.Forms.ComboBox
		Me.cboBS_EmployeePension = New System.Windows.Forms.ComboBox
		Me.cboBS_NetEmployerNI = New System.Windows.Forms.ComboBox
		Me.cboBS_NetEmployeeNI = New System.Windows.Forms.ComboBox
		Me.cboBS_TaxPaid = New System.Windows.Forms.ComboBox
		Me.cmdClose = New System.Windows.Forms.Button
		Me.cmdSave = New System.Windows.Forms.Button
		Me._lblFormLabel_24 = New System.Windows.Forms.Label
		Me._lblFormLabel_23 = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me._lblFormLabel_20 = New System.Windows.Forms.Label
		Me._lblFormLabel_19 = New System.Windows.Forms.Label
		Me._lblFormLabel_18 = New System.Windows.Forms.Label
		Me._lblFormLabel_14 = New System.Windows.Forms.Label
		Me._lblFormLabel_17 = New System.Windows.Forms.Label
		Me._lblFormLabel_16 = New System.Windows.Forms.Label
		Me._lblFormLabel_15 = New System.Windows.Forms.Label
		Me._lblFormLabel_13 = New System.Windows.Forms.Label
		Me._lblFormLabel_6 = New System.Windows.Forms.Label
		Me._lblFormLabel_5 = New System.Windows.Forms.Label
		Me._lblFormLabel_4 = New System.Windows.Forms.Label
		Me._lblFormLabel_3 = New System.Windows.Forms.Label
		Me._lblFormLabel_2 = New System.Windows.Forms.Label
		Me._lblFormLabel_1 = New System.Windows.Forms.Label
		Me._lblFormLabel_0 = New System.Windows.Forms.Label
		Me.lblFormLabel = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
		Me.cboPL_SPPPaid = New System.Windows.Forms.ComboBox
		Me.cboPL_SAPPaid = New System.Windows.Forms.ComboBox
		Me.cboPL_SMPPaid = New System.Windows.Forms.ComboBox
		Me.cboPL_SSPPaid = New System.Windows.Forms.ComboBox
		Me.cboPL_AEOAdminCharges = New System.Windows.Forms.ComboBox
		Me.cboPL_NetEmployerNI = New System.Windows.Forms.ComboBox
		Me.cboPL_EmployerPension = New System.Windows.Forms.ComboBox
		Me.cboPL_TotalGrossPay = New System.Windows.Forms.ComboBox
		Me.cboPL_BasicPay = New System.Windows.Forms.ComboBox
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label4 = New System.Windows.Forms.Label
		Me.Label5 = New System.Windows.Forms.Label
		Me.Label6 = New System.Windows.Forms.Label
		Me.lbl = New System.Windows.Forms.Label
		Me.Label9 = New System.Windows.Forms.Label
		Me.Label10 = New System.Windows.Forms.Label
		Me.Label11 = New System.Windows.Forms.Label
		Me.Label12 = New System.Windows.Forms.Label
		Me.Label13 = New System.Windows.Forms.Label
		Me.cboPL_SPPCompensation = New System.Windows.Forms.ComboBox
		Me.cboPL_SPPRecovery = New System.Windows.Forms.ComboBox
		Me.cboPL_SAPCompensation = New System.Windows.Forms.ComboBox
		Me.cboPL_SAPRecovery = New System.Windows.Forms.ComboBox
		Me.cboPL_SMPCompensation = New System.Windows.Forms.ComboBox
		Me.cboPL_SMPRecovery = New System.Windows.Forms.ComboBox
		Me.cboPL_SSPRecovery = New System.Windows.Forms.ComboBox
		Me.Label16 = New System.Windows.Forms.Label
		Me.Label17 = New System.Windows.Forms.Label
		Me.Label18 = New System.Windows.Forms.Label
		Me.Label19 = New System.Windows.Forms.Label
		Me.Label20 = New System.Windows.Forms.Label
		Me.Label21 = New System.Windows.Forms.Label
		Me.Label22 = New System.Windows.Forms.Label
		Me.Label23 = New System.Windows.Forms.Label
		Me.cboBS_NetPay = New System.Windows.Forms.ComboBox
		Me.Label24 = New System.Windows.Forms.Label
		Me.cmdSet = New System.Windows.Forms.Button
		Me.fraBalancingJournals = New System.Windows.Forms.GroupBox
		Me.txtBalancingJournals = New System.Windows.Forms.TextBox
		Me.cmdSetSage = New System.Windows.Forms.Button
		Me.Label3 = New System.Windows.Forms.Label
		Me.cboPLSalaryExchange = New System.Windows.Forms.ComboBox
		Me.cboBS_ShPPCompensation = New System.Windows.Forms.ComboBox
		Me.cboBS_ShPPRecovery = New System.Windows.Forms.ComboBox
		Me.Label7 = New System.Windows.Forms.Label
		Me.Label8 = New System.Windows.Forms.Label
		Me.cboPL_ShPPaid = New System.Windows.Forms.ComboBox
		Me.Label26 = New System.Windows.Forms.Label
		Me.cboPL_ShPPCompensation = New System.Windows.Forms.ComboBox
		Me.cboPL_ShPPRecovery = New System.Windows.Forms.ComboBox
		Me.Label27 = New System.Windows.Forms.Label
		Me.Label28 = New System.Windows.Forms.Label
		CType(Me.lblFormLabel, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.fraBalancingJournals.SuspendLayout()
		Me.SuspendLayout()
		'
		'cboBS_AEODeductions
		'
		Me.cboBS_AEODeductions.BackColor = System.Drawing.SystemColors.Window
		Me.cboBS_AEODeductions.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboBS_AEODeductions.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboBS_AEODeductions.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboBS_AEODeductions.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboBS_AEODeductions.Location = New System.Drawing.Point(102, 230)
		Me.cboBS_AEODeductions.Name = "cboBS_AEODeductions"
		Me.cboBS_AEODeductions.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboBS_AEODeductions.Size = New System.Drawing.Size(130, 22)
		Me.cboBS_AEODeductions.TabIndex = 70
		'
		'cboBS_LoanDeductions
		'
		Me.cboBS_LoanDeductions.BackColor = System.Drawing.SystemColors.Window
		Me.cboBS_LoanDeductions.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboBS_LoanDeductions.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboBS_LoanDeductions.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboBS_LoanDeductions.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboBS_LoanDeductions.Location = New System.Drawing.Point(103, 257)
		Me.cboBS_LoanDeductions.Name = "cboBS_LoanDeductions"
		Me.cboBS_LoanDeductions.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboBS_LoanDeductions.Size = New System.Drawing.Size(130, 22)
		Me.cboBS_LoanDeductions.TabIndex = 75
		'
		'cboCompany
		'
		Me.cboCompany.BackColor = System.Drawing.SystemColors.Window
		Me.cboCompany.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboCompany.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboCompany.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboCompany.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboCompany.Location = New System.Drawing.Point(112, 12)
		Me.cboCompany.Name = "cboCompany"
		Me.cboCompany.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboCompany.Size = New System.Drawing.Size(261, 22)
		Me.cboCompany.TabIndex = 10
		'
		'cboBS_SPPCompensation
		'
		Me.cboBS_SPPCompensation.BackColor = System.Drawing.SystemColors.Window
		Me.cboBS_SPPCompensation.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboBS_SPPCompensation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboBS_SPPCompensation.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboBS_SPPCompensation.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboBS_SPPCompensation.Location = New System.Drawing.Point(351, 230)
		Me.cboBS_SPPCompensation.Name = "cboBS_SPPCompensation"
		Me.cboBS_SPPCompensation.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboBS_SPPCompensation.Size = New System.Drawing.Size(130, 22)
		Me.cboBS_SPPCompensation.TabIndex = 150
		'
		'cboBS_SPPRecovery
		'
		Me.cboBS_SPPRecovery.BackColor = System.Drawing.SystemColors.Window
		Me.cboBS_SPPRecovery.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboBS_SPPRecovery.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboBS_SPPRecovery.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboBS_SPPRecovery.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboBS_SPPRecovery.Location = New System.Drawing.Point(351, 203)
		Me.cboBS_SPPRecovery.Name = "cboBS_SPPRecovery"
		Me.cboBS_SPPRecovery.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboBS_SPPRecovery.Size = New System.Drawing.Size(130, 22)
		Me.cboBS_SPPRecovery.TabIndex = 140
		'
		'cboBS_SAPCompensation
		'
		Me.cboBS_SAPCompensation.BackColor = System.Drawing.SystemColors.Window
		Me.cboBS_SAPCompensation.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboBS_SAPCompensation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboBS_SAPCompensation.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboBS_SAPCompensation.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboBS_SAPCompensation.Location = New System.Drawing.Point(351, 176)
		Me.cboBS_SAPCompensation.Name = "cboBS_SAPCompensation"
		Me.cboBS_SAPCompensation.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboBS_SAPCompensation.Size = New System.Drawing.Size(130, 22)
		Me.cboBS_SAPCompensation.TabIndex = 130
		'
		'cboBS_SAPRecovery
		'
		Me.cboBS_SAPRecovery.BackColor = System.Drawing.SystemColors.Window
		Me.cboBS_SAPRecovery.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboBS_SAPRecovery.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboBS_SAPRecovery.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboBS_SAPRecovery.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboBS_SAPRecovery.Location = New System.Drawing.Point(351, 149)
		Me.cboBS_SAPRecovery.Name = "cboBS_SAPRecovery"
		Me.cboBS_SAPRecovery.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboBS_SAPRecovery.Size = New System.Drawing.Size(130, 22)
		Me.cboBS_SAPRecovery.TabIndex = 120
		'
		'cboBS_SMPCompensation
		'
		Me.cboBS_SMPCompensation.BackColor = System.Drawing.SystemColors.Window
		Me.cboBS_SMPCompensation.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboBS_SMPCompensation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboBS_SMPCompensation.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboBS_SMPCompensation.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboBS_SMPCompensation.Location = New System.Drawing.Point(351, 122)
		Me.cboBS_SMPCompensation.Name = "cboBS_SMPCompensation"
		Me.cboBS_SMPCompensation.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboBS_SMPCompensation.Size = New System.Drawing.Size(130, 22)
		Me.cboBS_SMPCompensation.TabIndex = 110
		'
		'cboBS_SMPRecovery
		'
		Me.cboBS_SMPRecovery.BackColor = System.Drawing.SystemColors.Window
		Me.cboBS_SMPRecovery.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboBS_SMPRecovery.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboBS_SMPRecovery.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboBS_SMPRecovery.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboBS_SMPRecovery.Location = New System.Drawing.Point(351, 95)
		Me.cboBS_SMPRecovery.Name = "cboBS_SMPRecovery"
		Me.cboBS_SMPRecovery.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboBS_SMPRecovery.Size = New System.Drawing.Size(130, 22)
		Me.cboBS_SMPRecovery.TabIndex = 100
		'
		'cboBS_SSPRecovery
		'
		Me.cboBS_SSPRecovery.BackColor = System.Drawing.SystemColors.Window
		Me.cboBS_SSPRecovery.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboBS_SSPRecovery.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboBS_SSPRecovery.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboBS_SSPRecovery.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboBS_SSPRecovery.Location = New System.Drawing.Point(351, 68)
		Me.cboBS_SSPRecovery.Name = "cboBS_SSPRecovery"
		Me.cboBS_SSPRecovery.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboBS_SSPRecovery.Size = New System.Drawing.Size(130, 22)
		Me.cboBS_SSPRecovery.TabIndex = 90
		'
		'cboBS_StudentLoan
		'
		Me.cboBS_StudentLoan.BackColor = System.Drawing.SystemColors.Window
		Me.cboBS_StudentLoan.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboBS_StudentLoan.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboBS_StudentLoan.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboBS_StudentLoan.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboBS_StudentLoan.Location = New System.Drawing.Point(103, 203)
		Me.cboBS_StudentLoan.Name = "cboBS_StudentLoan"
		Me.cboBS_StudentLoan.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboBS_StudentLoan.Size = New System.Drawing.Size(129, 22)
		Me.cboBS_StudentLoan.TabIndex = 65
		'
		'cboBS_EmployerPension
		'
		Me.cboBS_EmployerPension.BackColor = System.Drawing.SystemColors.Window
		Me.cboBS_EmployerPension.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboBS_EmployerPension.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboBS_EmployerPension.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboBS_EmployerPension.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboBS_EmployerPension.Location = New System.Drawing.Point(103, 176)
		Me.cboBS_EmployerPension.Name = "cboBS_EmployerPension"
		Me.cboBS_EmployerPension.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboBS_EmployerPension.Size = New System.Drawing.Size(129, 22)
		Me.cboBS_EmployerPension.TabIndex = 60
		'
		'cboBS_EmployeePension
		'
		Me.cboBS_EmployeePension.BackColor = System.Drawing.SystemColors.Window
		Me.cboBS_EmployeePension.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboBS_EmployeePension.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboBS_EmployeePension.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboBS_EmployeePension.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboBS_EmployeePension.Location = New System.Drawing.Point(103, 149)
		Me.cboBS_EmployeePension.Name = "cboBS_EmployeePension"
		Me.cboBS_EmployeePension.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboBS_EmployeePension.Size = New System.Drawing.Size(129, 22)
		Me.cboBS_EmployeePension.TabIndex = 50
		'
		'cboBS_NetEmployerNI
		'
		Me.cboBS_NetEmployerNI.BackColor = System.Drawing.SystemColors.Window
		Me.cboBS_NetEmployerNI.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboBS_NetEmployerNI.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboBS_NetEmployerNI.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboBS_NetEmployerNI.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboBS_NetEmployerNI.Location = New System.Drawing.Point(103, 122)
		Me.cboBS_NetEmployerNI.Name = "cboBS_NetEmployerNI"
		Me.cboBS_NetEmployerNI.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboBS_NetEmployerNI.Size = New System.Drawing.Size(129, 22)
		Me.cboBS_NetEmployerNI.TabIndex = 40
		'
		'cboBS_NetEmployeeNI
		'
		Me.cboBS_NetEmployeeNI.BackColor = System.Drawing.SystemColors.Window
		Me.cboBS_NetEmployeeNI.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboBS_NetEmployeeNI.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboBS_NetEmployeeNI.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboBS_NetEmployeeNI.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboBS_NetEmployeeNI.Location = New System.Drawing.Point(103, 95)
		Me.cboBS_NetEmployeeNI.Name = "cboBS_NetEmployeeNI"
		Me.cboBS_NetEmployeeNI.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboBS_NetEmployeeNI.Size = New System.Drawing.Size(129, 22)
		Me.cboBS_NetEmployeeNI.TabIndex = 30
		'
		'cboBS_TaxPaid
		'
		Me.cboBS_TaxPaid.BackColor = System.Drawing.SystemColors.Window
		Me.cboBS_TaxPaid.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboBS_TaxPaid.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboBS_TaxPaid.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboBS_TaxPaid.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboBS_TaxPaid.Location = New System.Drawing.Point(103, 68)
		Me.cboBS_TaxPaid.Name = "cboBS_TaxPaid"
		Me.cboBS_TaxPaid.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboBS_TaxPaid.Size = New System.Drawing.Size(129, 22)
		Me.cboBS_TaxPaid.TabIndex = 20
		'
		'cmdClose
		'
		Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
		Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdClose.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdClose.Location = New System.Drawing.Point(842, 557)
		Me.cmdClose.Name = "cmdClose"
		Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdClose.Size = New System.Drawing.Size(65, 33)
		Me.cmdClose.TabIndex = 430
		Me.cmdClose.Text = "&Close"
		Me.cmdClose.UseVisualStyleBackColor = False
		'
		'cmdSave
		'
		Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdSave.Enabled = False
		Me.cmdSave.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSave.Location = New System.Drawing.Point(922, 557)
		Me.cmdSave.Name = "cmdSave"
		Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdSave.Size = New System.Drawing.Size(65, 33)
		Me.cmdSave.TabIndex = 440
		Me.cmdSave.Text = "&Save"
		Me.cmdSave.UseVisualStyleBackColor = False
		'
		'_lblFormLabel_24
		'
		Me._lblFormLabel_24.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_24.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_24.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_24.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_24, CType(24, Short))
		Me._lblFormLabel_24.Location = New System.Drawing.Point(-8, 232)
		Me._lblFormLabel_24.Name = "_lblFormLabel_24"
		Me._lblFormLabel_24.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_24.Size = New System.Drawing.Size(102, 17)
		Me._lblFormLabel_24.TabIndex = 51
		Me._lblFormLabel_24.Text = "AEO Deductions"
		Me._lblFormLabel_24.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_lblFormLabel_23
		'
		Me._lblFormLabel_23.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_23.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_23.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_23.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_23, CType(23, Short))
		Me._lblFormLabel_23.Location = New System.Drawing.Point(-5, 260)
		Me._lblFormLabel_23.Name = "_lblFormLabel_23"
		Me._lblFormLabel_23.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_23.Size = New System.Drawing.Size(102, 17)
		Me._lblFormLabel_23.TabIndex = 50
		Me._lblFormLabel_23.Text = "Loan Deductions"
		Me._lblFormLabel_23.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(12, 12)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(95, 21)
		Me.Label1.TabIndex = 43
		Me.Label1.Text = "Select Company:"
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_lblFormLabel_20
		'
		Me._lblFormLabel_20.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_20.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_20.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_20.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_20, CType(20, Short))
		Me._lblFormLabel_20.Location = New System.Drawing.Point(346, 48)
		Me._lblFormLabel_20.Name = "_lblFormLabel_20"
		Me._lblFormLabel_20.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_20.Size = New System.Drawing.Size(81, 17)
		Me._lblFormLabel_20.TabIndex = 42
		Me._lblFormLabel_20.Text = "Balance Sheet"
		'
		'_lblFormLabel_19
		'
		Me._lblFormLabel_19.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_19.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_19.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_19.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_19, CType(19, Short))
		Me._lblFormLabel_19.Location = New System.Drawing.Point(233, 230)
		Me._lblFormLabel_19.Name = "_lblFormLabel_19"
		Me._lblFormLabel_19.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_19.Size = New System.Drawing.Size(112, 17)
		Me._lblFormLabel_19.TabIndex = 41
		Me._lblFormLabel_19.Text = "SPP Compensation"
		Me._lblFormLabel_19.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_lblFormLabel_18
		'
		Me._lblFormLabel_18.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_18.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_18.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_18.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_18, CType(18, Short))
		Me._lblFormLabel_18.Location = New System.Drawing.Point(241, 203)
		Me._lblFormLabel_18.Name = "_lblFormLabel_18"
		Me._lblFormLabel_18.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_18.Size = New System.Drawing.Size(102, 17)
		Me._lblFormLabel_18.TabIndex = 40
		Me._lblFormLabel_18.Text = "SPP Recovery"
		Me._lblFormLabel_18.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_lblFormLabel_14
		'
		Me._lblFormLabel_14.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_14.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_14.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_14.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_14, CType(14, Short))
		Me._lblFormLabel_14.Location = New System.Drawing.Point(238, 176)
		Me._lblFormLabel_14.Name = "_lblFormLabel_14"
		Me._lblFormLabel_14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_14.Size = New System.Drawing.Size(105, 17)
		Me._lblFormLabel_14.TabIndex = 39
		Me._lblFormLabel_14.Text = "SAP Compensation"
		Me._lblFormLabel_14.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_lblFormLabel_17
		'
		Me._lblFormLabel_17.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_17.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_17.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_17.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_17, CType(17, Short))
		Me._lblFormLabel_17.Location = New System.Drawing.Point(241, 151)
		Me._lblFormLabel_17.Name = "_lblFormLabel_17"
		Me._lblFormLabel_17.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_17.Size = New System.Drawing.Size(102, 17)
		Me._lblFormLabel_17.TabIndex = 38
		Me._lblFormLabel_17.Text = "SAP Recovery"
		Me._lblFormLabel_17.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_lblFormLabel_16
		'
		Me._lblFormLabel_16.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_16.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_16.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_16.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_16, CType(16, Short))
		Me._lblFormLabel_16.Location = New System.Drawing.Point(233, 122)
		Me._lblFormLabel_16.Name = "_lblFormLabel_16"
		Me._lblFormLabel_16.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_16.Size = New System.Drawing.Size(110, 17)
		Me._lblFormLabel_16.TabIndex = 37
		Me._lblFormLabel_16.Text = "SMP Compensation"
		Me._lblFormLabel_16.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_lblFormLabel_15
		'
		Me._lblFormLabel_15.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_15.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_15.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_15.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_15, CType(15, Short))
		Me._lblFormLabel_15.Location = New System.Drawing.Point(241, 95)
		Me._lblFormLabel_15.Name = "_lblFormLabel_15"
		Me._lblFormLabel_15.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_15.Size = New System.Drawing.Size(102, 17)
		Me._lblFormLabel_15.TabIndex = 36
		Me._lblFormLabel_15.Text = "SMP Recovery"
		Me._lblFormLabel_15.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_lblFormLabel_13
		'
		Me._lblFormLabel_13.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_13.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_13.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_13, CType(13, Short))
		Me._lblFormLabel_13.Location = New System.Drawing.Point(241, 71)
		Me._lblFormLabel_13.Name = "_lblFormLabel_13"
		Me._lblFormLabel_13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_13.Size = New System.Drawing.Size(102, 17)
		Me._lblFormLabel_13.TabIndex = 35
		Me._lblFormLabel_13.Text = "SSP Recovery"
		Me._lblFormLabel_13.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_lblFormLabel_6
		'
		Me._lblFormLabel_6.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_6.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_6.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_6, CType(6, Short))
		Me._lblFormLabel_6.Location = New System.Drawing.Point(0, 204)
		Me._lblFormLabel_6.Name = "_lblFormLabel_6"
		Me._lblFormLabel_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_6.Size = New System.Drawing.Size(97, 17)
		Me._lblFormLabel_6.TabIndex = 28
		Me._lblFormLabel_6.Text = "Student Loan"
		Me._lblFormLabel_6.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_lblFormLabel_5
		'
		Me._lblFormLabel_5.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_5.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_5, CType(5, Short))
		Me._lblFormLabel_5.Location = New System.Drawing.Point(0, 177)
		Me._lblFormLabel_5.Name = "_lblFormLabel_5"
		Me._lblFormLabel_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_5.Size = New System.Drawing.Size(97, 17)
		Me._lblFormLabel_5.TabIndex = 27
		Me._lblFormLabel_5.Text = "Employer Pension"
		Me._lblFormLabel_5.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_lblFormLabel_4
		'
		Me._lblFormLabel_4.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_4, CType(4, Short))
		Me._lblFormLabel_4.Location = New System.Drawing.Point(0, 151)
		Me._lblFormLabel_4.Name = "_lblFormLabel_4"
		Me._lblFormLabel_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_4.Size = New System.Drawing.Size(97, 17)
		Me._lblFormLabel_4.TabIndex = 26
		Me._lblFormLabel_4.Text = "Employee Pension"
		Me._lblFormLabel_4.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_lblFormLabel_3
		'
		Me._lblFormLabel_3.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_3, CType(3, Short))
		Me._lblFormLabel_3.Location = New System.Drawing.Point(0, 124)
		Me._lblFormLabel_3.Name = "_lblFormLabel_3"
		Me._lblFormLabel_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_3.Size = New System.Drawing.Size(97, 17)
		Me._lblFormLabel_3.TabIndex = 25
		Me._lblFormLabel_3.Text = "Net Employer NI"
		Me._lblFormLabel_3.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_lblFormLabel_2
		'
		Me._lblFormLabel_2.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_2, CType(2, Short))
		Me._lblFormLabel_2.Location = New System.Drawing.Point(0, 97)
		Me._lblFormLabel_2.Name = "_lblFormLabel_2"
		Me._lblFormLabel_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_2.Size = New System.Drawing.Size(97, 17)
		Me._lblFormLabel_2.TabIndex = 24
		Me._lblFormLabel_2.Text = "Net Employee NI"
		Me._lblFormLabel_2.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_lblFormLabel_1
		'
		Me._lblFormLabel_1.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_1, CType(1, Short))
		Me._lblFormLabel_1.Location = New System.Drawing.Point(0, 71)
		Me._lblFormLabel_1.Name = "_lblFormLabel_1"
		Me._lblFormLabel_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_1.Size = New System.Drawing.Size(97, 17)
		Me._lblFormLabel_1.TabIndex = 23
		Me._lblFormLabel_1.Text = "Tax Deducted"
		Me._lblFormLabel_1.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_lblFormLabel_0
		'
		Me._lblFormLabel_0.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_0, CType(0, Short))
		Me._lblFormLabel_0.Location = New System.Drawing.Point(100, 48)
		Me._lblFormLabel_0.Name = "_lblFormLabel_0"
		Me._lblFormLabel_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_0.Size = New System.Drawing.Size(81, 17)
		Me._lblFormLabel_0.TabIndex = 22
		Me._lblFormLabel_0.Text = "Balance Sheet"
		'
		'cboPL_SPPPaid
		'
		Me.cboPL_SPPPaid.BackColor = System.Drawing.SystemColors.Window
		Me.cboPL_SPPPaid.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboPL_SPPPaid.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboPL_SPPPaid.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboPL_SPPPaid.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboPL_SPPPaid.Location = New System.Drawing.Point(604, 286)
		Me.cboPL_SPPPaid.Name = "cboPL_SPPPaid"
		Me.cboPL_SPPPaid.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboPL_SPPPaid.Size = New System.Drawing.Size(130, 22)
		Me.cboPL_SPPPaid.TabIndex = 280
		'
		'cboPL_SAPPaid
		'
		Me.cboPL_SAPPaid.BackColor = System.Drawing.SystemColors.Window
		Me.cboPL_SAPPaid.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboPL_SAPPaid.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboPL_SAPPaid.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboPL_SAPPaid.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboPL_SAPPaid.Location = New System.Drawing.Point(604, 259)
		Me.cboPL_SAPPaid.Name = "cboPL_SAPPaid"
		Me.cboPL_SAPPaid.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboPL_SAPPaid.Size = New System.Drawing.Size(130, 22)
		Me.cboPL_SAPPaid.TabIndex = 270
		'
		'cboPL_SMPPaid
		'
		Me.cboPL_SMPPaid.BackColor = System.Drawing.SystemColors.Window
		Me.cboPL_SMPPaid.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboPL_SMPPaid.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboPL_SMPPaid.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboPL_SMPPaid.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboPL_SMPPaid.Location = New System.Drawing.Point(604, 232)
		Me.cboPL_SMPPaid.Name = "cboPL_SMPPaid"
		Me.cboPL_SMPPaid.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboPL_SMPPaid.Size = New System.Drawing.Size(130, 22)
		Me.cboPL_SMPPaid.TabIndex = 260
		'
		'cboPL_SSPPaid
		'
		Me.cboPL_SSPPaid.BackColor = System.Drawing.SystemColors.Window
		Me.cboPL_SSPPaid.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboPL_SSPPaid.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboPL_SSPPaid.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboPL_SSPPaid.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboPL_SSPPaid.Location = New System.Drawing.Point(604, 205)
		Me.cboPL_SSPPaid.Name = "cboPL_SSPPaid"
		Me.cboPL_SSPPaid.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboPL_SSPPaid.Size = New System.Drawing.Size(130, 22)
		Me.cboPL_SSPPaid.TabIndex = 250
		'
		'cboPL_AEOAdminCharges
		'
		Me.cboPL_AEOAdminCharges.BackColor = System.Drawing.SystemColors.Window
		Me.cboPL_AEOAdminCharges.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboPL_AEOAdminCharges.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboPL_AEOAdminCharges.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboPL_AEOAdminCharges.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboPL_AEOAdminCharges.Location = New System.Drawing.Point(604, 178)
		Me.cboPL_AEOAdminCharges.Name = "cboPL_AEOAdminCharges"
		Me.cboPL_AEOAdminCharges.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboPL_AEOAdminCharges.Size = New System.Drawing.Size(130, 22)
		Me.cboPL_AEOAdminCharges.TabIndex = 240
		'
		'cboPL_NetEmployerNI
		'
		Me.cboPL_NetEmployerNI.BackColor = System.Drawing.SystemColors.Window
		Me.cboPL_NetEmployerNI.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboPL_NetEmployerNI.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboPL_NetEmployerNI.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboPL_NetEmployerNI.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboPL_NetEmployerNI.Location = New System.Drawing.Point(604, 151)
		Me.cboPL_NetEmployerNI.Name = "cboPL_NetEmployerNI"
		Me.cboPL_NetEmployerNI.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboPL_NetEmployerNI.Size = New System.Drawing.Size(130, 22)
		Me.cboPL_NetEmployerNI.TabIndex = 230
		'
		'cboPL_EmployerPension
		'
		Me.cboPL_EmployerPension.BackColor = System.Drawing.SystemColors.Window
		Me.cboPL_EmployerPension.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboPL_EmployerPension.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboPL_EmployerPension.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboPL_EmployerPension.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboPL_EmployerPension.Location = New System.Drawing.Point(604, 124)
		Me.cboPL_EmployerPension.Name = "cboPL_EmployerPension"
		Me.cboPL_EmployerPension.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboPL_EmployerPension.Size = New System.Drawing.Size(130, 22)
		Me.cboPL_EmployerPension.TabIndex = 220
		'
		'cboPL_TotalGrossPay
		'
		Me.cboPL_TotalGrossPay.BackColor = System.Drawing.SystemColors.Window
		Me.cboPL_TotalGrossPay.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboPL_TotalGrossPay.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboPL_TotalGrossPay.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboPL_TotalGrossPay.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboPL_TotalGrossPay.Location = New System.Drawing.Point(604, 97)
		Me.cboPL_TotalGrossPay.Name = "cboPL_TotalGrossPay"
		Me.cboPL_TotalGrossPay.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboPL_TotalGrossPay.Size = New System.Drawing.Size(130, 22)
		Me.cboPL_TotalGrossPay.TabIndex = 210
		'
		'cboPL_BasicPay
		'
		Me.cboPL_BasicPay.BackColor = System.Drawing.SystemColors.Window
		Me.cboPL_BasicPay.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboPL_BasicPay.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboPL_BasicPay.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboPL_BasicPay.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboPL_BasicPay.Location = New System.Drawing.Point(604, 68)
		Me.cboPL_BasicPay.Name = "cboPL_BasicPay"
		Me.cboPL_BasicPay.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboPL_BasicPay.Size = New System.Drawing.Size(130, 22)
		Me.cboPL_BasicPay.TabIndex = 200
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(487, 286)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(110, 17)
		Me.Label2.TabIndex = 74
		Me.Label2.Text = "SPP Paid"
		Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label4
		'
		Me.Label4.BackColor = System.Drawing.SystemColors.Control
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(487, 259)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(110, 17)
		Me.Label4.TabIndex = 69
		Me.Label4.Text = "SAP Paid"
		Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label5
		'
		Me.Label5.BackColor = System.Drawing.SystemColors.Control
		Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label5.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(487, 232)
		Me.Label5.Name = "Label5"
		Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label5.Size = New System.Drawing.Size(110, 17)
		Me.Label5.TabIndex = 67
		Me.Label5.Text = "SMP Paid"
		Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label6
		'
		Me.Label6.BackColor = System.Drawing.SystemColors.Control
		Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label6.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.Location = New System.Drawing.Point(601, 48)
		Me.Label6.Name = "Label6"
		Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label6.Size = New System.Drawing.Size(136, 17)
		Me.Label6.TabIndex = 66
		Me.Label6.Text = "Profit and Loss Accounts"
		'
		'lbl
		'
		Me.lbl.BackColor = System.Drawing.SystemColors.Control
		Me.lbl.Cursor = System.Windows.Forms.Cursors.Default
		Me.lbl.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lbl.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lbl.Location = New System.Drawing.Point(487, 205)
		Me.lbl.Name = "lbl"
		Me.lbl.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lbl.Size = New System.Drawing.Size(110, 17)
		Me.lbl.TabIndex = 65
		Me.lbl.Text = "SSP Paid"
		Me.lbl.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label9
		'
		Me.Label9.BackColor = System.Drawing.SystemColors.Control
		Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label9.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label9.Location = New System.Drawing.Point(487, 178)
		Me.Label9.Name = "Label9"
		Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label9.Size = New System.Drawing.Size(110, 17)
		Me.Label9.TabIndex = 63
		Me.Label9.Text = "AEO Admin Charges"
		Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label10
		'
		Me.Label10.BackColor = System.Drawing.SystemColors.Control
		Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label10.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label10.Location = New System.Drawing.Point(487, 149)
		Me.Label10.Name = "Label10"
		Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label10.Size = New System.Drawing.Size(110, 21)
		Me.Label10.TabIndex = 62
		Me.Label10.Text = "Net Employer NI"
		Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label11
		'
		Me.Label11.BackColor = System.Drawing.SystemColors.Control
		Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label11.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label11.Location = New System.Drawing.Point(487, 124)
		Me.Label11.Name = "Label11"
		Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label11.Size = New System.Drawing.Size(110, 17)
		Me.Label11.TabIndex = 61
		Me.Label11.Text = "Employer Pension"
		Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label12
		'
		Me.Label12.BackColor = System.Drawing.SystemColors.Control
		Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label12.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label12.Location = New System.Drawing.Point(487, 97)
		Me.Label12.Name = "Label12"
		Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label12.Size = New System.Drawing.Size(110, 17)
		Me.Label12.TabIndex = 60
		Me.Label12.Text = "Total Gross Pay"
		Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label13
		'
		Me.Label13.BackColor = System.Drawing.SystemColors.Control
		Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label13.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label13.Location = New System.Drawing.Point(487, 68)
		Me.Label13.Name = "Label13"
		Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label13.Size = New System.Drawing.Size(110, 17)
		Me.Label13.TabIndex = 59
		Me.Label13.Text = "Basic Pay"
		Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'cboPL_SPPCompensation
		'
		Me.cboPL_SPPCompensation.BackColor = System.Drawing.SystemColors.Window
		Me.cboPL_SPPCompensation.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboPL_SPPCompensation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboPL_SPPCompensation.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboPL_SPPCompensation.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboPL_SPPCompensation.Location = New System.Drawing.Point(857, 232)
		Me.cboPL_SPPCompensation.Name = "cboPL_SPPCompensation"
		Me.cboPL_SPPCompensation.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboPL_SPPCompensation.Size = New System.Drawing.Size(130, 22)
		Me.cboPL_SPPCompensation.TabIndex = 360
		'
		'cboPL_SPPRecovery
		'
		Me.cboPL_SPPRecovery.BackColor = System.Drawing.SystemColors.Window
		Me.cboPL_SPPRecovery.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboPL_SPPRecovery.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboPL_SPPRecovery.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboPL_SPPRecovery.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboPL_SPPRecovery.Location = New System.Drawing.Point(857, 205)
		Me.cboPL_SPPRecovery.Name = "cboPL_SPPRecovery"
		Me.cboPL_SPPRecovery.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboPL_SPPRecovery.Size = New System.Drawing.Size(130, 22)
		Me.cboPL_SPPRecovery.TabIndex = 350
		'
		'cboPL_SAPCompensation
		'
		Me.cboPL_SAPCompensation.BackColor = System.Drawing.SystemColors.Window
		Me.cboPL_SAPCompensation.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboPL_SAPCompensation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboPL_SAPCompensation.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboPL_SAPCompensation.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboPL_SAPCompensation.Location = New System.Drawing.Point(857, 178)
		Me.cboPL_SAPCompensation.Name = "cboPL_SAPCompensation"
		Me.cboPL_SAPCompensation.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboPL_SAPCompensation.Size = New System.Drawing.Size(130, 22)
		Me.cboPL_SAPCompensation.TabIndex = 340
		'
		'cboPL_SAPRecovery
		'
		Me.cboPL_SAPRecovery.BackColor = System.Drawing.SystemColors.Window
		Me.cboPL_SAPRecovery.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboPL_SAPRecovery.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboPL_SAPRecovery.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboPL_SAPRecovery.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboPL_SAPRecovery.Location = New System.Drawing.Point(857, 151)
		Me.cboPL_SAPRecovery.Name = "cboPL_SAPRecovery"
		Me.cboPL_SAPRecovery.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboPL_SAPRecovery.Size = New System.Drawing.Size(130, 22)
		Me.cboPL_SAPRecovery.TabIndex = 330
		'
		'cboPL_SMPCompensation
		'
		Me.cboPL_SMPCompensation.BackColor = System.Drawing.SystemColors.Window
		Me.cboPL_SMPCompensation.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboPL_SMPCompensation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboPL_SMPCompensation.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboPL_SMPCompensation.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboPL_SMPCompensation.Location = New System.Drawing.Point(857, 124)
		Me.cboPL_SMPCompensation.Name = "cboPL_SMPCompensation"
		Me.cboPL_SMPCompensation.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboPL_SMPCompensation.Size = New System.Drawing.Size(130, 22)
		Me.cboPL_SMPCompensation.TabIndex = 320
		'
		'cboPL_SMPRecovery
		'
		Me.cboPL_SMPRecovery.BackColor = System.Drawing.SystemColors.Window
		Me.cboPL_SMPRecovery.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboPL_SMPRecovery.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboPL_SMPRecovery.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboPL_SMPRecovery.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboPL_SMPRecovery.Location = New System.Drawing.Point(857, 97)
		Me.cboPL_SMPRecovery.Name = "cboPL_SMPRecovery"
		Me.cboPL_SMPRecovery.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboPL_SMPRecovery.Size = New System.Drawing.Size(130, 22)
		Me.cboPL_SMPRecovery.TabIndex = 310
		'
		'cboPL_SSPRecovery
		'
		Me.cboPL_SSPRecovery.BackColor = System.Drawing.SystemColors.Window
		Me.cboPL_SSPRecovery.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboPL_SSPRecovery.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboPL_SSPRecovery.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboPL_SSPRecovery.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboPL_SSPRecovery.Location = New System.Drawing.Point(857, 68)
		Me.cboPL_SSPRecovery.Name = "cboPL_SSPRecovery"
		Me.cboPL_SSPRecovery.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboPL_SSPRecovery.Size = New System.Drawing.Size(130, 22)
		Me.cboPL_SSPRecovery.TabIndex = 300
		'
		'Label16
		'
		Me.Label16.BackColor = System.Drawing.SystemColors.Control
		Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label16.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label16.Location = New System.Drawing.Point(854, 48)
		Me.Label16.Name = "Label16"
		Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label16.Size = New System.Drawing.Size(130, 17)
		Me.Label16.TabIndex = 89
		Me.Label16.Text = "Profit and Loss Accounts"
		'
		'Label17
		'
		Me.Label17.BackColor = System.Drawing.SystemColors.Control
		Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label17.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label17.Location = New System.Drawing.Point(738, 230)
		Me.Label17.Name = "Label17"
		Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label17.Size = New System.Drawing.Size(113, 19)
		Me.Label17.TabIndex = 88
		Me.Label17.Text = "SPP Compensation"
		Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label18
		'
		Me.Label18.BackColor = System.Drawing.SystemColors.Control
		Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label18.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label18.Location = New System.Drawing.Point(747, 205)
		Me.Label18.Name = "Label18"
		Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label18.Size = New System.Drawing.Size(104, 17)
		Me.Label18.TabIndex = 87
		Me.Label18.Text = "SPP Recovery"
		Me.Label18.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label19
		'
		Me.Label19.BackColor = System.Drawing.SystemColors.Control
		Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label19.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label19.Location = New System.Drawing.Point(744, 178)
		Me.Label19.Name = "Label19"
		Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label19.Size = New System.Drawing.Size(107, 17)
		Me.Label19.TabIndex = 86
		Me.Label19.Text = "SAP Compensation"
		Me.Label19.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label20
		'
		Me.Label20.BackColor = System.Drawing.SystemColors.Control
		Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label20.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label20.Location = New System.Drawing.Point(735, 152)
		Me.Label20.Name = "Label20"
		Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label20.Size = New System.Drawing.Size(116, 21)
		Me.Label20.TabIndex = 85
		Me.Label20.Text = "SAP Recovery"
		Me.Label20.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label21
		'
		Me.Label21.BackColor = System.Drawing.SystemColors.Control
		Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label21.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label21.Location = New System.Drawing.Point(744, 124)
		Me.Label21.Name = "Label21"
		Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label21.Size = New System.Drawing.Size(107, 17)
		Me.Label21.TabIndex = 84
		Me.Label21.Text = "SMP Compensation"
		Me.Label21.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label22
		'
		Me.Label22.BackColor = System.Drawing.SystemColors.Control
		Me.Label22.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label22.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label22.Location = New System.Drawing.Point(747, 97)
		Me.Label22.Name = "Label22"
		Me.Label22.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label22.Size = New System.Drawing.Size(104, 17)
		Me.Label22.TabIndex = 83
		Me.Label22.Text = "SMP Recovery"
		Me.Label22.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label23
		'
		Me.Label23.BackColor = System.Drawing.SystemColors.Control
		Me.Label23.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label23.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label23.Location = New System.Drawing.Point(747, 66)
		Me.Label23.Name = "Label23"
		Me.Label23.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label23.Size = New System.Drawing.Size(104, 17)
		Me.Label23.TabIndex = 82
		Me.Label23.Text = "SSP Recovery"
		Me.Label23.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'cboBS_NetPay
		'
		Me.cboBS_NetPay.BackColor = System.Drawing.SystemColors.Window
		Me.cboBS_NetPay.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboBS_NetPay.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboBS_NetPay.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboBS_NetPay.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboBS_NetPay.Location = New System.Drawing.Point(104, 284)
		Me.cboBS_NetPay.Name = "cboBS_NetPay"
		Me.cboBS_NetPay.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboBS_NetPay.Size = New System.Drawing.Size(129, 22)
		Me.cboBS_NetPay.TabIndex = 80
		'
		'Label24
		'
		Me.Label24.BackColor = System.Drawing.SystemColors.Control
		Me.Label24.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label24.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label24.Location = New System.Drawing.Point(0, 287)
		Me.Label24.Name = "Label24"
		Me.Label24.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label24.Size = New System.Drawing.Size(97, 17)
		Me.Label24.TabIndex = 97
		Me.Label24.Text = "Net Pay"
		Me.Label24.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'cmdSet
		'
		Me.cmdSet.Location = New System.Drawing.Point(674, 557)
		Me.cmdSet.Name = "cmdSet"
		Me.cmdSet.Size = New System.Drawing.Size(151, 33)
		Me.cmdSet.TabIndex = 425
		Me.cmdSet.Text = "Set to SELLARIO standard codes"
		Me.cmdSet.UseVisualStyleBackColor = True
		'
		'fraBalancingJournals
		'
		Me.fraBalancingJournals.Controls.Add(Me.txtBalancingJournals)
		Me.fraBalancingJournals.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraBalancingJournals.Location = New System.Drawing.Point(15, 417)
		Me.fraBalancingJournals.Name = "fraBalancingJournals"
		Me.fraBalancingJournals.Size = New System.Drawing.Size(653, 173)
		Me.fraBalancingJournals.TabIndex = 417
		Me.fraBalancingJournals.TabStop = False
		Me.fraBalancingJournals.Text = "Balancing Journals"
		'
		'txtBalancingJournals
		'
		Me.txtBalancingJournals.BackColor = System.Drawing.SystemColors.MenuBar
		Me.txtBalancingJournals.Location = New System.Drawing.Point(9, 23)
		Me.txtBalancingJournals.Multiline = True
		Me.txtBalancingJournals.Name = "txtBalancingJournals"
		Me.txtBalancingJournals.Size = New System.Drawing.Size(637, 137)
		Me.txtBalancingJournals.TabIndex = 0
		Me.txtBalancingJournals.Text = resources.GetString("txtBalancingJournals.Text")
		'
		'cmdSetSage
		'
		Me.cmdSetSage.Location = New System.Drawing.Point(674, 512)
		Me.cmdSetSage.Name = "cmdSetSage"
		Me.cmdSetSage.Size = New System.Drawing.Size(151, 39)
		Me.cmdSetSage.TabIndex = 420
		Me.cmdSetSage.Text = "Set to Sage 50 standard codes"
		Me.cmdSetSage.UseVisualStyleBackColor = True
		'
		'Label3
		'
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(739, 316)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(112, 33)
		Me.Label3.TabIndex = 414
		Me.Label3.Text = "Salary Exchange AE Pension"
		Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'cboPLSalaryExchange
		'
		Me.cboPLSalaryExchange.BackColor = System.Drawing.SystemColors.Window
		Me.cboPLSalaryExchange.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboPLSalaryExchange.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboPLSalaryExchange.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboPLSalaryExchange.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboPLSalaryExchange.Location = New System.Drawing.Point(857, 316)
		Me.cboPLSalaryExchange.Name = "cboPLSalaryExchange"
		Me.cboPLSalaryExchange.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboPLSalaryExchange.Size = New System.Drawing.Size(130, 22)
		Me.cboPLSalaryExchange.TabIndex = 415
		'
		'cboBS_ShPPCompensation
		'
		Me.cboBS_ShPPCompensation.BackColor = System.Drawing.SystemColors.Window
		Me.cboBS_ShPPCompensation.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboBS_ShPPCompensation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboBS_ShPPCompensation.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboBS_ShPPCompensation.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboBS_ShPPCompensation.Location = New System.Drawing.Point(351, 289)
		Me.cboBS_ShPPCompensation.Name = "cboBS_ShPPCompensation"
		Me.cboBS_ShPPCompensation.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboBS_ShPPCompensation.Size = New System.Drawing.Size(130, 22)
		Me.cboBS_ShPPCompensation.TabIndex = 190
		'
		'cboBS_ShPPRecovery
		'
		Me.cboBS_ShPPRecovery.BackColor = System.Drawing.SystemColors.Window
		Me.cboBS_ShPPRecovery.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboBS_ShPPRecovery.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboBS_ShPPRecovery.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboBS_ShPPRecovery.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboBS_ShPPRecovery.Location = New System.Drawing.Point(351, 260)
		Me.cboBS_ShPPRecovery.Name = "cboBS_ShPPRecovery"
		Me.cboBS_ShPPRecovery.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboBS_ShPPRecovery.Size = New System.Drawing.Size(130, 22)
		Me.cboBS_ShPPRecovery.TabIndex = 180
		'
		'Label7
		'
		Me.Label7.BackColor = System.Drawing.SystemColors.Control
		Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label7.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label7.Location = New System.Drawing.Point(236, 291)
		Me.Label7.Name = "Label7"
		Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label7.Size = New System.Drawing.Size(107, 17)
		Me.Label7.TabIndex = 417
		Me.Label7.Text = "ShPP Compensation"
		Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label8
		'
		Me.Label8.BackColor = System.Drawing.SystemColors.Control
		Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label8.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label8.Location = New System.Drawing.Point(241, 264)
		Me.Label8.Name = "Label8"
		Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label8.Size = New System.Drawing.Size(102, 17)
		Me.Label8.TabIndex = 416
		Me.Label8.Text = "ShPP Recovery"
		Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'cboPL_ShPPaid
		'
		Me.cboPL_ShPPaid.BackColor = System.Drawing.SystemColors.Window
		Me.cboPL_ShPPaid.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboPL_ShPPaid.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboPL_ShPPaid.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboPL_ShPPaid.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboPL_ShPPaid.Location = New System.Drawing.Point(604, 316)
		Me.cboPL_ShPPaid.Name = "cboPL_ShPPaid"
		Me.cboPL_ShPPaid.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboPL_ShPPaid.Size = New System.Drawing.Size(130, 22)
		Me.cboPL_ShPPaid.TabIndex = 295
		'
		'Label26
		'
		Me.Label26.BackColor = System.Drawing.SystemColors.Control
		Me.Label26.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label26.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label26.Location = New System.Drawing.Point(489, 318)
		Me.Label26.Name = "Label26"
		Me.Label26.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label26.Size = New System.Drawing.Size(110, 17)
		Me.Label26.TabIndex = 420
		Me.Label26.Text = "ShPP Paid"
		Me.Label26.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'cboPL_ShPPCompensation
		'
		Me.cboPL_ShPPCompensation.BackColor = System.Drawing.SystemColors.Window
		Me.cboPL_ShPPCompensation.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboPL_ShPPCompensation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboPL_ShPPCompensation.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboPL_ShPPCompensation.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboPL_ShPPCompensation.Location = New System.Drawing.Point(857, 288)
		Me.cboPL_ShPPCompensation.Name = "cboPL_ShPPCompensation"
		Me.cboPL_ShPPCompensation.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboPL_ShPPCompensation.Size = New System.Drawing.Size(130, 22)
		Me.cboPL_ShPPCompensation.TabIndex = 400
		'
		'cboPL_ShPPRecovery
		'
		Me.cboPL_ShPPRecovery.BackColor = System.Drawing.SystemColors.Window
		Me.cboPL_ShPPRecovery.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboPL_ShPPRecovery.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboPL_ShPPRecovery.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboPL_ShPPRecovery.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboPL_ShPPRecovery.Location = New System.Drawing.Point(857, 261)
		Me.cboPL_ShPPRecovery.Name = "cboPL_ShPPRecovery"
		Me.cboPL_ShPPRecovery.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboPL_ShPPRecovery.Size = New System.Drawing.Size(130, 22)
		Me.cboPL_ShPPRecovery.TabIndex = 390
		'
		'Label27
		'
		Me.Label27.BackColor = System.Drawing.SystemColors.Control
		Me.Label27.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label27.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label27.Location = New System.Drawing.Point(740, 288)
		Me.Label27.Name = "Label27"
		Me.Label27.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label27.Size = New System.Drawing.Size(112, 17)
		Me.Label27.TabIndex = 423
		Me.Label27.Text = "ShPP Compensation"
		Me.Label27.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label28
		'
		Me.Label28.BackColor = System.Drawing.SystemColors.Control
		Me.Label28.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label28.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label28.Location = New System.Drawing.Point(747, 261)
		Me.Label28.Name = "Label28"
		Me.Label28.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label28.Size = New System.Drawing.Size(104, 17)
		Me.Label28.TabIndex = 422
		Me.Label28.Text = "ShPP Recovery"
		Me.Label28.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'frmStandardGLCodes
		'
		Me.AcceptButton = Me.cmdSave
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.cmdClose
		Me.ClientSize = New System.Drawing.Size(999, 602)
		Me.Controls.Add(Me.cboPL_ShPPCompensation)
		Me.Controls.Add(Me.cboPL_ShPPRecovery)
		Me.Controls.Add(Me.Label27)
		Me.Controls.Add(Me.Label28)
		Me.Controls.Add(Me.cboPL_ShPPaid)
		Me.Controls.Add(Me.Label26)
		Me.Controls.Add(Me.cboBS_ShPPCompensation)
		Me.Controls.Add(Me.cboBS_ShPPRecovery)
		Me.Controls.Add(Me.Label7)
		Me.Controls.Add(Me.Label8)
		Me.Controls.Add(Me.cboPLSalaryExchange)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.cmdSetSage)
		Me.Controls.Add(Me.fraBalancingJournals)
		Me.Controls.Add(Me.cmdSet)
		Me.Controls.Add(Me.cboBS_NetPay)
		Me.Controls.Add(Me.Label24)
		Me.Controls.Add(Me.cboPL_SPPCompensation)
		Me.Controls.Add(Me.cboPL_SPPRecovery)
		Me.Controls.Add(Me.cboPL_SAPCompensation)
		Me.Controls.Add(Me.cboPL_SAPRecovery)
		Me.Controls.Add(Me.cboPL_SMPCompensation)
		Me.Controls.Add(Me.cboPL_SMPRecovery)
		Me.Controls.Add(Me.cboPL_SSPRecovery)
		Me.Controls.Add(Me.Label16)
		Me.Controls.Add(Me.Label17)
		Me.Controls.Add(Me.Label18)
		Me.Controls.Add(Me.Label19)
		Me.Controls.Add(Me.Label20)
		Me.Controls.Add(Me.Label21)
		Me.Controls.Add(Me.Label22)
		Me.Controls.Add(Me.Label23)
		Me.Controls.Add(Me.cboPL_SPPPaid)
		Me.Controls.Add(Me.cboPL_SAPPaid)
		Me.Controls.Add(Me.cboPL_SMPPaid)
		Me.Controls.Add(Me.cboPL_SSPPaid)
		Me.Controls.Add(Me.cboPL_AEOAdminCharges)
		Me.Controls.Add(Me.cboPL_NetEmployerNI)
		Me.Controls.Add(Me.cboPL_EmployerPension)
		Me.Controls.Add(Me.cboPL_TotalGrossPay)
		Me.Controls.Add(Me.cboPL_BasicPay)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.Label4)
		Me.Controls.Add(Me.Label5)
		Me.Controls.Add(Me.Label6)
		Me.Controls.Add(Me.lbl)
		Me.Controls.Add(Me.Label9)
		Me.Controls.Add(Me.Label10)
		Me.Controls.Add(Me.Label11)
		Me.Controls.Add(Me.Label12)
		Me.Controls.Add(Me.Label13)
		Me.Controls.Add(Me.cboBS_AEODeductions)
		Me.Controls.Add(Me.cboBS_LoanDeductions)
		Me.Controls.Add(Me.cboCompany)
		Me.Controls.Add(Me.cboBS_SPPCompensation)
		Me.Controls.Add(Me.cboBS_SPPRecovery)
		Me.Controls.Add(Me.cboBS_SAPCompensation)
		Me.Controls.Add(Me.cboBS_SAPRecovery)
		Me.Controls.Add(Me.cboBS_SMPCompensation)
		Me.Controls.Add(Me.cboBS_SMPRecovery)
		Me.Controls.Add(Me.cboBS_SSPRecovery)
		Me.Controls.Add(Me.cboBS_StudentLoan)
		Me.Controls.Add(Me.cboBS_EmployerPension)
		Me.Controls.Add(Me.cboBS_EmployeePension)
		Me.Controls.Add(Me.cboBS_NetEmployerNI)
		Me.Controls.Add(Me.cboBS_NetEmployeeNI)
		Me.Controls.Add(Me.cboBS_TaxPaid)
		Me.Controls.Add(Me.cmdClose)
		Me.Controls.Add(Me.cmdSave)
		Me.Controls.Add(Me._lblFormLabel_24)
		Me.Controls.Add(Me._lblFormLabel_23)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me._lblFormLabel_20)
		Me.Controls.Add(Me._lblFormLabel_19)
		Me.Controls.Add(Me._lblFormLabel_18)
		Me.Controls.Add(Me._lblFormLabel_14)
		Me.Controls.Add(Me._lblFormLabel_17)
		Me.Controls.Add(Me._lblFormLabel_16)
		Me.Controls.Add(Me._lblFormLabel_15)
		Me.Controls.Add(Me._lblFormLabel_13)
		Me.Controls.Add(Me._lblFormLabel_6)
		Me.Controls.Add(Me._lblFormLabel_5)
		Me.Controls.Add(Me._lblFormLabel_4)
		Me.Controls.Add(Me._lblFormLabel_3)
		Me.Controls.Add(Me._lblFormLabel_2)
		Me.Controls.Add(Me._lblFormLabel_1)
		Me.Controls.Add(Me._lblFormLabel_0)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.KeyPreview = True
		Me.Location = New System.Drawing.Point(3, 22)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = mstr_MODULE_NAME
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Standard General Ledger Codes"
		CType(Me.lblFormLabel, System.ComponentModel.ISupportInitialize).EndInit()
		Me.fraBalancingJournals.ResumeLayout(False)
		Me.fraBalancingJournals.PerformLayout()
		Me.ResumeLayout(False)

	End Sub
#End Region 
End Class
