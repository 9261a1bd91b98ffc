Partial Class frmPensionMaintenance
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me.chkErAboveLEL = New System.Windows.Forms.CheckBox
        Me.chkEeAboveLEL = New System.Windows.Forms.CheckBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.chkErBetweenLELandUEL = New System.Windows.Forms.CheckBox
        Me.chkEeBetweenLELandUEL = New System.Windows.Forms.CheckBox
        Me.chkErBetweenLELandUAP = New System.Windows.Forms.CheckBox
        Me.chkEeBetweenLELandUAP = New System.Windows.Forms.CheckBox
        Me.chkErGrossLessBasicRateTax = New System.Windows.Forms.CheckBox
        Me.chkEeGrossLessBasicRateTax = New System.Windows.Forms.CheckBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.txtPensionSchemeRegistryNumber = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.cmdAddPaymentSource = New System.Windows.Forms.Button
        Me.cmdAddAEGroup = New System.Windows.Forms.Button
        Me.cboPaymentSource = New System.Windows.Forms.ComboBox
        Me.cboAEGroup = New System.Windows.Forms.ComboBox
        Me.lblPaymentSource = New System.Windows.Forms.Label
        Me.lblGroup = New System.Windows.Forms.Label
        Me.cmdAddBeneficiary = New System.Windows.Forms.Button
        Me.cboBeneficiary = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtPensionFundName = New System.Windows.Forms.TextBox
        Me.txtPensionSchemeReference = New System.Windows.Forms.TextBox
        Me.cboGLCode = New System.Windows.Forms.ComboBox
        Me._lblFormLabel_0 = New System.Windows.Forms.Label
        Me._lblFormLabel_1 = New System.Windows.Forms.Label
        Me._lblFormLabel_2 = New System.Windows.Forms.Label
        Me.chkErPaysEesNIRebate = New System.Windows.Forms.CheckBox
        Me.fraECONSCONPensions = New System.Windows.Forms.GroupBox
        Me._optECONSCONSelection_2 = New System.Windows.Forms.RadioButton
        Me._optECONSCONSelection_0 = New System.Windows.Forms.RadioButton
        Me.txtSCONCOSRSuffix = New System.Windows.Forms.TextBox
        Me.txtSCONCOSRNumber = New System.Windows.Forms.TextBox
        Me.lblSCONCOMPNumber = New System.Windows.Forms.Label
        Me._lblFormLabel_9 = New System.Windows.Forms.Label
        Me.cmdUndo = New System.Windows.Forms.Button
        Me.cmdAddNew = New System.Windows.Forms.Button
        Me.cmdDelete = New System.Windows.Forms.Button
        Me.lstPensionFund = New System.Windows.Forms.ListBox
        Me.lstCompany = New System.Windows.Forms.ListBox
        Me.cmdClose = New System.Windows.Forms.Button
        Me.cmdSave = New System.Windows.Forms.Button
        Me.lblFormLabel = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.optECONSCONSelection = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me.chkIRAPP = New System.Windows.Forms.CheckBox
        Me.fraPensionContributions = New System.Windows.Forms.GroupBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtErPercentage = New System.Windows.Forms.TextBox
        Me.txtEePercentage = New System.Windows.Forms.TextBox
        Me._optECONSCONSelection_1 = New System.Windows.Forms.RadioButton
        Me.txtSCONCOMPSuffix = New System.Windows.Forms.TextBox
        Me.txtSCONCOMPNumber = New System.Windows.Forms.TextBox
        Me.lblSCONCOSRNumber = New System.Windows.Forms.Label
        Me._lblFormLabel_8 = New System.Windows.Forms.Label
        Me.fraAE = New System.Windows.Forms.GroupBox
        Me.lblEmployeeReferenceTypeForComms = New System.Windows.Forms.Label
        Me.cboEmployeeReferenceTypeForComms = New System.Windows.Forms.ComboBox
        Me.chkUsePensionAPI = New System.Windows.Forms.CheckBox
        Me.chkQualEarnAsPenPay = New System.Windows.Forms.CheckBox
        Me.optPersPension = New System.Windows.Forms.RadioButton
        Me.chkPapdisFormat = New System.Windows.Forms.CheckBox
        Me.optOccupationalPension = New System.Windows.Forms.RadioButton
        Me.chkSelfCertified = New System.Windows.Forms.CheckBox
        Me.chkCalcEr = New System.Windows.Forms.CheckBox
        Me.chkCalcEe = New System.Windows.Forms.CheckBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.txtNICReinvestment = New System.Windows.Forms.TextBox
        Me.radSalaryExchange = New System.Windows.Forms.RadioButton
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.optNetPayArrangement = New System.Windows.Forms.RadioButton
        Me.optReliefAtSource = New System.Windows.Forms.RadioButton
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtMaxContribution = New System.Windows.Forms.TextBox
        Me.chkMaxContrib = New System.Windows.Forms.CheckBox
        Me.chkQualifyingScheme = New System.Windows.Forms.CheckBox
        Me.chkDefaultAEScheme = New System.Windows.Forms.CheckBox
        Me.chkNetPayArr = New System.Windows.Forms.CheckBox
        Me.fraNOW = New System.Windows.Forms.GroupBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.txtNOWSchemeCode = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.txtNOWEmployerCode = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtNOWPayrollCode = New System.Windows.Forms.TextBox
        Me.btnResubmitPensionSyncScope = New System.Windows.Forms.Button
        Me.Frame2.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.fraECONSCONPensions.SuspendLayout()
        CType(Me.lblFormLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optECONSCONSelection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraPensionContributions.SuspendLayout()
        Me.fraAE.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.fraNOW.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.chkErAboveLEL)
        Me.Frame2.Controls.Add(Me.chkEeAboveLEL)
        Me.Frame2.Controls.Add(Me.Label8)
        Me.Frame2.Controls.Add(Me.chkErBetweenLELandUEL)
        Me.Frame2.Controls.Add(Me.chkEeBetweenLELandUEL)
        Me.Frame2.Controls.Add(Me.chkErBetweenLELandUAP)
        Me.Frame2.Controls.Add(Me.chkEeBetweenLELandUAP)
        Me.Frame2.Controls.Add(Me.chkErGrossLessBasicRateTax)
        Me.Frame2.Controls.Add(Me.chkEeGrossLessBasicRateTax)
        Me.Frame2.Controls.Add(Me.Label6)
        Me.Frame2.Controls.Add(Me.Label5)
        Me.Frame2.Controls.Add(Me.Label4)
        Me.Frame2.Controls.Add(Me.Label3)
        Me.Frame2.Controls.Add(Me.Label2)
        Me.Frame2.Controls.Add(Me.Label1)
        Me.Frame2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(443, 506)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(395, 121)
        Me.Frame2.TabIndex = 19
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Calculation Type (Non AE Pensions Only)"
        '
        'chkErAboveLEL
        '
        Me.chkErAboveLEL.AutoSize = True
        Me.chkErAboveLEL.Location = New System.Drawing.Point(333, 91)
        Me.chkErAboveLEL.Name = "chkErAboveLEL"
        Me.chkErAboveLEL.Size = New System.Drawing.Size(15, 14)
        Me.chkErAboveLEL.TabIndex = 28
        Me.chkErAboveLEL.UseVisualStyleBackColor = True
        '
        'chkEeAboveLEL
        '
        Me.chkEeAboveLEL.AutoSize = True
        Me.chkEeAboveLEL.Location = New System.Drawing.Point(332, 67)
        Me.chkEeAboveLEL.Name = "chkEeAboveLEL"
        Me.chkEeAboveLEL.Size = New System.Drawing.Size(15, 14)
        Me.chkEeAboveLEL.TabIndex = 23
        Me.chkEeAboveLEL.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(313, 35)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(60, 14)
        Me.Label8.TabIndex = 44
        Me.Label8.Text = "Above LEL"
        '
        'chkErBetweenLELandUEL
        '
        Me.chkErBetweenLELandUEL.BackColor = System.Drawing.SystemColors.Control
        Me.chkErBetweenLELandUEL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkErBetweenLELandUEL.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkErBetweenLELandUEL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkErBetweenLELandUEL.Location = New System.Drawing.Point(268, 95)
        Me.chkErBetweenLELandUEL.Name = "chkErBetweenLELandUEL"
        Me.chkErBetweenLELandUEL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkErBetweenLELandUEL.Size = New System.Drawing.Size(17, 17)
        Me.chkErBetweenLELandUEL.TabIndex = 27
        Me.chkErBetweenLELandUEL.Text = "Check1"
        Me.chkErBetweenLELandUEL.UseVisualStyleBackColor = False
        '
        'chkEeBetweenLELandUEL
        '
        Me.chkEeBetweenLELandUEL.BackColor = System.Drawing.SystemColors.Control
        Me.chkEeBetweenLELandUEL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkEeBetweenLELandUEL.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEeBetweenLELandUEL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkEeBetweenLELandUEL.Location = New System.Drawing.Point(268, 67)
        Me.chkEeBetweenLELandUEL.Name = "chkEeBetweenLELandUEL"
        Me.chkEeBetweenLELandUEL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkEeBetweenLELandUEL.Size = New System.Drawing.Size(17, 17)
        Me.chkEeBetweenLELandUEL.TabIndex = 22
        Me.chkEeBetweenLELandUEL.Text = "Check1"
        Me.chkEeBetweenLELandUEL.UseVisualStyleBackColor = False
        '
        'chkErBetweenLELandUAP
        '
        Me.chkErBetweenLELandUAP.BackColor = System.Drawing.SystemColors.Control
        Me.chkErBetweenLELandUAP.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkErBetweenLELandUAP.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkErBetweenLELandUAP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkErBetweenLELandUAP.Location = New System.Drawing.Point(186, 95)
        Me.chkErBetweenLELandUAP.Name = "chkErBetweenLELandUAP"
        Me.chkErBetweenLELandUAP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkErBetweenLELandUAP.Size = New System.Drawing.Size(17, 17)
        Me.chkErBetweenLELandUAP.TabIndex = 26
        Me.chkErBetweenLELandUAP.Text = "Check1"
        Me.chkErBetweenLELandUAP.UseVisualStyleBackColor = False
        '
        'chkEeBetweenLELandUAP
        '
        Me.chkEeBetweenLELandUAP.BackColor = System.Drawing.SystemColors.Control
        Me.chkEeBetweenLELandUAP.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkEeBetweenLELandUAP.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEeBetweenLELandUAP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkEeBetweenLELandUAP.Location = New System.Drawing.Point(186, 67)
        Me.chkEeBetweenLELandUAP.Name = "chkEeBetweenLELandUAP"
        Me.chkEeBetweenLELandUAP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkEeBetweenLELandUAP.Size = New System.Drawing.Size(17, 17)
        Me.chkEeBetweenLELandUAP.TabIndex = 21
        Me.chkEeBetweenLELandUAP.Text = "Check1"
        Me.chkEeBetweenLELandUAP.UseVisualStyleBackColor = False
        '
        'chkErGrossLessBasicRateTax
        '
        Me.chkErGrossLessBasicRateTax.BackColor = System.Drawing.SystemColors.Control
        Me.chkErGrossLessBasicRateTax.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkErGrossLessBasicRateTax.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkErGrossLessBasicRateTax.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkErGrossLessBasicRateTax.Location = New System.Drawing.Point(96, 95)
        Me.chkErGrossLessBasicRateTax.Name = "chkErGrossLessBasicRateTax"
        Me.chkErGrossLessBasicRateTax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkErGrossLessBasicRateTax.Size = New System.Drawing.Size(17, 17)
        Me.chkErGrossLessBasicRateTax.TabIndex = 25
        Me.chkErGrossLessBasicRateTax.Text = "Check1"
        Me.chkErGrossLessBasicRateTax.UseVisualStyleBackColor = False
        '
        'chkEeGrossLessBasicRateTax
        '
        Me.chkEeGrossLessBasicRateTax.BackColor = System.Drawing.SystemColors.Control
        Me.chkEeGrossLessBasicRateTax.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkEeGrossLessBasicRateTax.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEeGrossLessBasicRateTax.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkEeGrossLessBasicRateTax.Location = New System.Drawing.Point(96, 67)
        Me.chkEeGrossLessBasicRateTax.Name = "chkEeGrossLessBasicRateTax"
        Me.chkEeGrossLessBasicRateTax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkEeGrossLessBasicRateTax.Size = New System.Drawing.Size(17, 17)
        Me.chkEeGrossLessBasicRateTax.TabIndex = 20
        Me.chkEeGrossLessBasicRateTax.Text = "Check1"
        Me.chkEeGrossLessBasicRateTax.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(24, 94)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(66, 18)
        Me.Label6.TabIndex = 42
        Me.Label6.Text = "Employer"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(24, 63)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(66, 21)
        Me.Label5.TabIndex = 41
        Me.Label5.Text = "Employee"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(235, 35)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(82, 20)
        Me.Label4.TabIndex = 40
        Me.Label4.Text = "LEL and UEL"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(151, 35)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(93, 17)
        Me.Label3.TabIndex = 39
        Me.Label3.Text = "LEL and UAP"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(216, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(131, 17)
        Me.Label2.TabIndex = 38
        Me.Label2.Text = "Calculate between..."
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(72, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(73, 45)
        Me.Label1.TabIndex = 37
        Me.Label1.Text = "Gross Less Basic Rate Tax"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.txtPensionSchemeRegistryNumber)
        Me.Frame1.Controls.Add(Me.Label23)
        Me.Frame1.Controls.Add(Me.cmdAddPaymentSource)
        Me.Frame1.Controls.Add(Me.cmdAddAEGroup)
        Me.Frame1.Controls.Add(Me.cboPaymentSource)
        Me.Frame1.Controls.Add(Me.cboAEGroup)
        Me.Frame1.Controls.Add(Me.lblPaymentSource)
        Me.Frame1.Controls.Add(Me.lblGroup)
        Me.Frame1.Controls.Add(Me.cmdAddBeneficiary)
        Me.Frame1.Controls.Add(Me.cboBeneficiary)
        Me.Frame1.Controls.Add(Me.Label10)
        Me.Frame1.Controls.Add(Me.txtPensionFundName)
        Me.Frame1.Controls.Add(Me.txtPensionSchemeReference)
        Me.Frame1.Controls.Add(Me.cboGLCode)
        Me.Frame1.Controls.Add(Me._lblFormLabel_0)
        Me.Frame1.Controls.Add(Me._lblFormLabel_1)
        Me.Frame1.Controls.Add(Me._lblFormLabel_2)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(8, 216)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(418, 218)
        Me.Frame1.TabIndex = 32
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Pension Details"
        '
        'txtPensionSchemeRegistryNumber
        '
        Me.txtPensionSchemeRegistryNumber.AcceptsReturn = True
        Me.txtPensionSchemeRegistryNumber.BackColor = System.Drawing.SystemColors.Window
        Me.txtPensionSchemeRegistryNumber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPensionSchemeRegistryNumber.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPensionSchemeRegistryNumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPensionSchemeRegistryNumber.Location = New System.Drawing.Point(117, 71)
        Me.txtPensionSchemeRegistryNumber.MaxLength = 8
        Me.txtPensionSchemeRegistryNumber.Name = "txtPensionSchemeRegistryNumber"
        Me.txtPensionSchemeRegistryNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPensionSchemeRegistryNumber.Size = New System.Drawing.Size(288, 20)
        Me.txtPensionSchemeRegistryNumber.TabIndex = 46
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.SystemColors.Control
        Me.Label23.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label23.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(8, 74)
        Me.Label23.Name = "Label23"
        Me.Label23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label23.Size = New System.Drawing.Size(129, 17)
        Me.Label23.TabIndex = 47
        Me.Label23.Text = "Scheme Registry No."
        '
        'cmdAddPaymentSource
        '
        Me.cmdAddPaymentSource.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAddPaymentSource.Location = New System.Drawing.Point(321, 154)
        Me.cmdAddPaymentSource.Name = "cmdAddPaymentSource"
        Me.cmdAddPaymentSource.Size = New System.Drawing.Size(83, 22)
        Me.cmdAddPaymentSource.TabIndex = 45
        Me.cmdAddPaymentSource.Text = "Add New"
        Me.cmdAddPaymentSource.UseVisualStyleBackColor = True
        '
        'cmdAddAEGroup
        '
        Me.cmdAddAEGroup.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAddAEGroup.Location = New System.Drawing.Point(321, 127)
        Me.cmdAddAEGroup.Name = "cmdAddAEGroup"
        Me.cmdAddAEGroup.Size = New System.Drawing.Size(83, 22)
        Me.cmdAddAEGroup.TabIndex = 44
        Me.cmdAddAEGroup.Text = "Add New"
        Me.cmdAddAEGroup.UseVisualStyleBackColor = True
        '
        'cboPaymentSource
        '
        Me.cboPaymentSource.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPaymentSource.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPaymentSource.FormattingEnabled = True
        Me.cboPaymentSource.Location = New System.Drawing.Point(117, 151)
        Me.cboPaymentSource.Name = "cboPaymentSource"
        Me.cboPaymentSource.Size = New System.Drawing.Size(198, 22)
        Me.cboPaymentSource.TabIndex = 43
        '
        'cboAEGroup
        '
        Me.cboAEGroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAEGroup.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboAEGroup.FormattingEnabled = True
        Me.cboAEGroup.Location = New System.Drawing.Point(117, 124)
        Me.cboAEGroup.Name = "cboAEGroup"
        Me.cboAEGroup.Size = New System.Drawing.Size(198, 22)
        Me.cboAEGroup.TabIndex = 42
        '
        'lblPaymentSource
        '
        Me.lblPaymentSource.BackColor = System.Drawing.SystemColors.Control
        Me.lblPaymentSource.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPaymentSource.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPaymentSource.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPaymentSource.Location = New System.Drawing.Point(8, 154)
        Me.lblPaymentSource.Name = "lblPaymentSource"
        Me.lblPaymentSource.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPaymentSource.Size = New System.Drawing.Size(89, 17)
        Me.lblPaymentSource.TabIndex = 41
        Me.lblPaymentSource.Text = "Payment Source"
        '
        'lblGroup
        '
        Me.lblGroup.BackColor = System.Drawing.SystemColors.Control
        Me.lblGroup.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblGroup.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGroup.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblGroup.Location = New System.Drawing.Point(8, 127)
        Me.lblGroup.Name = "lblGroup"
        Me.lblGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblGroup.Size = New System.Drawing.Size(89, 17)
        Me.lblGroup.TabIndex = 40
        Me.lblGroup.Text = "AE Group"
        '
        'cmdAddBeneficiary
        '
        Me.cmdAddBeneficiary.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAddBeneficiary.Location = New System.Drawing.Point(321, 98)
        Me.cmdAddBeneficiary.Name = "cmdAddBeneficiary"
        Me.cmdAddBeneficiary.Size = New System.Drawing.Size(83, 23)
        Me.cmdAddBeneficiary.TabIndex = 39
        Me.cmdAddBeneficiary.Text = "Add New"
        Me.cmdAddBeneficiary.UseVisualStyleBackColor = True
        '
        'cboBeneficiary
        '
        Me.cboBeneficiary.BackColor = System.Drawing.SystemColors.Window
        Me.cboBeneficiary.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboBeneficiary.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBeneficiary.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboBeneficiary.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboBeneficiary.Location = New System.Drawing.Point(117, 97)
        Me.cboBeneficiary.Name = "cboBeneficiary"
        Me.cboBeneficiary.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboBeneficiary.Size = New System.Drawing.Size(198, 22)
        Me.cboBeneficiary.TabIndex = 36
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(8, 100)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(89, 17)
        Me.Label10.TabIndex = 37
        Me.Label10.Text = "Pension Provider"
        '
        'txtPensionFundName
        '
        Me.txtPensionFundName.AcceptsReturn = True
        Me.txtPensionFundName.BackColor = System.Drawing.SystemColors.Window
        Me.txtPensionFundName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPensionFundName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPensionFundName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPensionFundName.Location = New System.Drawing.Point(116, 19)
        Me.txtPensionFundName.MaxLength = 40
        Me.txtPensionFundName.Name = "txtPensionFundName"
        Me.txtPensionFundName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPensionFundName.Size = New System.Drawing.Size(288, 20)
        Me.txtPensionFundName.TabIndex = 17
        Me.txtPensionFundName.Tag = "PensionFundName"
        '
        'txtPensionSchemeReference
        '
        Me.txtPensionSchemeReference.AcceptsReturn = True
        Me.txtPensionSchemeReference.BackColor = System.Drawing.SystemColors.Window
        Me.txtPensionSchemeReference.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPensionSchemeReference.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPensionSchemeReference.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPensionSchemeReference.Location = New System.Drawing.Point(116, 45)
        Me.txtPensionSchemeReference.MaxLength = 25
        Me.txtPensionSchemeReference.Name = "txtPensionSchemeReference"
        Me.txtPensionSchemeReference.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPensionSchemeReference.Size = New System.Drawing.Size(288, 20)
        Me.txtPensionSchemeReference.TabIndex = 18
        '
        'cboGLCode
        '
        Me.cboGLCode.BackColor = System.Drawing.SystemColors.Window
        Me.cboGLCode.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboGLCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGLCode.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboGLCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboGLCode.Location = New System.Drawing.Point(117, 178)
        Me.cboGLCode.Name = "cboGLCode"
        Me.cboGLCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboGLCode.Size = New System.Drawing.Size(129, 22)
        Me.cboGLCode.TabIndex = 19
        '
        '_lblFormLabel_0
        '
        Me._lblFormLabel_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_0, CType(0, Short))
        Me._lblFormLabel_0.Location = New System.Drawing.Point(7, 22)
        Me._lblFormLabel_0.Name = "_lblFormLabel_0"
        Me._lblFormLabel_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_0.Size = New System.Drawing.Size(103, 17)
        Me._lblFormLabel_0.TabIndex = 35
        Me._lblFormLabel_0.Text = "Fund Name"
        '
        '_lblFormLabel_1
        '
        Me._lblFormLabel_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_1, CType(1, Short))
        Me._lblFormLabel_1.Location = New System.Drawing.Point(7, 48)
        Me._lblFormLabel_1.Name = "_lblFormLabel_1"
        Me._lblFormLabel_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_1.Size = New System.Drawing.Size(129, 17)
        Me._lblFormLabel_1.TabIndex = 34
        Me._lblFormLabel_1.Text = "Scheme Reference"
        '
        '_lblFormLabel_2
        '
        Me._lblFormLabel_2.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_2, CType(2, Short))
        Me._lblFormLabel_2.Location = New System.Drawing.Point(7, 181)
        Me._lblFormLabel_2.Name = "_lblFormLabel_2"
        Me._lblFormLabel_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_2.Size = New System.Drawing.Size(89, 17)
        Me._lblFormLabel_2.TabIndex = 33
        Me._lblFormLabel_2.Text = "G/L Code"
        '
        'chkErPaysEesNIRebate
        '
        Me.chkErPaysEesNIRebate.BackColor = System.Drawing.SystemColors.Control
        Me.chkErPaysEesNIRebate.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkErPaysEesNIRebate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkErPaysEesNIRebate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkErPaysEesNIRebate.Location = New System.Drawing.Point(395, 687)
        Me.chkErPaysEesNIRebate.Name = "chkErPaysEesNIRebate"
        Me.chkErPaysEesNIRebate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkErPaysEesNIRebate.Size = New System.Drawing.Size(213, 17)
        Me.chkErPaysEesNIRebate.TabIndex = 38
        Me.chkErPaysEesNIRebate.Text = "Employer pays Employee's NI Rebate"
        Me.chkErPaysEesNIRebate.UseVisualStyleBackColor = False
        Me.chkErPaysEesNIRebate.Visible = False
        '
        'fraECONSCONPensions
        '
        Me.fraECONSCONPensions.BackColor = System.Drawing.SystemColors.Control
        Me.fraECONSCONPensions.Controls.Add(Me._optECONSCONSelection_2)
        Me.fraECONSCONPensions.Controls.Add(Me._optECONSCONSelection_0)
        Me.fraECONSCONPensions.Controls.Add(Me.txtSCONCOSRSuffix)
        Me.fraECONSCONPensions.Controls.Add(Me.txtSCONCOSRNumber)
        Me.fraECONSCONPensions.Controls.Add(Me.lblSCONCOMPNumber)
        Me.fraECONSCONPensions.Controls.Add(Me._lblFormLabel_9)
        Me.fraECONSCONPensions.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraECONSCONPensions.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraECONSCONPensions.Location = New System.Drawing.Point(8, 495)
        Me.fraECONSCONPensions.Name = "fraECONSCONPensions"
        Me.fraECONSCONPensions.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraECONSCONPensions.Size = New System.Drawing.Size(418, 70)
        Me.fraECONSCONPensions.TabIndex = 31
        Me.fraECONSCONPensions.TabStop = False
        Me.fraECONSCONPensions.Text = "Pension Type"
        Me.fraECONSCONPensions.Visible = False
        '
        '_optECONSCONSelection_2
        '
        Me._optECONSCONSelection_2.BackColor = System.Drawing.SystemColors.Control
        Me._optECONSCONSelection_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._optECONSCONSelection_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optECONSCONSelection_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optECONSCONSelection.SetIndex(Me._optECONSCONSelection_2, CType(2, Short))
        Me._optECONSCONSelection_2.Location = New System.Drawing.Point(8, 42)
        Me._optECONSCONSelection_2.Name = "_optECONSCONSelection_2"
        Me._optECONSCONSelection_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optECONSCONSelection_2.Size = New System.Drawing.Size(17, 17)
        Me._optECONSCONSelection_2.TabIndex = 7
        Me._optECONSCONSelection_2.TabStop = True
        Me._optECONSCONSelection_2.Text = "  None"
        Me._optECONSCONSelection_2.UseVisualStyleBackColor = False
        '
        '_optECONSCONSelection_0
        '
        Me._optECONSCONSelection_0.BackColor = System.Drawing.SystemColors.Control
        Me._optECONSCONSelection_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optECONSCONSelection_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optECONSCONSelection_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optECONSCONSelection.SetIndex(Me._optECONSCONSelection_0, CType(0, Short))
        Me._optECONSCONSelection_0.Location = New System.Drawing.Point(8, 19)
        Me._optECONSCONSelection_0.Name = "_optECONSCONSelection_0"
        Me._optECONSCONSelection_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optECONSCONSelection_0.Size = New System.Drawing.Size(292, 21)
        Me._optECONSCONSelection_0.TabIndex = 1
        Me._optECONSCONSelection_0.TabStop = True
        Me._optECONSCONSelection_0.Text = "Not Contracted out, Personal or Stakeholder scheme"
        Me._optECONSCONSelection_0.UseVisualStyleBackColor = False
        '
        'txtSCONCOSRSuffix
        '
        Me.txtSCONCOSRSuffix.AcceptsReturn = True
        Me.txtSCONCOSRSuffix.BackColor = System.Drawing.SystemColors.Window
        Me.txtSCONCOSRSuffix.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSCONCOSRSuffix.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSCONCOSRSuffix.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSCONCOSRSuffix.Location = New System.Drawing.Point(373, 40)
        Me.txtSCONCOSRSuffix.MaxLength = 1
        Me.txtSCONCOSRSuffix.Name = "txtSCONCOSRSuffix"
        Me.txtSCONCOSRSuffix.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSCONCOSRSuffix.Size = New System.Drawing.Size(25, 20)
        Me.txtSCONCOSRSuffix.TabIndex = 11
        '
        'txtSCONCOSRNumber
        '
        Me.txtSCONCOSRNumber.AcceptsReturn = True
        Me.txtSCONCOSRNumber.BackColor = System.Drawing.SystemColors.Window
        Me.txtSCONCOSRNumber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSCONCOSRNumber.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSCONCOSRNumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSCONCOSRNumber.Location = New System.Drawing.Point(293, 40)
        Me.txtSCONCOSRNumber.MaxLength = 7
        Me.txtSCONCOSRNumber.Name = "txtSCONCOSRNumber"
        Me.txtSCONCOSRNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSCONCOSRNumber.Size = New System.Drawing.Size(73, 20)
        Me.txtSCONCOSRNumber.TabIndex = 10
        '
        'lblSCONCOMPNumber
        '
        Me.lblSCONCOMPNumber.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSCONCOMPNumber.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSCONCOMPNumber.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSCONCOMPNumber.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSCONCOMPNumber.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblSCONCOMPNumber.Location = New System.Drawing.Point(269, 40)
        Me.lblSCONCOMPNumber.Name = "lblSCONCOMPNumber"
        Me.lblSCONCOMPNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSCONCOMPNumber.Size = New System.Drawing.Size(17, 19)
        Me.lblSCONCOMPNumber.TabIndex = 9
        Me.lblSCONCOMPNumber.Text = "S"
        Me.lblSCONCOMPNumber.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lblFormLabel_9
        '
        Me._lblFormLabel_9.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_9, CType(9, Short))
        Me._lblFormLabel_9.Location = New System.Drawing.Point(27, 43)
        Me._lblFormLabel_9.Name = "_lblFormLabel_9"
        Me._lblFormLabel_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_9.Size = New System.Drawing.Size(250, 17)
        Me._lblFormLabel_9.TabIndex = 8
        Me._lblFormLabel_9.Text = "SCON (Contracted Out Salary Related, COSR )"
        '
        'cmdUndo
        '
        Me.cmdUndo.BackColor = System.Drawing.SystemColors.Control
        Me.cmdUndo.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdUndo.Enabled = False
        Me.cmdUndo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdUndo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdUndo.Location = New System.Drawing.Point(582, 638)
        Me.cmdUndo.Name = "cmdUndo"
        Me.cmdUndo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdUndo.Size = New System.Drawing.Size(72, 43)
        Me.cmdUndo.TabIndex = 32
        Me.cmdUndo.Text = "&Undo"
        Me.cmdUndo.UseVisualStyleBackColor = False
        '
        'cmdAddNew
        '
        Me.cmdAddNew.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAddNew.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAddNew.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAddNew.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAddNew.Location = New System.Drawing.Point(398, 637)
        Me.cmdAddNew.Name = "cmdAddNew"
        Me.cmdAddNew.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAddNew.Size = New System.Drawing.Size(72, 44)
        Me.cmdAddNew.TabIndex = 30
        Me.cmdAddNew.Text = "Add &New"
        Me.cmdAddNew.UseVisualStyleBackColor = False
        '
        'cmdDelete
        '
        Me.cmdDelete.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDelete.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDelete.Enabled = False
        Me.cmdDelete.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDelete.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDelete.Location = New System.Drawing.Point(490, 637)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDelete.Size = New System.Drawing.Size(72, 44)
        Me.cmdDelete.TabIndex = 31
        Me.cmdDelete.Text = "&Delete"
        Me.cmdDelete.UseVisualStyleBackColor = False
        '
        'lstPensionFund
        '
        Me.lstPensionFund.BackColor = System.Drawing.SystemColors.Window
        Me.lstPensionFund.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstPensionFund.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstPensionFund.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstPensionFund.ItemHeight = 14
        Me.lstPensionFund.Location = New System.Drawing.Point(8, 10)
        Me.lstPensionFund.Name = "lstPensionFund"
        Me.lstPensionFund.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstPensionFund.Size = New System.Drawing.Size(418, 200)
        Me.lstPensionFund.TabIndex = 14
        '
        'lstCompany
        '
        Me.lstCompany.BackColor = System.Drawing.SystemColors.Window
        Me.lstCompany.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstCompany.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstCompany.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstCompany.ItemHeight = 14
        Me.lstCompany.Location = New System.Drawing.Point(329, 663)
        Me.lstCompany.Name = "lstCompany"
        Me.lstCompany.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstCompany.Size = New System.Drawing.Size(25, 18)
        Me.lstCompany.TabIndex = 0
        Me.lstCompany.Visible = False
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClose.Location = New System.Drawing.Point(674, 638)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClose.Size = New System.Drawing.Size(72, 43)
        Me.cmdClose.TabIndex = 33
        Me.cmdClose.Text = "&Close"
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'cmdSave
        '
        Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSave.Enabled = False
        Me.cmdSave.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSave.Location = New System.Drawing.Point(766, 638)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSave.Size = New System.Drawing.Size(72, 43)
        Me.cmdSave.TabIndex = 34
        Me.cmdSave.Text = "&Save"
        Me.cmdSave.UseVisualStyleBackColor = False
        '
        'chkIRAPP
        '
        Me.chkIRAPP.BackColor = System.Drawing.SystemColors.Control
        Me.chkIRAPP.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkIRAPP.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIRAPP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkIRAPP.Location = New System.Drawing.Point(13, 632)
        Me.chkIRAPP.Name = "chkIRAPP"
        Me.chkIRAPP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkIRAPP.Size = New System.Drawing.Size(241, 21)
        Me.chkIRAPP.TabIndex = 45
        Me.chkIRAPP.Text = "Inland Revenue Approved Pension Plan"
        Me.chkIRAPP.UseVisualStyleBackColor = False
        Me.chkIRAPP.Visible = False
        '
        'fraPensionContributions
        '
        Me.fraPensionContributions.Controls.Add(Me.Label13)
        Me.fraPensionContributions.Controls.Add(Me.Label7)
        Me.fraPensionContributions.Controls.Add(Me.Label12)
        Me.fraPensionContributions.Controls.Add(Me.Label11)
        Me.fraPensionContributions.Controls.Add(Me.txtErPercentage)
        Me.fraPensionContributions.Controls.Add(Me.txtEePercentage)
        Me.fraPensionContributions.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraPensionContributions.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraPensionContributions.Location = New System.Drawing.Point(8, 440)
        Me.fraPensionContributions.Name = "fraPensionContributions"
        Me.fraPensionContributions.Size = New System.Drawing.Size(418, 53)
        Me.fraPensionContributions.TabIndex = 46
        Me.fraPensionContributions.TabStop = False
        Me.fraPensionContributions.Text = "Pension Contributions"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(362, 24)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(16, 14)
        Me.Label13.TabIndex = 34
        Me.Label13.Text = "%"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(187, 24)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(16, 14)
        Me.Label7.TabIndex = 33
        Me.Label7.Text = "%"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(235, 24)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(51, 14)
        Me.Label12.TabIndex = 32
        Me.Label12.Text = "Employer"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(53, 24)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(53, 14)
        Me.Label11.TabIndex = 31
        Me.Label11.Text = "Employee"
        '
        'txtErPercentage
        '
        Me.txtErPercentage.AcceptsReturn = True
        Me.txtErPercentage.BackColor = System.Drawing.SystemColors.Window
        Me.txtErPercentage.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtErPercentage.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtErPercentage.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtErPercentage.Location = New System.Drawing.Point(288, 21)
        Me.txtErPercentage.MaxLength = 6
        Me.txtErPercentage.Name = "txtErPercentage"
        Me.txtErPercentage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtErPercentage.Size = New System.Drawing.Size(73, 20)
        Me.txtErPercentage.TabIndex = 30
        Me.txtErPercentage.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtEePercentage
        '
        Me.txtEePercentage.AcceptsReturn = True
        Me.txtEePercentage.BackColor = System.Drawing.SystemColors.Window
        Me.txtEePercentage.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtEePercentage.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEePercentage.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEePercentage.Location = New System.Drawing.Point(112, 21)
        Me.txtEePercentage.MaxLength = 6
        Me.txtEePercentage.Name = "txtEePercentage"
        Me.txtEePercentage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEePercentage.Size = New System.Drawing.Size(73, 20)
        Me.txtEePercentage.TabIndex = 25
        Me.txtEePercentage.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_optECONSCONSelection_1
        '
        Me._optECONSCONSelection_1.BackColor = System.Drawing.SystemColors.Control
        Me._optECONSCONSelection_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optECONSCONSelection_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optECONSCONSelection_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optECONSCONSelection_1.Location = New System.Drawing.Point(16, 659)
        Me._optECONSCONSelection_1.Name = "_optECONSCONSelection_1"
        Me._optECONSCONSelection_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optECONSCONSelection_1.Size = New System.Drawing.Size(17, 17)
        Me._optECONSCONSelection_1.TabIndex = 47
        Me._optECONSCONSelection_1.TabStop = True
        Me._optECONSCONSelection_1.Text = "  None"
        Me._optECONSCONSelection_1.UseVisualStyleBackColor = False
        Me._optECONSCONSelection_1.Visible = False
        '
        'txtSCONCOMPSuffix
        '
        Me.txtSCONCOMPSuffix.AcceptsReturn = True
        Me.txtSCONCOMPSuffix.BackColor = System.Drawing.SystemColors.Window
        Me.txtSCONCOMPSuffix.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSCONCOMPSuffix.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSCONCOMPSuffix.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSCONCOMPSuffix.Location = New System.Drawing.Point(224, 661)
        Me.txtSCONCOMPSuffix.MaxLength = 1
        Me.txtSCONCOMPSuffix.Name = "txtSCONCOMPSuffix"
        Me.txtSCONCOMPSuffix.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSCONCOMPSuffix.Size = New System.Drawing.Size(25, 20)
        Me.txtSCONCOMPSuffix.TabIndex = 51
        Me.txtSCONCOMPSuffix.Tag = "SCONCOMPSuffix|1"
        Me.txtSCONCOMPSuffix.Visible = False
        '
        'txtSCONCOMPNumber
        '
        Me.txtSCONCOMPNumber.AcceptsReturn = True
        Me.txtSCONCOMPNumber.BackColor = System.Drawing.SystemColors.Window
        Me.txtSCONCOMPNumber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSCONCOMPNumber.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSCONCOMPNumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSCONCOMPNumber.Location = New System.Drawing.Point(144, 661)
        Me.txtSCONCOMPNumber.MaxLength = 7
        Me.txtSCONCOMPNumber.Name = "txtSCONCOMPNumber"
        Me.txtSCONCOMPNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSCONCOMPNumber.Size = New System.Drawing.Size(73, 20)
        Me.txtSCONCOMPNumber.TabIndex = 50
        Me.txtSCONCOMPNumber.Tag = "SCONCOMP|1"
        Me.txtSCONCOMPNumber.Visible = False
        '
        'lblSCONCOSRNumber
        '
        Me.lblSCONCOSRNumber.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSCONCOSRNumber.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSCONCOSRNumber.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSCONCOSRNumber.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSCONCOSRNumber.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblSCONCOSRNumber.Location = New System.Drawing.Point(120, 661)
        Me.lblSCONCOSRNumber.Name = "lblSCONCOSRNumber"
        Me.lblSCONCOSRNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSCONCOSRNumber.Size = New System.Drawing.Size(17, 19)
        Me.lblSCONCOSRNumber.TabIndex = 49
        Me.lblSCONCOSRNumber.Text = "S"
        Me.lblSCONCOSRNumber.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblSCONCOSRNumber.Visible = False
        '
        '_lblFormLabel_8
        '
        Me._lblFormLabel_8.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblFormLabel_8.Location = New System.Drawing.Point(40, 661)
        Me._lblFormLabel_8.Name = "_lblFormLabel_8"
        Me._lblFormLabel_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_8.Size = New System.Drawing.Size(81, 17)
        Me._lblFormLabel_8.TabIndex = 48
        Me._lblFormLabel_8.Text = "SCON (COMP)"
        Me._lblFormLabel_8.Visible = False
        '
        'fraAE
        '
        Me.fraAE.Controls.Add(Me.lblEmployeeReferenceTypeForComms)
        Me.fraAE.Controls.Add(Me.cboEmployeeReferenceTypeForComms)
        Me.fraAE.Controls.Add(Me.chkUsePensionAPI)
        Me.fraAE.Controls.Add(Me.chkQualEarnAsPenPay)
        Me.fraAE.Controls.Add(Me.optPersPension)
        Me.fraAE.Controls.Add(Me.chkPapdisFormat)
        Me.fraAE.Controls.Add(Me.optOccupationalPension)
        Me.fraAE.Controls.Add(Me.chkSelfCertified)
        Me.fraAE.Controls.Add(Me.chkCalcEr)
        Me.fraAE.Controls.Add(Me.chkCalcEe)
        Me.fraAE.Controls.Add(Me.GroupBox2)
        Me.fraAE.Controls.Add(Me.Label14)
        Me.fraAE.Controls.Add(Me.txtMaxContribution)
        Me.fraAE.Controls.Add(Me.chkMaxContrib)
        Me.fraAE.Controls.Add(Me.chkQualifyingScheme)
        Me.fraAE.Controls.Add(Me.chkDefaultAEScheme)
        Me.fraAE.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraAE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraAE.Location = New System.Drawing.Point(443, 10)
        Me.fraAE.Name = "fraAE"
        Me.fraAE.Size = New System.Drawing.Size(395, 490)
        Me.fraAE.TabIndex = 52
        Me.fraAE.TabStop = False
        Me.fraAE.Text = "Auto Enrolment"
        '
        'lblEmployeeReferenceTypeForComms
        '
        Me.lblEmployeeReferenceTypeForComms.AutoSize = True
        Me.lblEmployeeReferenceTypeForComms.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmployeeReferenceTypeForComms.Location = New System.Drawing.Point(215, 72)
        Me.lblEmployeeReferenceTypeForComms.Name = "lblEmployeeReferenceTypeForComms"
        Me.lblEmployeeReferenceTypeForComms.Size = New System.Drawing.Size(39, 14)
        Me.lblEmployeeReferenceTypeForComms.TabIndex = 63
        Me.lblEmployeeReferenceTypeForComms.Text = "Emp ID"
        Me.lblEmployeeReferenceTypeForComms.Visible = False
        '
        'cboEmployeeReferenceTypeForComms
        '
        Me.cboEmployeeReferenceTypeForComms.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboEmployeeReferenceTypeForComms.FormattingEnabled = True
        Me.cboEmployeeReferenceTypeForComms.Location = New System.Drawing.Point(260, 69)
        Me.cboEmployeeReferenceTypeForComms.Name = "cboEmployeeReferenceTypeForComms"
        Me.cboEmployeeReferenceTypeForComms.Size = New System.Drawing.Size(123, 22)
        Me.cboEmployeeReferenceTypeForComms.TabIndex = 62
        Me.cboEmployeeReferenceTypeForComms.Visible = False
        '
        'chkUsePensionAPI
        '
        Me.chkUsePensionAPI.AutoSize = True
        Me.chkUsePensionAPI.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkUsePensionAPI.Location = New System.Drawing.Point(219, 46)
        Me.chkUsePensionAPI.Name = "chkUsePensionAPI"
        Me.chkUsePensionAPI.Size = New System.Drawing.Size(147, 18)
        Me.chkUsePensionAPI.TabIndex = 61
        Me.chkUsePensionAPI.Text = "Use Pension Provider API"
        Me.chkUsePensionAPI.UseVisualStyleBackColor = True
        '
        'chkQualEarnAsPenPay
        '
        Me.chkQualEarnAsPenPay.BackColor = System.Drawing.SystemColors.Control
        Me.chkQualEarnAsPenPay.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQualEarnAsPenPay.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkQualEarnAsPenPay.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQualEarnAsPenPay.Location = New System.Drawing.Point(27, 371)
        Me.chkQualEarnAsPenPay.Name = "chkQualEarnAsPenPay"
        Me.chkQualEarnAsPenPay.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQualEarnAsPenPay.Size = New System.Drawing.Size(341, 22)
        Me.chkQualEarnAsPenPay.TabIndex = 59
        Me.chkQualEarnAsPenPay.Text = "Use Qualifying Earnings as definition of Pensionable Pay"
        Me.chkQualEarnAsPenPay.UseVisualStyleBackColor = False
        '
        'optPersPension
        '
        Me.optPersPension.AutoSize = True
        Me.optPersPension.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPersPension.Location = New System.Drawing.Point(198, 99)
        Me.optPersPension.Name = "optPersPension"
        Me.optPersPension.Size = New System.Drawing.Size(108, 18)
        Me.optPersPension.TabIndex = 57
        Me.optPersPension.Text = "Personal Pension"
        Me.optPersPension.UseVisualStyleBackColor = True
        '
        'chkPapdisFormat
        '
        Me.chkPapdisFormat.AutoSize = True
        Me.chkPapdisFormat.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPapdisFormat.Location = New System.Drawing.Point(24, 69)
        Me.chkPapdisFormat.Name = "chkPapdisFormat"
        Me.chkPapdisFormat.Size = New System.Drawing.Size(131, 18)
        Me.chkPapdisFormat.TabIndex = 58
        Me.chkPapdisFormat.Text = "PAPDIS Export Format"
        Me.chkPapdisFormat.UseVisualStyleBackColor = True
        '
        'optOccupationalPension
        '
        Me.optOccupationalPension.AutoSize = True
        Me.optOccupationalPension.Checked = True
        Me.optOccupationalPension.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optOccupationalPension.Location = New System.Drawing.Point(63, 99)
        Me.optOccupationalPension.Name = "optOccupationalPension"
        Me.optOccupationalPension.Size = New System.Drawing.Size(129, 18)
        Me.optOccupationalPension.TabIndex = 56
        Me.optOccupationalPension.TabStop = True
        Me.optOccupationalPension.Text = "Occupational Pension"
        Me.optOccupationalPension.UseVisualStyleBackColor = True
        '
        'chkSelfCertified
        '
        Me.chkSelfCertified.BackColor = System.Drawing.SystemColors.Control
        Me.chkSelfCertified.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSelfCertified.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSelfCertified.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSelfCertified.Location = New System.Drawing.Point(24, 46)
        Me.chkSelfCertified.Name = "chkSelfCertified"
        Me.chkSelfCertified.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSelfCertified.Size = New System.Drawing.Size(98, 18)
        Me.chkSelfCertified.TabIndex = 55
        Me.chkSelfCertified.Text = "Self Certified "
        Me.chkSelfCertified.UseVisualStyleBackColor = False
        '
        'chkCalcEr
        '
        Me.chkCalcEr.BackColor = System.Drawing.SystemColors.Control
        Me.chkCalcEr.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCalcEr.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCalcEr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCalcEr.Location = New System.Drawing.Point(42, 432)
        Me.chkCalcEr.Name = "chkCalcEr"
        Me.chkCalcEr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCalcEr.Size = New System.Drawing.Size(341, 37)
        Me.chkCalcEr.TabIndex = 54
        Me.chkCalcEr.Text = "Calculate Employer contributions on earnings between the Lower and Upper Qualifyin" & _
            "g Earnings Limits"
        Me.chkCalcEr.UseVisualStyleBackColor = False
        '
        'chkCalcEe
        '
        Me.chkCalcEe.BackColor = System.Drawing.SystemColors.Control
        Me.chkCalcEe.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCalcEe.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCalcEe.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCalcEe.Location = New System.Drawing.Point(42, 394)
        Me.chkCalcEe.Name = "chkCalcEe"
        Me.chkCalcEe.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCalcEe.Size = New System.Drawing.Size(341, 37)
        Me.chkCalcEe.TabIndex = 53
        Me.chkCalcEe.Text = "Calculate Employee contributions on earnings between the Lower and Upper Qualifyin" & _
            "g Earnings Limits"
        Me.chkCalcEe.UseVisualStyleBackColor = False
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.GroupBox2.Controls.Add(Me.Label35)
        Me.GroupBox2.Controls.Add(Me.Label34)
        Me.GroupBox2.Controls.Add(Me.txtNICReinvestment)
        Me.GroupBox2.Controls.Add(Me.radSalaryExchange)
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Controls.Add(Me.Label18)
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.optNetPayArrangement)
        Me.GroupBox2.Controls.Add(Me.optReliefAtSource)
        Me.GroupBox2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox2.Location = New System.Drawing.Point(24, 123)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(365, 188)
        Me.GroupBox2.TabIndex = 52
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Calculation Operation"
        '
        'Label35
        '
        Me.Label35.BackColor = System.Drawing.SystemColors.Control
        Me.Label35.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label35.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label35.Location = New System.Drawing.Point(204, 162)
        Me.Label35.Name = "Label35"
        Me.Label35.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label35.Size = New System.Drawing.Size(104, 20)
        Me.Label35.TabIndex = 6152
        Me.Label35.Text = "% of NIC savings"
        '
        'Label34
        '
        Me.Label34.BackColor = System.Drawing.SystemColors.Control
        Me.Label34.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label34.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label34.Location = New System.Drawing.Point(36, 162)
        Me.Label34.Name = "Label34"
        Me.Label34.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label34.Size = New System.Drawing.Size(106, 20)
        Me.Label34.TabIndex = 6151
        Me.Label34.Text = "Employer reinvests"
        '
        'txtNICReinvestment
        '
        Me.txtNICReinvestment.AcceptsReturn = True
        Me.txtNICReinvestment.BackColor = System.Drawing.SystemColors.Window
        Me.txtNICReinvestment.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNICReinvestment.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNICReinvestment.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNICReinvestment.Location = New System.Drawing.Point(142, 159)
        Me.txtNICReinvestment.MaxLength = 5
        Me.txtNICReinvestment.Name = "txtNICReinvestment"
        Me.txtNICReinvestment.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNICReinvestment.Size = New System.Drawing.Size(56, 20)
        Me.txtNICReinvestment.TabIndex = 4
        Me.txtNICReinvestment.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'radSalaryExchange
        '
        Me.radSalaryExchange.AutoSize = True
        Me.radSalaryExchange.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radSalaryExchange.Location = New System.Drawing.Point(12, 139)
        Me.radSalaryExchange.Name = "radSalaryExchange"
        Me.radSalaryExchange.Size = New System.Drawing.Size(107, 18)
        Me.radSalaryExchange.TabIndex = 3
        Me.radSalaryExchange.TabStop = True
        Me.radSalaryExchange.Text = "Salary Exchange"
        Me.radSalaryExchange.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(34, 118)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(312, 14)
        Me.Label17.TabIndex = 5
        Me.Label17.Text = "contribution from Taxable Gross Pay before PAYE is calculated."
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(34, 104)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(294, 14)
        Me.Label18.TabIndex = 4
        Me.Label18.Text = "The employee receives tax relief through taking the pension"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(32, 59)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(184, 14)
        Me.Label16.TabIndex = 3
        Me.Label16.Text = " after contributions have been made."
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(32, 45)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(295, 14)
        Me.Label15.TabIndex = 2
        Me.Label15.Text = "The government tax relief is applied by the pension provider"
        '
        'optNetPayArrangement
        '
        Me.optNetPayArrangement.AutoSize = True
        Me.optNetPayArrangement.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optNetPayArrangement.Location = New System.Drawing.Point(12, 82)
        Me.optNetPayArrangement.Name = "optNetPayArrangement"
        Me.optNetPayArrangement.Size = New System.Drawing.Size(127, 18)
        Me.optNetPayArrangement.TabIndex = 2
        Me.optNetPayArrangement.TabStop = True
        Me.optNetPayArrangement.Text = "Net Pay Arrangement"
        Me.optNetPayArrangement.UseVisualStyleBackColor = True
        '
        'optReliefAtSource
        '
        Me.optReliefAtSource.AutoSize = True
        Me.optReliefAtSource.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optReliefAtSource.Location = New System.Drawing.Point(12, 19)
        Me.optReliefAtSource.Name = "optReliefAtSource"
        Me.optReliefAtSource.Size = New System.Drawing.Size(102, 18)
        Me.optReliefAtSource.TabIndex = 0
        Me.optReliefAtSource.TabStop = True
        Me.optReliefAtSource.Text = "Relief at Source"
        Me.optReliefAtSource.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(25, 319)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(113, 14)
        Me.Label14.TabIndex = 51
        Me.Label14.Text = "Calculation Options"
        '
        'txtMaxContribution
        '
        Me.txtMaxContribution.AcceptsReturn = True
        Me.txtMaxContribution.BackColor = System.Drawing.SystemColors.Window
        Me.txtMaxContribution.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMaxContribution.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMaxContribution.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMaxContribution.Location = New System.Drawing.Point(236, 340)
        Me.txtMaxContribution.MaxLength = 9
        Me.txtMaxContribution.Name = "txtMaxContribution"
        Me.txtMaxContribution.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMaxContribution.Size = New System.Drawing.Size(90, 20)
        Me.txtMaxContribution.TabIndex = 48
        Me.txtMaxContribution.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'chkMaxContrib
        '
        Me.chkMaxContrib.BackColor = System.Drawing.SystemColors.Control
        Me.chkMaxContrib.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkMaxContrib.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkMaxContrib.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkMaxContrib.Location = New System.Drawing.Point(27, 337)
        Me.chkMaxContrib.Name = "chkMaxContrib"
        Me.chkMaxContrib.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkMaxContrib.Size = New System.Drawing.Size(245, 28)
        Me.chkMaxContrib.TabIndex = 47
        Me.chkMaxContrib.Text = "Annual Contribution Limit Enabled"
        Me.chkMaxContrib.UseVisualStyleBackColor = False
        '
        'chkQualifyingScheme
        '
        Me.chkQualifyingScheme.BackColor = System.Drawing.SystemColors.Control
        Me.chkQualifyingScheme.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQualifyingScheme.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkQualifyingScheme.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQualifyingScheme.Location = New System.Drawing.Point(219, 25)
        Me.chkQualifyingScheme.Name = "chkQualifyingScheme"
        Me.chkQualifyingScheme.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQualifyingScheme.Size = New System.Drawing.Size(156, 17)
        Me.chkQualifyingScheme.TabIndex = 46
        Me.chkQualifyingScheme.Text = "Qualifying Scheme"
        Me.chkQualifyingScheme.UseVisualStyleBackColor = False
        '
        'chkDefaultAEScheme
        '
        Me.chkDefaultAEScheme.BackColor = System.Drawing.SystemColors.Control
        Me.chkDefaultAEScheme.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkDefaultAEScheme.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDefaultAEScheme.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDefaultAEScheme.Location = New System.Drawing.Point(24, 25)
        Me.chkDefaultAEScheme.Name = "chkDefaultAEScheme"
        Me.chkDefaultAEScheme.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkDefaultAEScheme.Size = New System.Drawing.Size(179, 17)
        Me.chkDefaultAEScheme.TabIndex = 45
        Me.chkDefaultAEScheme.Text = "Auto Enrolment Scheme"
        Me.chkDefaultAEScheme.UseVisualStyleBackColor = False
        '
        'chkNetPayArr
        '
        Me.chkNetPayArr.BackColor = System.Drawing.SystemColors.Control
        Me.chkNetPayArr.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkNetPayArr.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkNetPayArr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkNetPayArr.Location = New System.Drawing.Point(223, 632)
        Me.chkNetPayArr.Name = "chkNetPayArr"
        Me.chkNetPayArr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkNetPayArr.Size = New System.Drawing.Size(169, 34)
        Me.chkNetPayArr.TabIndex = 53
        Me.chkNetPayArr.Text = "Net Pay Arrangement (Taxable Pay is reduced by pension contribution)"
        Me.chkNetPayArr.UseVisualStyleBackColor = False
        Me.chkNetPayArr.Visible = False
        '
        'fraNOW
        '
        Me.fraNOW.Controls.Add(Me.Label20)
        Me.fraNOW.Controls.Add(Me.txtNOWSchemeCode)
        Me.fraNOW.Controls.Add(Me.Label19)
        Me.fraNOW.Controls.Add(Me.txtNOWEmployerCode)
        Me.fraNOW.Controls.Add(Me.Label9)
        Me.fraNOW.Controls.Add(Me.txtNOWPayrollCode)
        Me.fraNOW.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraNOW.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraNOW.Location = New System.Drawing.Point(8, 571)
        Me.fraNOW.Name = "fraNOW"
        Me.fraNOW.Size = New System.Drawing.Size(417, 56)
        Me.fraNOW.TabIndex = 54
        Me.fraNOW.TabStop = False
        Me.fraNOW.Text = "NOW Export fields"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(281, 16)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(74, 14)
        Me.Label20.TabIndex = 5
        Me.Label20.Text = "Scheme Code"
        '
        'txtNOWSchemeCode
        '
        Me.txtNOWSchemeCode.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNOWSchemeCode.Location = New System.Drawing.Point(284, 33)
        Me.txtNOWSchemeCode.MaxLength = 3
        Me.txtNOWSchemeCode.Name = "txtNOWSchemeCode"
        Me.txtNOWSchemeCode.Size = New System.Drawing.Size(100, 20)
        Me.txtNOWSchemeCode.TabIndex = 4
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(154, 16)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(79, 14)
        Me.Label19.TabIndex = 3
        Me.Label19.Text = "Employer Code"
        '
        'txtNOWEmployerCode
        '
        Me.txtNOWEmployerCode.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNOWEmployerCode.Location = New System.Drawing.Point(157, 33)
        Me.txtNOWEmployerCode.MaxLength = 4
        Me.txtNOWEmployerCode.Name = "txtNOWEmployerCode"
        Me.txtNOWEmployerCode.Size = New System.Drawing.Size(100, 20)
        Me.txtNOWEmployerCode.TabIndex = 2
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(30, 16)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(67, 14)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "Payroll Code"
        '
        'txtNOWPayrollCode
        '
        Me.txtNOWPayrollCode.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNOWPayrollCode.Location = New System.Drawing.Point(30, 33)
        Me.txtNOWPayrollCode.MaxLength = 10
        Me.txtNOWPayrollCode.Name = "txtNOWPayrollCode"
        Me.txtNOWPayrollCode.Size = New System.Drawing.Size(100, 20)
        Me.txtNOWPayrollCode.TabIndex = 0
        '
        'btnResubmitPensionSyncScope
        '
        Me.btnResubmitPensionSyncScope.BackColor = System.Drawing.SystemColors.Control
        Me.btnResubmitPensionSyncScope.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnResubmitPensionSyncScope.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnResubmitPensionSyncScope.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnResubmitPensionSyncScope.Location = New System.Drawing.Point(19, 638)
        Me.btnResubmitPensionSyncScope.Name = "btnResubmitPensionSyncScope"
        Me.btnResubmitPensionSyncScope.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnResubmitPensionSyncScope.Size = New System.Drawing.Size(235, 44)
        Me.btnResubmitPensionSyncScope.TabIndex = 55
        Me.btnResubmitPensionSyncScope.Text = "Re-Submit Scheme Link to PensionSync"
        Me.btnResubmitPensionSyncScope.UseVisualStyleBackColor = False
        Me.btnResubmitPensionSyncScope.Visible = False
        '
        'frmPensionMaintenance
        '
        Me.AcceptButton = Me.cmdSave
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdClose
        Me.ClientSize = New System.Drawing.Size(858, 702)
        Me.Controls.Add(Me.btnResubmitPensionSyncScope)
        Me.Controls.Add(Me.chkNetPayArr)
        Me.Controls.Add(Me.chkErPaysEesNIRebate)
        Me.Controls.Add(Me.fraAE)
        Me.Controls.Add(Me._optECONSCONSelection_1)
        Me.Controls.Add(Me.txtSCONCOMPSuffix)
        Me.Controls.Add(Me.txtSCONCOMPNumber)
        Me.Controls.Add(Me.lblSCONCOSRNumber)
        Me.Controls.Add(Me._lblFormLabel_8)
        Me.Controls.Add(Me.fraPensionContributions)
        Me.Controls.Add(Me.chkIRAPP)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.fraECONSCONPensions)
        Me.Controls.Add(Me.cmdUndo)
        Me.Controls.Add(Me.cmdAddNew)
        Me.Controls.Add(Me.cmdDelete)
        Me.Controls.Add(Me.lstPensionFund)
        Me.Controls.Add(Me.lstCompany)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.fraNOW)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = mstr_MODULE_NAME
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Pension Scheme Maintenance"
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.fraECONSCONPensions.ResumeLayout(False)
        Me.fraECONSCONPensions.PerformLayout()
        CType(Me.lblFormLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optECONSCONSelection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraPensionContributions.ResumeLayout(False)
        Me.fraPensionContributions.PerformLayout()
        Me.fraAE.ResumeLayout(False)
        Me.fraAE.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.fraNOW.ResumeLayout(False)
        Me.fraNOW.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
