Partial Friend Class frmMoreInfo
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMoreInfo))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.tabMoreInfo = New System.Windows.Forms.TabControl
		Me._tabMoreInfo_TabPage0 = New System.Windows.Forms.TabPage
		Me.txtGrossforTax = New System.Windows.Forms.TextBox
		Me.txtBasicPay = New System.Windows.Forms.TextBox
		Me.txtGrossForNIC = New System.Windows.Forms.TextBox
		Me.txtGrossNoTaxNoNIC = New System.Windows.Forms.TextBox
		Me.txtGrossNoTaxNIC = New System.Windows.Forms.TextBox
		Me.txtGrossTaxNoNIC = New System.Windows.Forms.TextBox
		Me.txtGrossTaxNi = New System.Windows.Forms.TextBox
		Me._lblFormLabel_7 = New System.Windows.Forms.Label
		Me._lblFormLabel_8 = New System.Windows.Forms.Label
		Me._lblFormLabel_9 = New System.Windows.Forms.Label
		Me._lblFormLabel_10 = New System.Windows.Forms.Label
		Me._lblFormLabel_11 = New System.Windows.Forms.Label
		Me._lblFormLabel_12 = New System.Windows.Forms.Label
		Me._lblFormLabel_13 = New System.Windows.Forms.Label
		Me._tabMoreInfo_TabPage1 = New System.Windows.Forms.TabPage
		Me.GroupBox2 = New System.Windows.Forms.GroupBox
		Me.txtAEAVCPensionablePay = New System.Windows.Forms.TextBox
		Me.txtAEAVCEmployeePension = New System.Windows.Forms.TextBox
		Me.Label12 = New System.Windows.Forms.Label
		Me.Label13 = New System.Windows.Forms.Label
		Me.GroupBox1 = New System.Windows.Forms.GroupBox
		Me.txtAEErPensionablePay = New System.Windows.Forms.TextBox
		Me.txtAEPensionablePay = New System.Windows.Forms.TextBox
		Me.txtAEEmployeePension = New System.Windows.Forms.TextBox
		Me.txtAEEmployerPension = New System.Windows.Forms.TextBox
		Me.Label7 = New System.Windows.Forms.Label
		Me.Label8 = New System.Windows.Forms.Label
		Me.Label9 = New System.Windows.Forms.Label
		Me.Label10 = New System.Windows.Forms.Label
		Me.fraPension1 = New System.Windows.Forms.GroupBox
		Me.txtErPensionablePay1 = New System.Windows.Forms.TextBox
		Me.txtPensionablePay = New System.Windows.Forms.TextBox
		Me.txtEmpoyeePension1 = New System.Windows.Forms.TextBox
		Me.txtEmployerPension1 = New System.Windows.Forms.TextBox
		Me._lblFormLabel_43 = New System.Windows.Forms.Label
		Me._lblFormLabel_0 = New System.Windows.Forms.Label
		Me._lblFormLabel_1 = New System.Windows.Forms.Label
		Me._lblFormLabel_4 = New System.Windows.Forms.Label
		Me.fraPension2 = New System.Windows.Forms.GroupBox
		Me.txtErPensionablePay2 = New System.Windows.Forms.TextBox
		Me.txtPensionablePay2 = New System.Windows.Forms.TextBox
		Me.txtEmployeePension2 = New System.Windows.Forms.TextBox
		Me.txtEmployerPension2 = New System.Windows.Forms.TextBox
		Me._lblFormLabel_44 = New System.Windows.Forms.Label
		Me.Label5 = New System.Windows.Forms.Label
		Me._lblFormLabel_3 = New System.Windows.Forms.Label
		Me._lblFormLabel_39 = New System.Windows.Forms.Label
		Me.fraNICRebate = New System.Windows.Forms.GroupBox
		Me.txtEmployeeNIRebate = New System.Windows.Forms.TextBox
		Me.txtEmployerNIRebate = New System.Windows.Forms.TextBox
		Me._lblFormLabel_5 = New System.Windows.Forms.Label
		Me._lblFormLabel_6 = New System.Windows.Forms.Label
		Me.fraOther = New System.Windows.Forms.GroupBox
		Me.txtStudentLoan = New System.Windows.Forms.TextBox
		Me.txtOtherDeductions = New System.Windows.Forms.TextBox
		Me._lblFormLabel_14 = New System.Windows.Forms.Label
		Me._lblFormLabel_15 = New System.Windows.Forms.Label
		Me._tabMoreInfo_TabPage2 = New System.Windows.Forms.TabPage
		Me.fraNIC = New System.Windows.Forms.GroupBox
		Me._txtCFNI_13 = New System.Windows.Forms.TextBox
		Me._txtThisPeriod_13 = New System.Windows.Forms.TextBox
		Me._lblNicFormLabel_13 = New System.Windows.Forms.Label
		Me._txtBFNI_13 = New System.Windows.Forms.TextBox
		Me._txtThisPeriod_12 = New System.Windows.Forms.TextBox
		Me._txtThisPeriod_11 = New System.Windows.Forms.TextBox
		Me._txtThisPeriod_10 = New System.Windows.Forms.TextBox
		Me._txtThisPeriod_9 = New System.Windows.Forms.TextBox
		Me._txtThisPeriod_8 = New System.Windows.Forms.TextBox
		Me._txtThisPeriod_7 = New System.Windows.Forms.TextBox
		Me._txtThisPeriod_6 = New System.Windows.Forms.TextBox
		Me._txtThisPeriod_5 = New System.Windows.Forms.TextBox
		Me._txtThisPeriod_4 = New System.Windows.Forms.TextBox
		Me._txtThisPeriod_3 = New System.Windows.Forms.TextBox
		Me._txtThisPeriod_2 = New System.Windows.Forms.TextBox
		Me._txtThisPeriod_1 = New System.Windows.Forms.TextBox
		Me._txtThisPeriod_0 = New System.Windows.Forms.TextBox
		Me._txtCFNI_12 = New System.Windows.Forms.TextBox
		Me._txtCFNI_11 = New System.Windows.Forms.TextBox
		Me._txtCFNI_10 = New System.Windows.Forms.TextBox
		Me._txtCFNI_9 = New System.Windows.Forms.TextBox
		Me._txtBFNI_12 = New System.Windows.Forms.TextBox
		Me._txtBFNI_11 = New System.Windows.Forms.TextBox
		Me._txtBFNI_10 = New System.Windows.Forms.TextBox
		Me._txtBFNI_2 = New System.Windows.Forms.TextBox
		Me._txtBFNI_9 = New System.Windows.Forms.TextBox
		Me._txtBFNI_8 = New System.Windows.Forms.TextBox
		Me._txtBFNI_4 = New System.Windows.Forms.TextBox
		Me._txtBFNI_3 = New System.Windows.Forms.TextBox
		Me._txtBFNI_7 = New System.Windows.Forms.TextBox
		Me._txtBFNI_6 = New System.Windows.Forms.TextBox
		Me._txtBFNI_5 = New System.Windows.Forms.TextBox
		Me._txtBFNI_1 = New System.Windows.Forms.TextBox
		Me._txtBFNI_0 = New System.Windows.Forms.TextBox
		Me._txtCFNI_0 = New System.Windows.Forms.TextBox
		Me._txtCFNI_1 = New System.Windows.Forms.TextBox
		Me._txtCFNI_2 = New System.Windows.Forms.TextBox
		Me._txtCFNI_3 = New System.Windows.Forms.TextBox
		Me._txtCFNI_4 = New System.Windows.Forms.TextBox
		Me._txtCFNI_5 = New System.Windows.Forms.TextBox
		Me._txtCFNI_6 = New System.Windows.Forms.TextBox
		Me._txtCFNI_7 = New System.Windows.Forms.TextBox
		Me._txtCFNI_8 = New System.Windows.Forms.TextBox
		Me._lblFormLabel_41 = New System.Windows.Forms.Label
		Me._lblNicFormLabel_11 = New System.Windows.Forms.Label
		Me._lblNicFormLabel_12 = New System.Windows.Forms.Label
		Me._lblNicFormLabel_0 = New System.Windows.Forms.Label
		Me._lblNicFormLabel_1 = New System.Windows.Forms.Label
		Me._lblNicFormLabel_2 = New System.Windows.Forms.Label
		Me._lblNicFormLabel_3 = New System.Windows.Forms.Label
		Me._lblNicFormLabel_4 = New System.Windows.Forms.Label
		Me._lblNicFormLabel_5 = New System.Windows.Forms.Label
		Me._lblNicFormLabel_6 = New System.Windows.Forms.Label
		Me._lblNicFormLabel_7 = New System.Windows.Forms.Label
		Me._lblNicFormLabel_8 = New System.Windows.Forms.Label
		Me._lblNicFormLabel_9 = New System.Windows.Forms.Label
		Me._lblNicFormLabel_10 = New System.Windows.Forms.Label
		Me._lblFormLabel_42 = New System.Windows.Forms.Label
		Me._lblFormLabel_52 = New System.Windows.Forms.Label
		Me._lblFormLabel_40 = New System.Windows.Forms.Label
		Me._lblFormLabel_37 = New System.Windows.Forms.Label
		Me._lblFormLabel_25 = New System.Windows.Forms.Label
		Me._lblFormLabel_24 = New System.Windows.Forms.Label
		Me._lblFormLabel_23 = New System.Windows.Forms.Label
		Me._lblFormLabel_22 = New System.Windows.Forms.Label
		Me._lblFormLabel_21 = New System.Windows.Forms.Label
		Me._lblFormLabel_20 = New System.Windows.Forms.Label
		Me._lblFormLabel_19 = New System.Windows.Forms.Label
		Me._lblFormLabel_18 = New System.Windows.Forms.Label
		Me._lblFormLabel_17 = New System.Windows.Forms.Label
		Me._lblFormLabel_16 = New System.Windows.Forms.Label
		Me._tabMoreInfo_TabPage3 = New System.Windows.Forms.TabPage
		Me.txtTaxableBenefitsTD = New System.Windows.Forms.TextBox
		Me.Label11 = New System.Windows.Forms.Label
		Me.Frame1 = New System.Windows.Forms.GroupBox
		Me._txtBandTaxRate_3 = New System.Windows.Forms.TextBox
		Me.Label6 = New System.Windows.Forms.Label
		Me._txtTaxPaid_3 = New System.Windows.Forms.TextBox
		Me._txtTaxPaid_2 = New System.Windows.Forms.TextBox
		Me._txtBandTaxRate_2 = New System.Windows.Forms.TextBox
		Me._txtTaxPaid_1 = New System.Windows.Forms.TextBox
		Me._txtBandTaxRate_1 = New System.Windows.Forms.TextBox
		Me._txtTaxPaid_0 = New System.Windows.Forms.TextBox
		Me._txtBandTaxRate_0 = New System.Windows.Forms.TextBox
		Me.Label4 = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.txtTaxRebateHeld = New System.Windows.Forms.TextBox
		Me.txtCFTaxPaid = New System.Windows.Forms.TextBox
		Me.txtKCodeTaxUnpaid = New System.Windows.Forms.TextBox
		Me.txtTaxThisPeriod = New System.Windows.Forms.TextBox
		Me.txtKCodeRegLimit = New System.Windows.Forms.TextBox
		Me.txtTaxDueTD = New System.Windows.Forms.TextBox
		Me.txtTaxablePayTD = New System.Windows.Forms.TextBox
		Me.txtAdditionalPayTD = New System.Windows.Forms.TextBox
		Me.txtFreePayTD = New System.Windows.Forms.TextBox
		Me.txtCFPayTD = New System.Windows.Forms.TextBox
		Me._lblFormLabel_36 = New System.Windows.Forms.Label
		Me._lblFormLabel_35 = New System.Windows.Forms.Label
		Me._lblFormLabel_34 = New System.Windows.Forms.Label
		Me._lblFormLabel_33 = New System.Windows.Forms.Label
		Me._lblFormLabel_32 = New System.Windows.Forms.Label
		Me._lblFormLabel_30 = New System.Windows.Forms.Label
		Me._lblFormLabel_29 = New System.Windows.Forms.Label
		Me._lblFormLabel_28 = New System.Windows.Forms.Label
		Me._lblFormLabel_27 = New System.Windows.Forms.Label
		Me._lblFormLabel_26 = New System.Windows.Forms.Label
		Me._lblFormLabel_38 = New System.Windows.Forms.Label
		Me._lblFormLabel_2 = New System.Windows.Forms.Label
		Me.lblFormLabel = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
		Me.lblNicFormLabel = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
		Me.txtBFNI = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
		Me.txtBandTaxRate = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
		Me.txtCFNI = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
		Me.txtTaxPaid = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
		Me.txtThisPeriod = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
		Me.cmdClose = New System.Windows.Forms.Button
		Me.tabMoreInfo.SuspendLayout()
		Me._tabMoreInfo_TabPage0.SuspendLayout()
		Me._tabMoreInfo_TabPage1.SuspendLayout()
		Me.GroupBox2.SuspendLayout()
		Me.GroupBox1.SuspendLayout()
		Me.fraPension1.SuspendLayout()
		Me.fraPension2.SuspendLayout()
		Me.fraNICRebate.SuspendLayout()
		Me.fraOther.SuspendLayout()
		Me._tabMoreInfo_TabPage2.SuspendLayout()
		Me.fraNIC.SuspendLayout()
		Me._tabMoreInfo_TabPage3.SuspendLayout()
		Me.Frame1.SuspendLayout()
		CType(Me.lblFormLabel, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lblNicFormLabel, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.txtBFNI, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.txtBandTaxRate, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.txtCFNI, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.txtTaxPaid, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.txtThisPeriod, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		Me.tabMoreInfo.Controls.Add(Me._tabMoreInfo_TabPage0)
		Me.tabMoreInfo.Controls.Add(Me._tabMoreInfo_TabPage1)
		Me.tabMoreInfo.Controls.Add(Me._tabMoreInfo_TabPage2)
		Me.tabMoreInfo.Controls.Add(Me._tabMoreInfo_TabPage3)
		Me.tabMoreInfo.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.tabMoreInfo.ItemSize = New System.Drawing.Size(42, 18)
		Me.tabMoreInfo.Location = New System.Drawing.Point(8, 8)
		Me.tabMoreInfo.Name = "tabMoreInfo"
		Me.tabMoreInfo.SelectedIndex = 1
		Me.tabMoreInfo.Size = New System.Drawing.Size(557, 485)
		Me.tabMoreInfo.TabIndex = 1
		Me._tabMoreInfo_TabPage0.Controls.Add(Me.txtGrossforTax)
		Me._tabMoreInfo_TabPage0.Controls.Add(Me.txtBasicPay)
		Me._tabMoreInfo_TabPage0.Controls.Add(Me.txtGrossForNIC)
		Me._tabMoreInfo_TabPage0.Controls.Add(Me.txtGrossNoTaxNoNIC)
		Me._tabMoreInfo_TabPage0.Controls.Add(Me.txtGrossNoTaxNIC)
		Me._tabMoreInfo_TabPage0.Controls.Add(Me.txtGrossTaxNoNIC)
		Me._tabMoreInfo_TabPage0.Controls.Add(Me.txtGrossTaxNi)
		Me._tabMoreInfo_TabPage0.Controls.Add(Me._lblFormLabel_7)
		Me._tabMoreInfo_TabPage0.Controls.Add(Me._lblFormLabel_8)
		Me._tabMoreInfo_TabPage0.Controls.Add(Me._lblFormLabel_9)
		Me._tabMoreInfo_TabPage0.Controls.Add(Me._lblFormLabel_10)
		Me._tabMoreInfo_TabPage0.Controls.Add(Me._lblFormLabel_11)
		Me._tabMoreInfo_TabPage0.Controls.Add(Me._lblFormLabel_12)
		Me._tabMoreInfo_TabPage0.Controls.Add(Me._lblFormLabel_13)
		Me._tabMoreInfo_TabPage0.Location = New System.Drawing.Point(4, 22)
		Me._tabMoreInfo_TabPage0.Name = "_tabMoreInfo_TabPage0"
		Me._tabMoreInfo_TabPage0.Size = New System.Drawing.Size(549, 459)
		Me._tabMoreInfo_TabPage0.TabIndex = 0
		Me._tabMoreInfo_TabPage0.Text = "Gross Pay"
		Me.txtGrossforTax.AcceptsReturn = True
		Me.txtGrossforTax.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.txtGrossforTax.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtGrossforTax.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtGrossforTax.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtGrossforTax.Location = New System.Drawing.Point(184, 240)
		Me.txtGrossforTax.MaxLength = 0
		Me.txtGrossforTax.Multiline = True
		Me.txtGrossforTax.Name = "txtGrossforTax"
		Me.txtGrossforTax.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtGrossforTax.Size = New System.Drawing.Size(137, 19)
		Me.txtGrossforTax.TabIndex = 51
		Me.txtGrossforTax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txtBasicPay.AcceptsReturn = True
		Me.txtBasicPay.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.txtBasicPay.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtBasicPay.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtBasicPay.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtBasicPay.Location = New System.Drawing.Point(184, 40)
		Me.txtBasicPay.MaxLength = 0
		Me.txtBasicPay.Multiline = True
		Me.txtBasicPay.Name = "txtBasicPay"
		Me.txtBasicPay.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtBasicPay.Size = New System.Drawing.Size(137, 19)
		Me.txtBasicPay.TabIndex = 50
		Me.txtBasicPay.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txtGrossForNIC.AcceptsReturn = True
		Me.txtGrossForNIC.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.txtGrossForNIC.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtGrossForNIC.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtGrossForNIC.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtGrossForNIC.Location = New System.Drawing.Point(184, 267)
		Me.txtGrossForNIC.MaxLength = 0
		Me.txtGrossForNIC.Multiline = True
		Me.txtGrossForNIC.Name = "txtGrossForNIC"
		Me.txtGrossForNIC.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtGrossForNIC.Size = New System.Drawing.Size(137, 19)
		Me.txtGrossForNIC.TabIndex = 14
		Me.txtGrossForNIC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txtGrossNoTaxNoNIC.AcceptsReturn = True
		Me.txtGrossNoTaxNoNIC.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.txtGrossNoTaxNoNIC.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtGrossNoTaxNoNIC.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtGrossNoTaxNoNIC.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtGrossNoTaxNoNIC.Location = New System.Drawing.Point(184, 179)
		Me.txtGrossNoTaxNoNIC.MaxLength = 0
		Me.txtGrossNoTaxNoNIC.Multiline = True
		Me.txtGrossNoTaxNoNIC.Name = "txtGrossNoTaxNoNIC"
		Me.txtGrossNoTaxNoNIC.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtGrossNoTaxNoNIC.Size = New System.Drawing.Size(137, 19)
		Me.txtGrossNoTaxNoNIC.TabIndex = 13
		Me.txtGrossNoTaxNoNIC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txtGrossNoTaxNIC.AcceptsReturn = True
		Me.txtGrossNoTaxNIC.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.txtGrossNoTaxNIC.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtGrossNoTaxNIC.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtGrossNoTaxNIC.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtGrossNoTaxNIC.Location = New System.Drawing.Point(184, 150)
		Me.txtGrossNoTaxNIC.MaxLength = 0
		Me.txtGrossNoTaxNIC.Multiline = True
		Me.txtGrossNoTaxNIC.Name = "txtGrossNoTaxNIC"
		Me.txtGrossNoTaxNIC.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtGrossNoTaxNIC.Size = New System.Drawing.Size(137, 19)
		Me.txtGrossNoTaxNIC.TabIndex = 12
		Me.txtGrossNoTaxNIC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txtGrossTaxNoNIC.AcceptsReturn = True
		Me.txtGrossTaxNoNIC.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.txtGrossTaxNoNIC.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtGrossTaxNoNIC.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtGrossTaxNoNIC.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtGrossTaxNoNIC.Location = New System.Drawing.Point(184, 120)
		Me.txtGrossTaxNoNIC.MaxLength = 0
		Me.txtGrossTaxNoNIC.Multiline = True
		Me.txtGrossTaxNoNIC.Name = "txtGrossTaxNoNIC"
		Me.txtGrossTaxNoNIC.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtGrossTaxNoNIC.Size = New System.Drawing.Size(137, 19)
		Me.txtGrossTaxNoNIC.TabIndex = 11
		Me.txtGrossTaxNoNIC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txtGrossTaxNi.AcceptsReturn = True
		Me.txtGrossTaxNi.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.txtGrossTaxNi.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtGrossTaxNi.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtGrossTaxNi.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtGrossTaxNi.Location = New System.Drawing.Point(184, 91)
		Me.txtGrossTaxNi.MaxLength = 0
		Me.txtGrossTaxNi.Multiline = True
		Me.txtGrossTaxNi.Name = "txtGrossTaxNi"
		Me.txtGrossTaxNi.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtGrossTaxNi.Size = New System.Drawing.Size(137, 19)
		Me.txtGrossTaxNi.TabIndex = 10
		Me.txtGrossTaxNi.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me._lblFormLabel_7.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_7.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_7, CType(7, Short))
		Me._lblFormLabel_7.Location = New System.Drawing.Point(112, 40)
		Me._lblFormLabel_7.Name = "_lblFormLabel_7"
		Me._lblFormLabel_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_7.Size = New System.Drawing.Size(57, 17)
		Me._lblFormLabel_7.TabIndex = 8
		Me._lblFormLabel_7.Text = "Basic Pay"
		Me._lblFormLabel_7.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblFormLabel_8.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_8.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_8, CType(8, Short))
		Me._lblFormLabel_8.Location = New System.Drawing.Point(96, 96)
		Me._lblFormLabel_8.Name = "_lblFormLabel_8"
		Me._lblFormLabel_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_8.Size = New System.Drawing.Size(81, 17)
		Me._lblFormLabel_8.TabIndex = 7
		Me._lblFormLabel_8.Text = "Gross Tax/NIC"
		Me._lblFormLabel_8.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblFormLabel_9.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_9.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_9, CType(9, Short))
		Me._lblFormLabel_9.Location = New System.Drawing.Point(80, 125)
		Me._lblFormLabel_9.Name = "_lblFormLabel_9"
		Me._lblFormLabel_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_9.Size = New System.Drawing.Size(97, 17)
		Me._lblFormLabel_9.TabIndex = 6
		Me._lblFormLabel_9.Text = "Gross Tax/No NIC"
		Me._lblFormLabel_9.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblFormLabel_10.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_10.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_10, CType(10, Short))
		Me._lblFormLabel_10.Location = New System.Drawing.Point(80, 154)
		Me._lblFormLabel_10.Name = "_lblFormLabel_10"
		Me._lblFormLabel_10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_10.Size = New System.Drawing.Size(97, 17)
		Me._lblFormLabel_10.TabIndex = 5
		Me._lblFormLabel_10.Text = "Gross No Tax/NIC"
		Me._lblFormLabel_10.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblFormLabel_11.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_11.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_11, CType(11, Short))
		Me._lblFormLabel_11.Location = New System.Drawing.Point(64, 183)
		Me._lblFormLabel_11.Name = "_lblFormLabel_11"
		Me._lblFormLabel_11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_11.Size = New System.Drawing.Size(113, 25)
		Me._lblFormLabel_11.TabIndex = 4
		Me._lblFormLabel_11.Text = "Gross No Tax/No NIC"
		Me._lblFormLabel_11.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblFormLabel_12.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_12.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_12.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_12, CType(12, Short))
		Me._lblFormLabel_12.Location = New System.Drawing.Point(83, 240)
		Me._lblFormLabel_12.Name = "_lblFormLabel_12"
		Me._lblFormLabel_12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_12.Size = New System.Drawing.Size(94, 17)
		Me._lblFormLabel_12.TabIndex = 3
		Me._lblFormLabel_12.Text = "Gross for Tax"
		Me._lblFormLabel_12.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblFormLabel_13.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_13.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_13.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_13, CType(13, Short))
		Me._lblFormLabel_13.Location = New System.Drawing.Point(104, 272)
		Me._lblFormLabel_13.Name = "_lblFormLabel_13"
		Me._lblFormLabel_13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_13.Size = New System.Drawing.Size(73, 17)
		Me._lblFormLabel_13.TabIndex = 2
		Me._lblFormLabel_13.Text = "Gross for NIC"
		Me._lblFormLabel_13.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._tabMoreInfo_TabPage1.Controls.Add(Me.GroupBox2)
		Me._tabMoreInfo_TabPage1.Controls.Add(Me.GroupBox1)
		Me._tabMoreInfo_TabPage1.Controls.Add(Me.fraPension1)
		Me._tabMoreInfo_TabPage1.Controls.Add(Me.fraPension2)
		Me._tabMoreInfo_TabPage1.Controls.Add(Me.fraNICRebate)
		Me._tabMoreInfo_TabPage1.Controls.Add(Me.fraOther)
		Me._tabMoreInfo_TabPage1.Location = New System.Drawing.Point(4, 22)
		Me._tabMoreInfo_TabPage1.Name = "_tabMoreInfo_TabPage1"
		Me._tabMoreInfo_TabPage1.Size = New System.Drawing.Size(549, 459)
		Me._tabMoreInfo_TabPage1.TabIndex = 1
		Me._tabMoreInfo_TabPage1.Text = "Deductions"
		Me.GroupBox2.BackColor = System.Drawing.SystemColors.Control
		Me.GroupBox2.Controls.Add(Me.txtAEAVCPensionablePay)
		Me.GroupBox2.Controls.Add(Me.txtAEAVCEmployeePension)
		Me.GroupBox2.Controls.Add(Me.Label12)
		Me.GroupBox2.Controls.Add(Me.Label13)
		Me.GroupBox2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.GroupBox2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.GroupBox2.Location = New System.Drawing.Point(279, 155)
		Me.GroupBox2.Name = "GroupBox2"
		Me.GroupBox2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.GroupBox2.Size = New System.Drawing.Size(261, 130)
		Me.GroupBox2.TabIndex = 126
		Me.GroupBox2.TabStop = False
		Me.GroupBox2.Text = "AE Pension AVC"
		Me.txtAEAVCPensionablePay.AcceptsReturn = True
		Me.txtAEAVCPensionablePay.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.txtAEAVCPensionablePay.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtAEAVCPensionablePay.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtAEAVCPensionablePay.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtAEAVCPensionablePay.Location = New System.Drawing.Point(132, 24)
		Me.txtAEAVCPensionablePay.MaxLength = 0
		Me.txtAEAVCPensionablePay.Multiline = True
		Me.txtAEAVCPensionablePay.Name = "txtAEAVCPensionablePay"
		Me.txtAEAVCPensionablePay.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtAEAVCPensionablePay.Size = New System.Drawing.Size(113, 19)
		Me.txtAEAVCPensionablePay.TabIndex = 108
		Me.txtAEAVCPensionablePay.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txtAEAVCEmployeePension.AcceptsReturn = True
		Me.txtAEAVCEmployeePension.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.txtAEAVCEmployeePension.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtAEAVCEmployeePension.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtAEAVCEmployeePension.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtAEAVCEmployeePension.Location = New System.Drawing.Point(132, 50)
		Me.txtAEAVCEmployeePension.MaxLength = 0
		Me.txtAEAVCEmployeePension.Multiline = True
		Me.txtAEAVCEmployeePension.Name = "txtAEAVCEmployeePension"
		Me.txtAEAVCEmployeePension.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtAEAVCEmployeePension.Size = New System.Drawing.Size(113, 19)
		Me.txtAEAVCEmployeePension.TabIndex = 107
		Me.txtAEAVCEmployeePension.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.Label12.BackColor = System.Drawing.SystemColors.Control
		Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label12.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label12.Location = New System.Drawing.Point(8, 27)
		Me.Label12.Name = "Label12"
		Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label12.Size = New System.Drawing.Size(105, 16)
		Me.Label12.TabIndex = 111
		Me.Label12.Text = "Ee Pensionable Pay"
		Me.Label13.BackColor = System.Drawing.SystemColors.Control
		Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label13.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label13.Location = New System.Drawing.Point(8, 53)
		Me.Label13.Name = "Label13"
		Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label13.Size = New System.Drawing.Size(105, 19)
		Me.Label13.TabIndex = 110
		Me.Label13.Text = "Employee Pension"
		Me.GroupBox1.BackColor = System.Drawing.SystemColors.Control
		Me.GroupBox1.Controls.Add(Me.txtAEErPensionablePay)
		Me.GroupBox1.Controls.Add(Me.txtAEPensionablePay)
		Me.GroupBox1.Controls.Add(Me.txtAEEmployeePension)
		Me.GroupBox1.Controls.Add(Me.txtAEEmployerPension)
		Me.GroupBox1.Controls.Add(Me.Label7)
		Me.GroupBox1.Controls.Add(Me.Label8)
		Me.GroupBox1.Controls.Add(Me.Label9)
		Me.GroupBox1.Controls.Add(Me.Label10)
		Me.GroupBox1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.GroupBox1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.GroupBox1.Location = New System.Drawing.Point(12, 155)
		Me.GroupBox1.Name = "GroupBox1"
		Me.GroupBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.GroupBox1.Size = New System.Drawing.Size(261, 130)
		Me.GroupBox1.TabIndex = 125
		Me.GroupBox1.TabStop = False
		Me.GroupBox1.Text = "AE Pension"
		Me.txtAEErPensionablePay.AcceptsReturn = True
		Me.txtAEErPensionablePay.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.txtAEErPensionablePay.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtAEErPensionablePay.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtAEErPensionablePay.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtAEErPensionablePay.Location = New System.Drawing.Point(132, 74)
		Me.txtAEErPensionablePay.MaxLength = 0
		Me.txtAEErPensionablePay.Multiline = True
		Me.txtAEErPensionablePay.Name = "txtAEErPensionablePay"
		Me.txtAEErPensionablePay.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtAEErPensionablePay.Size = New System.Drawing.Size(113, 19)
		Me.txtAEErPensionablePay.TabIndex = 143
		Me.txtAEErPensionablePay.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txtAEPensionablePay.AcceptsReturn = True
		Me.txtAEPensionablePay.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.txtAEPensionablePay.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtAEPensionablePay.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtAEPensionablePay.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtAEPensionablePay.Location = New System.Drawing.Point(132, 24)
		Me.txtAEPensionablePay.MaxLength = 0
		Me.txtAEPensionablePay.Multiline = True
		Me.txtAEPensionablePay.Name = "txtAEPensionablePay"
		Me.txtAEPensionablePay.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtAEPensionablePay.Size = New System.Drawing.Size(113, 19)
		Me.txtAEPensionablePay.TabIndex = 108
		Me.txtAEPensionablePay.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txtAEEmployeePension.AcceptsReturn = True
		Me.txtAEEmployeePension.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.txtAEEmployeePension.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtAEEmployeePension.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtAEEmployeePension.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtAEEmployeePension.Location = New System.Drawing.Point(132, 49)
		Me.txtAEEmployeePension.MaxLength = 0
		Me.txtAEEmployeePension.Multiline = True
		Me.txtAEEmployeePension.Name = "txtAEEmployeePension"
		Me.txtAEEmployeePension.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtAEEmployeePension.Size = New System.Drawing.Size(113, 19)
		Me.txtAEEmployeePension.TabIndex = 107
		Me.txtAEEmployeePension.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txtAEEmployerPension.AcceptsReturn = True
		Me.txtAEEmployerPension.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.txtAEEmployerPension.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtAEEmployerPension.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtAEEmployerPension.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtAEEmployerPension.Location = New System.Drawing.Point(132, 99)
		Me.txtAEEmployerPension.MaxLength = 0
		Me.txtAEEmployerPension.Multiline = True
		Me.txtAEEmployerPension.Name = "txtAEEmployerPension"
		Me.txtAEEmployerPension.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtAEEmployerPension.Size = New System.Drawing.Size(113, 19)
		Me.txtAEEmployerPension.TabIndex = 106
		Me.txtAEEmployerPension.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.Label7.BackColor = System.Drawing.SystemColors.Control
		Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label7.Location = New System.Drawing.Point(8, 79)
		Me.Label7.Name = "Label7"
		Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label7.Size = New System.Drawing.Size(105, 15)
		Me.Label7.TabIndex = 144
		Me.Label7.Text = "Er Pensionable Pay"
		Me.Label8.BackColor = System.Drawing.SystemColors.Control
		Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label8.Location = New System.Drawing.Point(8, 27)
		Me.Label8.Name = "Label8"
		Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label8.Size = New System.Drawing.Size(105, 16)
		Me.Label8.TabIndex = 111
		Me.Label8.Text = "Ee Pensionable Pay"
		Me.Label9.BackColor = System.Drawing.SystemColors.Control
		Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label9.Location = New System.Drawing.Point(8, 53)
		Me.Label9.Name = "Label9"
		Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label9.Size = New System.Drawing.Size(105, 19)
		Me.Label9.TabIndex = 110
		Me.Label9.Text = "Employee Pension"
		Me.Label10.BackColor = System.Drawing.SystemColors.Control
		Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label10.Location = New System.Drawing.Point(8, 105)
		Me.Label10.Name = "Label10"
		Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label10.Size = New System.Drawing.Size(97, 17)
		Me.Label10.TabIndex = 109
		Me.Label10.Text = "Employer Pension"
		Me.fraPension1.BackColor = System.Drawing.SystemColors.Control
		Me.fraPension1.Controls.Add(Me.txtErPensionablePay1)
		Me.fraPension1.Controls.Add(Me.txtPensionablePay)
		Me.fraPension1.Controls.Add(Me.txtEmpoyeePension1)
		Me.fraPension1.Controls.Add(Me.txtEmployerPension1)
		Me.fraPension1.Controls.Add(Me._lblFormLabel_43)
		Me.fraPension1.Controls.Add(Me._lblFormLabel_0)
		Me.fraPension1.Controls.Add(Me._lblFormLabel_1)
		Me.fraPension1.Controls.Add(Me._lblFormLabel_4)
		Me.fraPension1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraPension1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraPension1.Location = New System.Drawing.Point(12, 14)
		Me.fraPension1.Name = "fraPension1"
		Me.fraPension1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraPension1.Size = New System.Drawing.Size(261, 135)
		Me.fraPension1.TabIndex = 105
		Me.fraPension1.TabStop = False
		Me.fraPension1.Text = "Pension 1"
		Me.txtErPensionablePay1.AcceptsReturn = True
		Me.txtErPensionablePay1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.txtErPensionablePay1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtErPensionablePay1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtErPensionablePay1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtErPensionablePay1.Location = New System.Drawing.Point(132, 76)
		Me.txtErPensionablePay1.MaxLength = 0
		Me.txtErPensionablePay1.Multiline = True
		Me.txtErPensionablePay1.Name = "txtErPensionablePay1"
		Me.txtErPensionablePay1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtErPensionablePay1.Size = New System.Drawing.Size(113, 19)
		Me.txtErPensionablePay1.TabIndex = 143
		Me.txtErPensionablePay1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txtPensionablePay.AcceptsReturn = True
		Me.txtPensionablePay.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.txtPensionablePay.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPensionablePay.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtPensionablePay.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPensionablePay.Location = New System.Drawing.Point(132, 24)
		Me.txtPensionablePay.MaxLength = 0
		Me.txtPensionablePay.Multiline = True
		Me.txtPensionablePay.Name = "txtPensionablePay"
		Me.txtPensionablePay.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPensionablePay.Size = New System.Drawing.Size(113, 19)
		Me.txtPensionablePay.TabIndex = 108
		Me.txtPensionablePay.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txtEmpoyeePension1.AcceptsReturn = True
		Me.txtEmpoyeePension1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.txtEmpoyeePension1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtEmpoyeePension1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtEmpoyeePension1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtEmpoyeePension1.Location = New System.Drawing.Point(132, 50)
		Me.txtEmpoyeePension1.MaxLength = 0
		Me.txtEmpoyeePension1.Multiline = True
		Me.txtEmpoyeePension1.Name = "txtEmpoyeePension1"
		Me.txtEmpoyeePension1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtEmpoyeePension1.Size = New System.Drawing.Size(113, 19)
		Me.txtEmpoyeePension1.TabIndex = 107
		Me.txtEmpoyeePension1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txtEmployerPension1.AcceptsReturn = True
		Me.txtEmployerPension1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.txtEmployerPension1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtEmployerPension1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtEmployerPension1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtEmployerPension1.Location = New System.Drawing.Point(132, 102)
		Me.txtEmployerPension1.MaxLength = 0
		Me.txtEmployerPension1.Multiline = True
		Me.txtEmployerPension1.Name = "txtEmployerPension1"
		Me.txtEmployerPension1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtEmployerPension1.Size = New System.Drawing.Size(113, 19)
		Me.txtEmployerPension1.TabIndex = 106
		Me.txtEmployerPension1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me._lblFormLabel_43.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_43.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_43.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_43.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_43, CType(43, Short))
		Me._lblFormLabel_43.Location = New System.Drawing.Point(8, 79)
		Me._lblFormLabel_43.Name = "_lblFormLabel_43"
		Me._lblFormLabel_43.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_43.Size = New System.Drawing.Size(105, 15)
		Me._lblFormLabel_43.TabIndex = 144
		Me._lblFormLabel_43.Text = "Er Pensionable Pay"
		Me._lblFormLabel_0.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_0, CType(0, Short))
		Me._lblFormLabel_0.Location = New System.Drawing.Point(8, 27)
		Me._lblFormLabel_0.Name = "_lblFormLabel_0"
		Me._lblFormLabel_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_0.Size = New System.Drawing.Size(105, 16)
		Me._lblFormLabel_0.TabIndex = 111
		Me._lblFormLabel_0.Text = "Ee Pensionable Pay"
		Me._lblFormLabel_1.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_1, CType(1, Short))
		Me._lblFormLabel_1.Location = New System.Drawing.Point(8, 53)
		Me._lblFormLabel_1.Name = "_lblFormLabel_1"
		Me._lblFormLabel_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_1.Size = New System.Drawing.Size(105, 19)
		Me._lblFormLabel_1.TabIndex = 110
		Me._lblFormLabel_1.Text = "Employee Pension"
		Me._lblFormLabel_4.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_4, CType(4, Short))
		Me._lblFormLabel_4.Location = New System.Drawing.Point(8, 105)
		Me._lblFormLabel_4.Name = "_lblFormLabel_4"
		Me._lblFormLabel_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_4.Size = New System.Drawing.Size(97, 17)
		Me._lblFormLabel_4.TabIndex = 109
		Me._lblFormLabel_4.Text = "Employer Pension"
		Me.fraPension2.BackColor = System.Drawing.SystemColors.Control
		Me.fraPension2.Controls.Add(Me.txtErPensionablePay2)
		Me.fraPension2.Controls.Add(Me.txtPensionablePay2)
		Me.fraPension2.Controls.Add(Me.txtEmployeePension2)
		Me.fraPension2.Controls.Add(Me.txtEmployerPension2)
		Me.fraPension2.Controls.Add(Me._lblFormLabel_44)
		Me.fraPension2.Controls.Add(Me.Label5)
		Me.fraPension2.Controls.Add(Me._lblFormLabel_3)
		Me.fraPension2.Controls.Add(Me._lblFormLabel_39)
		Me.fraPension2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraPension2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraPension2.Location = New System.Drawing.Point(279, 14)
		Me.fraPension2.Name = "fraPension2"
		Me.fraPension2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraPension2.Size = New System.Drawing.Size(257, 135)
		Me.fraPension2.TabIndex = 112
		Me.fraPension2.TabStop = False
		Me.fraPension2.Text = "Pension 2"
		Me.txtErPensionablePay2.AcceptsReturn = True
		Me.txtErPensionablePay2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.txtErPensionablePay2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtErPensionablePay2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtErPensionablePay2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtErPensionablePay2.Location = New System.Drawing.Point(134, 77)
		Me.txtErPensionablePay2.MaxLength = 0
		Me.txtErPensionablePay2.Multiline = True
		Me.txtErPensionablePay2.Name = "txtErPensionablePay2"
		Me.txtErPensionablePay2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtErPensionablePay2.Size = New System.Drawing.Size(113, 19)
		Me.txtErPensionablePay2.TabIndex = 145
		Me.txtErPensionablePay2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txtPensionablePay2.AcceptsReturn = True
		Me.txtPensionablePay2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.txtPensionablePay2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPensionablePay2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtPensionablePay2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPensionablePay2.Location = New System.Drawing.Point(134, 24)
		Me.txtPensionablePay2.MaxLength = 0
		Me.txtPensionablePay2.Name = "txtPensionablePay2"
		Me.txtPensionablePay2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPensionablePay2.Size = New System.Drawing.Size(113, 20)
		Me.txtPensionablePay2.TabIndex = 117
		Me.txtPensionablePay2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txtEmployeePension2.AcceptsReturn = True
		Me.txtEmployeePension2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.txtEmployeePension2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtEmployeePension2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtEmployeePension2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtEmployeePension2.Location = New System.Drawing.Point(134, 51)
		Me.txtEmployeePension2.MaxLength = 0
		Me.txtEmployeePension2.Multiline = True
		Me.txtEmployeePension2.Name = "txtEmployeePension2"
		Me.txtEmployeePension2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtEmployeePension2.Size = New System.Drawing.Size(113, 19)
		Me.txtEmployeePension2.TabIndex = 114
		Me.txtEmployeePension2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txtEmployerPension2.AcceptsReturn = True
		Me.txtEmployerPension2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.txtEmployerPension2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtEmployerPension2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtEmployerPension2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtEmployerPension2.Location = New System.Drawing.Point(134, 103)
		Me.txtEmployerPension2.MaxLength = 0
		Me.txtEmployerPension2.Multiline = True
		Me.txtEmployerPension2.Name = "txtEmployerPension2"
		Me.txtEmployerPension2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtEmployerPension2.Size = New System.Drawing.Size(113, 19)
		Me.txtEmployerPension2.TabIndex = 113
		Me.txtEmployerPension2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me._lblFormLabel_44.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_44.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_44.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_44.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_44, CType(44, Short))
		Me._lblFormLabel_44.Location = New System.Drawing.Point(8, 80)
		Me._lblFormLabel_44.Name = "_lblFormLabel_44"
		Me._lblFormLabel_44.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_44.Size = New System.Drawing.Size(120, 16)
		Me._lblFormLabel_44.TabIndex = 146
		Me._lblFormLabel_44.Text = "Er Pensionable Pay"
		Me.Label5.BackColor = System.Drawing.SystemColors.Control
		Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(8, 27)
		Me.Label5.Name = "Label5"
		Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label5.Size = New System.Drawing.Size(120, 20)
		Me.Label5.TabIndex = 118
		Me.Label5.Text = "Ee Pensionable Pay"
		Me._lblFormLabel_3.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_3, CType(3, Short))
		Me._lblFormLabel_3.Location = New System.Drawing.Point(8, 54)
		Me._lblFormLabel_3.Name = "_lblFormLabel_3"
		Me._lblFormLabel_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_3.Size = New System.Drawing.Size(120, 20)
		Me._lblFormLabel_3.TabIndex = 116
		Me._lblFormLabel_3.Text = "Employee Pension"
		Me._lblFormLabel_39.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_39.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_39.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_39.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_39, CType(39, Short))
		Me._lblFormLabel_39.Location = New System.Drawing.Point(8, 106)
		Me._lblFormLabel_39.Name = "_lblFormLabel_39"
		Me._lblFormLabel_39.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_39.Size = New System.Drawing.Size(120, 16)
		Me._lblFormLabel_39.TabIndex = 115
		Me._lblFormLabel_39.Text = "Employer Pension"
		Me.fraNICRebate.BackColor = System.Drawing.SystemColors.Control
		Me.fraNICRebate.Controls.Add(Me.txtEmployeeNIRebate)
		Me.fraNICRebate.Controls.Add(Me.txtEmployerNIRebate)
		Me.fraNICRebate.Controls.Add(Me._lblFormLabel_5)
		Me.fraNICRebate.Controls.Add(Me._lblFormLabel_6)
		Me.fraNICRebate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraNICRebate.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraNICRebate.Location = New System.Drawing.Point(12, 291)
		Me.fraNICRebate.Name = "fraNICRebate"
		Me.fraNICRebate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraNICRebate.Size = New System.Drawing.Size(261, 82)
		Me.fraNICRebate.TabIndex = 119
		Me.fraNICRebate.TabStop = False
		Me.fraNICRebate.Text = "NIC Rebate"
		Me.txtEmployeeNIRebate.AcceptsReturn = True
		Me.txtEmployeeNIRebate.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.txtEmployeeNIRebate.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtEmployeeNIRebate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtEmployeeNIRebate.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtEmployeeNIRebate.Location = New System.Drawing.Point(138, 28)
		Me.txtEmployeeNIRebate.MaxLength = 0
		Me.txtEmployeeNIRebate.Multiline = True
		Me.txtEmployeeNIRebate.Name = "txtEmployeeNIRebate"
		Me.txtEmployeeNIRebate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtEmployeeNIRebate.Size = New System.Drawing.Size(113, 19)
		Me.txtEmployeeNIRebate.TabIndex = 121
		Me.txtEmployeeNIRebate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txtEmployerNIRebate.AcceptsReturn = True
		Me.txtEmployerNIRebate.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.txtEmployerNIRebate.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtEmployerNIRebate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtEmployerNIRebate.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtEmployerNIRebate.Location = New System.Drawing.Point(138, 53)
		Me.txtEmployerNIRebate.MaxLength = 0
		Me.txtEmployerNIRebate.Multiline = True
		Me.txtEmployerNIRebate.Name = "txtEmployerNIRebate"
		Me.txtEmployerNIRebate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtEmployerNIRebate.Size = New System.Drawing.Size(113, 19)
		Me.txtEmployerNIRebate.TabIndex = 120
		Me.txtEmployerNIRebate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me._lblFormLabel_5.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_5, CType(5, Short))
		Me._lblFormLabel_5.Location = New System.Drawing.Point(4, 31)
		Me._lblFormLabel_5.Name = "_lblFormLabel_5"
		Me._lblFormLabel_5.RightToLeft = System.Windows.Forms.RightToLeft.Yes
		Me._lblFormLabel_5.Size = New System.Drawing.Size(128, 19)
		Me._lblFormLabel_5.TabIndex = 123
		Me._lblFormLabel_5.Text = "Employee NIC Rebate"
		Me._lblFormLabel_5.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblFormLabel_6.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_6.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_6, CType(6, Short))
		Me._lblFormLabel_6.Location = New System.Drawing.Point(4, 56)
		Me._lblFormLabel_6.Name = "_lblFormLabel_6"
		Me._lblFormLabel_6.RightToLeft = System.Windows.Forms.RightToLeft.Yes
		Me._lblFormLabel_6.Size = New System.Drawing.Size(128, 19)
		Me._lblFormLabel_6.TabIndex = 122
		Me._lblFormLabel_6.Text = "Employer NIC Rebate"
		Me._lblFormLabel_6.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.fraOther.BackColor = System.Drawing.SystemColors.Control
		Me.fraOther.Controls.Add(Me.txtStudentLoan)
		Me.fraOther.Controls.Add(Me.txtOtherDeductions)
		Me.fraOther.Controls.Add(Me._lblFormLabel_14)
		Me.fraOther.Controls.Add(Me._lblFormLabel_15)
		Me.fraOther.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraOther.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraOther.Location = New System.Drawing.Point(279, 291)
		Me.fraOther.Name = "fraOther"
		Me.fraOther.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraOther.Size = New System.Drawing.Size(257, 82)
		Me.fraOther.TabIndex = 124
		Me.fraOther.TabStop = False
		Me.txtStudentLoan.AcceptsReturn = True
		Me.txtStudentLoan.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.txtStudentLoan.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtStudentLoan.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtStudentLoan.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtStudentLoan.Location = New System.Drawing.Point(134, 28)
		Me.txtStudentLoan.MaxLength = 0
		Me.txtStudentLoan.Multiline = True
		Me.txtStudentLoan.Name = "txtStudentLoan"
		Me.txtStudentLoan.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtStudentLoan.Size = New System.Drawing.Size(113, 19)
		Me.txtStudentLoan.TabIndex = 126
		Me.txtStudentLoan.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txtOtherDeductions.AcceptsReturn = True
		Me.txtOtherDeductions.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.txtOtherDeductions.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtOtherDeductions.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtOtherDeductions.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtOtherDeductions.Location = New System.Drawing.Point(134, 53)
		Me.txtOtherDeductions.MaxLength = 0
		Me.txtOtherDeductions.Multiline = True
		Me.txtOtherDeductions.Name = "txtOtherDeductions"
		Me.txtOtherDeductions.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtOtherDeductions.Size = New System.Drawing.Size(113, 19)
		Me.txtOtherDeductions.TabIndex = 125
		Me.txtOtherDeductions.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me._lblFormLabel_14.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_14.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_14.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_14.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_14, CType(14, Short))
		Me._lblFormLabel_14.Location = New System.Drawing.Point(12, 31)
		Me._lblFormLabel_14.Name = "_lblFormLabel_14"
		Me._lblFormLabel_14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_14.Size = New System.Drawing.Size(77, 19)
		Me._lblFormLabel_14.TabIndex = 128
		Me._lblFormLabel_14.Text = "Student Loan"
		Me._lblFormLabel_15.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_15.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_15.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_15.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_15, CType(15, Short))
		Me._lblFormLabel_15.Location = New System.Drawing.Point(12, 53)
		Me._lblFormLabel_15.Name = "_lblFormLabel_15"
		Me._lblFormLabel_15.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_15.Size = New System.Drawing.Size(116, 19)
		Me._lblFormLabel_15.TabIndex = 127
		Me._lblFormLabel_15.Text = "Other Deductions"
		Me._tabMoreInfo_TabPage2.Controls.Add(Me.fraNIC)
		Me._tabMoreInfo_TabPage2.Controls.Add(Me._lblFormLabel_40)
		Me._tabMoreInfo_TabPage2.Controls.Add(Me._lblFormLabel_37)
		Me._tabMoreInfo_TabPage2.Controls.Add(Me._lblFormLabel_25)
		Me._tabMoreInfo_TabPage2.Controls.Add(Me._lblFormLabel_24)
		Me._tabMoreInfo_TabPage2.Controls.Add(Me._lblFormLabel_23)
		Me._tabMoreInfo_TabPage2.Controls.Add(Me._lblFormLabel_22)
		Me._tabMoreInfo_TabPage2.Controls.Add(Me._lblFormLabel_21)
		Me._tabMoreInfo_TabPage2.Controls.Add(Me._lblFormLabel_20)
		Me._tabMoreInfo_TabPage2.Controls.Add(Me._lblFormLabel_19)
		Me._tabMoreInfo_TabPage2.Controls.Add(Me._lblFormLabel_18)
		Me._tabMoreInfo_TabPage2.Controls.Add(Me._lblFormLabel_17)
		Me._tabMoreInfo_TabPage2.Controls.Add(Me._lblFormLabel_16)
		Me._tabMoreInfo_TabPage2.Location = New System.Drawing.Point(4, 22)
		Me._tabMoreInfo_TabPage2.Name = "_tabMoreInfo_TabPage2"
		Me._tabMoreInfo_TabPage2.Size = New System.Drawing.Size(549, 459)
		Me._tabMoreInfo_TabPage2.TabIndex = 2
		Me._tabMoreInfo_TabPage2.Text = "NIC"
		Me.fraNIC.BackColor = System.Drawing.SystemColors.Control
		Me.fraNIC.Controls.Add(Me._txtCFNI_13)
		Me.fraNIC.Controls.Add(Me._txtThisPeriod_13)
		Me.fraNIC.Controls.Add(Me._lblNicFormLabel_13)
		Me.fraNIC.Controls.Add(Me._txtBFNI_13)
		Me.fraNIC.Controls.Add(Me._txtThisPeriod_12)
		Me.fraNIC.Controls.Add(Me._txtThisPeriod_11)
		Me.fraNIC.Controls.Add(Me._txtThisPeriod_10)
		Me.fraNIC.Controls.Add(Me._txtThisPeriod_9)
		Me.fraNIC.Controls.Add(Me._txtThisPeriod_8)
		Me.fraNIC.Controls.Add(Me._txtThisPeriod_7)
		Me.fraNIC.Controls.Add(Me._txtThisPeriod_6)
		Me.fraNIC.Controls.Add(Me._txtThisPeriod_5)
		Me.fraNIC.Controls.Add(Me._txtThisPeriod_4)
		Me.fraNIC.Controls.Add(Me._txtThisPeriod_3)
		Me.fraNIC.Controls.Add(Me._txtThisPeriod_2)
		Me.fraNIC.Controls.Add(Me._txtThisPeriod_1)
		Me.fraNIC.Controls.Add(Me._txtThisPeriod_0)
		Me.fraNIC.Controls.Add(Me._txtCFNI_12)
		Me.fraNIC.Controls.Add(Me._txtCFNI_11)
		Me.fraNIC.Controls.Add(Me._txtCFNI_10)
		Me.fraNIC.Controls.Add(Me._txtCFNI_9)
		Me.fraNIC.Controls.Add(Me._txtBFNI_12)
		Me.fraNIC.Controls.Add(Me._txtBFNI_11)
		Me.fraNIC.Controls.Add(Me._txtBFNI_10)
		Me.fraNIC.Controls.Add(Me._txtBFNI_2)
		Me.fraNIC.Controls.Add(Me._txtBFNI_9)
		Me.fraNIC.Controls.Add(Me._txtBFNI_8)
		Me.fraNIC.Controls.Add(Me._txtBFNI_4)
		Me.fraNIC.Controls.Add(Me._txtBFNI_3)
		Me.fraNIC.Controls.Add(Me._txtBFNI_7)
		Me.fraNIC.Controls.Add(Me._txtBFNI_6)
		Me.fraNIC.Controls.Add(Me._txtBFNI_5)
		Me.fraNIC.Controls.Add(Me._txtBFNI_1)
		Me.fraNIC.Controls.Add(Me._txtBFNI_0)
		Me.fraNIC.Controls.Add(Me._txtCFNI_0)
		Me.fraNIC.Controls.Add(Me._txtCFNI_1)
		Me.fraNIC.Controls.Add(Me._txtCFNI_2)
		Me.fraNIC.Controls.Add(Me._txtCFNI_3)
		Me.fraNIC.Controls.Add(Me._txtCFNI_4)
		Me.fraNIC.Controls.Add(Me._txtCFNI_5)
		Me.fraNIC.Controls.Add(Me._txtCFNI_6)
		Me.fraNIC.Controls.Add(Me._txtCFNI_7)
		Me.fraNIC.Controls.Add(Me._txtCFNI_8)
		Me.fraNIC.Controls.Add(Me._lblFormLabel_41)
		Me.fraNIC.Controls.Add(Me._lblNicFormLabel_11)
		Me.fraNIC.Controls.Add(Me._lblNicFormLabel_12)
		Me.fraNIC.Controls.Add(Me._lblNicFormLabel_0)
		Me.fraNIC.Controls.Add(Me._lblNicFormLabel_1)
		Me.fraNIC.Controls.Add(Me._lblNicFormLabel_2)
		Me.fraNIC.Controls.Add(Me._lblNicFormLabel_3)
		Me.fraNIC.Controls.Add(Me._lblNicFormLabel_4)
		Me.fraNIC.Controls.Add(Me._lblNicFormLabel_5)
		Me.fraNIC.Controls.Add(Me._lblNicFormLabel_6)
		Me.fraNIC.Controls.Add(Me._lblNicFormLabel_7)
		Me.fraNIC.Controls.Add(Me._lblNicFormLabel_8)
		Me.fraNIC.Controls.Add(Me._lblNicFormLabel_9)
		Me.fraNIC.Controls.Add(Me._lblNicFormLabel_10)
		Me.fraNIC.Controls.Add(Me._lblFormLabel_42)
		Me.fraNIC.Controls.Add(Me._lblFormLabel_52)
		Me.fraNIC.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraNIC.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraNIC.Location = New System.Drawing.Point(8, 24)
		Me.fraNIC.Name = "fraNIC"
		Me.fraNIC.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraNIC.Size = New System.Drawing.Size(489, 449)
		Me.fraNIC.TabIndex = 52
		Me.fraNIC.TabStop = False
		Me.fraNIC.Text = "2001 - 2002"
		Me._txtCFNI_13.AcceptsReturn = True
		Me._txtCFNI_13.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._txtCFNI_13.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtCFNI_13.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtCFNI_13.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtCFNI_13.Location = New System.Drawing.Point(368, 382)
		Me._txtCFNI_13.MaxLength = 0
		Me._txtCFNI_13.Multiline = True
		Me._txtCFNI_13.Name = "_txtCFNI_13"
		Me._txtCFNI_13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtCFNI_13.Size = New System.Drawing.Size(97, 20)
		Me._txtCFNI_13.TabIndex = 146
		Me._txtCFNI_13.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me._txtThisPeriod_13.AcceptsReturn = True
		Me._txtThisPeriod_13.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._txtThisPeriod_13.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtThisPeriod_13.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtThisPeriod_13.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtThisPeriod_13.Location = New System.Drawing.Point(256, 382)
		Me._txtThisPeriod_13.MaxLength = 0
		Me._txtThisPeriod_13.Name = "_txtThisPeriod_13"
		Me._txtThisPeriod_13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtThisPeriod_13.Size = New System.Drawing.Size(97, 20)
		Me._txtThisPeriod_13.TabIndex = 145
		Me._txtThisPeriod_13.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me._lblNicFormLabel_13.BackColor = System.Drawing.SystemColors.Control
		Me._lblNicFormLabel_13.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblNicFormLabel_13.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblNicFormLabel_13.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblNicFormLabel_13.Location = New System.Drawing.Point(16, 385)
		Me._lblNicFormLabel_13.Name = "_lblNicFormLabel_13"
		Me._lblNicFormLabel_13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblNicFormLabel_13.Size = New System.Drawing.Size(117, 17)
		Me._lblNicFormLabel_13.TabIndex = 144
		Me._lblNicFormLabel_13.Text = "Label1"
		Me._lblNicFormLabel_13.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._txtBFNI_13.AcceptsReturn = True
		Me._txtBFNI_13.BackColor = System.Drawing.SystemColors.Window
		Me._txtBFNI_13.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtBFNI_13.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtBFNI_13.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtBFNI_13.Location = New System.Drawing.Point(144, 382)
		Me._txtBFNI_13.MaxLength = 13
		Me._txtBFNI_13.Multiline = True
		Me._txtBFNI_13.Name = "_txtBFNI_13"
		Me._txtBFNI_13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtBFNI_13.Size = New System.Drawing.Size(97, 20)
		Me._txtBFNI_13.TabIndex = 143
		Me._txtBFNI_13.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me._txtThisPeriod_12.AcceptsReturn = True
		Me._txtThisPeriod_12.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._txtThisPeriod_12.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtThisPeriod_12.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtThisPeriod_12.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtThisPeriod.SetIndex(Me._txtThisPeriod_12, CType(12, Short))
		Me._txtThisPeriod_12.Location = New System.Drawing.Point(256, 356)
		Me._txtThisPeriod_12.MaxLength = 0
		Me._txtThisPeriod_12.Name = "_txtThisPeriod_12"
		Me._txtThisPeriod_12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtThisPeriod_12.Size = New System.Drawing.Size(97, 20)
		Me._txtThisPeriod_12.TabIndex = 141
		Me._txtThisPeriod_12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me._txtThisPeriod_11.AcceptsReturn = True
		Me._txtThisPeriod_11.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._txtThisPeriod_11.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtThisPeriod_11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtThisPeriod_11.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtThisPeriod.SetIndex(Me._txtThisPeriod_11, CType(11, Short))
		Me._txtThisPeriod_11.Location = New System.Drawing.Point(256, 328)
		Me._txtThisPeriod_11.MaxLength = 0
		Me._txtThisPeriod_11.Name = "_txtThisPeriod_11"
		Me._txtThisPeriod_11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtThisPeriod_11.Size = New System.Drawing.Size(97, 20)
		Me._txtThisPeriod_11.TabIndex = 140
		Me._txtThisPeriod_11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me._txtThisPeriod_10.AcceptsReturn = True
		Me._txtThisPeriod_10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._txtThisPeriod_10.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtThisPeriod_10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtThisPeriod_10.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtThisPeriod.SetIndex(Me._txtThisPeriod_10, CType(10, Short))
		Me._txtThisPeriod_10.Location = New System.Drawing.Point(256, 300)
		Me._txtThisPeriod_10.MaxLength = 0
		Me._txtThisPeriod_10.Name = "_txtThisPeriod_10"
		Me._txtThisPeriod_10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtThisPeriod_10.Size = New System.Drawing.Size(97, 20)
		Me._txtThisPeriod_10.TabIndex = 139
		Me._txtThisPeriod_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me._txtThisPeriod_9.AcceptsReturn = True
		Me._txtThisPeriod_9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._txtThisPeriod_9.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtThisPeriod_9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtThisPeriod_9.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtThisPeriod.SetIndex(Me._txtThisPeriod_9, CType(9, Short))
		Me._txtThisPeriod_9.Location = New System.Drawing.Point(256, 274)
		Me._txtThisPeriod_9.MaxLength = 0
		Me._txtThisPeriod_9.Name = "_txtThisPeriod_9"
		Me._txtThisPeriod_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtThisPeriod_9.Size = New System.Drawing.Size(97, 20)
		Me._txtThisPeriod_9.TabIndex = 138
		Me._txtThisPeriod_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me._txtThisPeriod_8.AcceptsReturn = True
		Me._txtThisPeriod_8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._txtThisPeriod_8.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtThisPeriod_8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtThisPeriod_8.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtThisPeriod.SetIndex(Me._txtThisPeriod_8, CType(8, Short))
		Me._txtThisPeriod_8.Location = New System.Drawing.Point(256, 249)
		Me._txtThisPeriod_8.MaxLength = 0
		Me._txtThisPeriod_8.Name = "_txtThisPeriod_8"
		Me._txtThisPeriod_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtThisPeriod_8.Size = New System.Drawing.Size(97, 20)
		Me._txtThisPeriod_8.TabIndex = 137
		Me._txtThisPeriod_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me._txtThisPeriod_7.AcceptsReturn = True
		Me._txtThisPeriod_7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._txtThisPeriod_7.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtThisPeriod_7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtThisPeriod_7.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtThisPeriod.SetIndex(Me._txtThisPeriod_7, CType(7, Short))
		Me._txtThisPeriod_7.Location = New System.Drawing.Point(256, 223)
		Me._txtThisPeriod_7.MaxLength = 0
		Me._txtThisPeriod_7.Name = "_txtThisPeriod_7"
		Me._txtThisPeriod_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtThisPeriod_7.Size = New System.Drawing.Size(97, 20)
		Me._txtThisPeriod_7.TabIndex = 136
		Me._txtThisPeriod_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me._txtThisPeriod_6.AcceptsReturn = True
		Me._txtThisPeriod_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._txtThisPeriod_6.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtThisPeriod_6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtThisPeriod_6.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtThisPeriod.SetIndex(Me._txtThisPeriod_6, CType(6, Short))
		Me._txtThisPeriod_6.Location = New System.Drawing.Point(256, 198)
		Me._txtThisPeriod_6.MaxLength = 0
		Me._txtThisPeriod_6.Name = "_txtThisPeriod_6"
		Me._txtThisPeriod_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtThisPeriod_6.Size = New System.Drawing.Size(97, 20)
		Me._txtThisPeriod_6.TabIndex = 135
		Me._txtThisPeriod_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me._txtThisPeriod_5.AcceptsReturn = True
		Me._txtThisPeriod_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._txtThisPeriod_5.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtThisPeriod_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtThisPeriod_5.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtThisPeriod.SetIndex(Me._txtThisPeriod_5, CType(5, Short))
		Me._txtThisPeriod_5.Location = New System.Drawing.Point(256, 172)
		Me._txtThisPeriod_5.MaxLength = 0
		Me._txtThisPeriod_5.Name = "_txtThisPeriod_5"
		Me._txtThisPeriod_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtThisPeriod_5.Size = New System.Drawing.Size(97, 20)
		Me._txtThisPeriod_5.TabIndex = 134
		Me._txtThisPeriod_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me._txtThisPeriod_4.AcceptsReturn = True
		Me._txtThisPeriod_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._txtThisPeriod_4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtThisPeriod_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtThisPeriod_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtThisPeriod.SetIndex(Me._txtThisPeriod_4, CType(4, Short))
		Me._txtThisPeriod_4.Location = New System.Drawing.Point(256, 146)
		Me._txtThisPeriod_4.MaxLength = 0
		Me._txtThisPeriod_4.Name = "_txtThisPeriod_4"
		Me._txtThisPeriod_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtThisPeriod_4.Size = New System.Drawing.Size(97, 20)
		Me._txtThisPeriod_4.TabIndex = 133
		Me._txtThisPeriod_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me._txtThisPeriod_3.AcceptsReturn = True
		Me._txtThisPeriod_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._txtThisPeriod_3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtThisPeriod_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtThisPeriod_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtThisPeriod.SetIndex(Me._txtThisPeriod_3, CType(3, Short))
		Me._txtThisPeriod_3.Location = New System.Drawing.Point(256, 120)
		Me._txtThisPeriod_3.MaxLength = 0
		Me._txtThisPeriod_3.Name = "_txtThisPeriod_3"
		Me._txtThisPeriod_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtThisPeriod_3.Size = New System.Drawing.Size(97, 20)
		Me._txtThisPeriod_3.TabIndex = 132
		Me._txtThisPeriod_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me._txtThisPeriod_2.AcceptsReturn = True
		Me._txtThisPeriod_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._txtThisPeriod_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtThisPeriod_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtThisPeriod_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtThisPeriod.SetIndex(Me._txtThisPeriod_2, CType(2, Short))
		Me._txtThisPeriod_2.Location = New System.Drawing.Point(256, 95)
		Me._txtThisPeriod_2.MaxLength = 0
		Me._txtThisPeriod_2.Name = "_txtThisPeriod_2"
		Me._txtThisPeriod_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtThisPeriod_2.Size = New System.Drawing.Size(97, 20)
		Me._txtThisPeriod_2.TabIndex = 131
		Me._txtThisPeriod_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me._txtThisPeriod_1.AcceptsReturn = True
		Me._txtThisPeriod_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._txtThisPeriod_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtThisPeriod_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtThisPeriod_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtThisPeriod.SetIndex(Me._txtThisPeriod_1, CType(1, Short))
		Me._txtThisPeriod_1.Location = New System.Drawing.Point(256, 70)
		Me._txtThisPeriod_1.MaxLength = 0
		Me._txtThisPeriod_1.Name = "_txtThisPeriod_1"
		Me._txtThisPeriod_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtThisPeriod_1.Size = New System.Drawing.Size(97, 20)
		Me._txtThisPeriod_1.TabIndex = 130
		Me._txtThisPeriod_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me._txtThisPeriod_0.AcceptsReturn = True
		Me._txtThisPeriod_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._txtThisPeriod_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtThisPeriod_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtThisPeriod_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtThisPeriod.SetIndex(Me._txtThisPeriod_0, CType(0, Short))
		Me._txtThisPeriod_0.Location = New System.Drawing.Point(256, 44)
		Me._txtThisPeriod_0.MaxLength = 0
		Me._txtThisPeriod_0.Name = "_txtThisPeriod_0"
		Me._txtThisPeriod_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtThisPeriod_0.Size = New System.Drawing.Size(97, 20)
		Me._txtThisPeriod_0.TabIndex = 129
		Me._txtThisPeriod_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me._txtCFNI_12.AcceptsReturn = True
		Me._txtCFNI_12.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._txtCFNI_12.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtCFNI_12.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtCFNI_12.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtCFNI.SetIndex(Me._txtCFNI_12, CType(12, Short))
		Me._txtCFNI_12.Location = New System.Drawing.Point(368, 356)
		Me._txtCFNI_12.MaxLength = 0
		Me._txtCFNI_12.Multiline = True
		Me._txtCFNI_12.Name = "_txtCFNI_12"
		Me._txtCFNI_12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtCFNI_12.Size = New System.Drawing.Size(97, 20)
		Me._txtCFNI_12.TabIndex = 104
		Me._txtCFNI_12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me._txtCFNI_11.AcceptsReturn = True
		Me._txtCFNI_11.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._txtCFNI_11.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtCFNI_11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtCFNI_11.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtCFNI.SetIndex(Me._txtCFNI_11, CType(11, Short))
		Me._txtCFNI_11.Location = New System.Drawing.Point(368, 328)
		Me._txtCFNI_11.MaxLength = 0
		Me._txtCFNI_11.Multiline = True
		Me._txtCFNI_11.Name = "_txtCFNI_11"
		Me._txtCFNI_11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtCFNI_11.Size = New System.Drawing.Size(97, 20)
		Me._txtCFNI_11.TabIndex = 103
		Me._txtCFNI_11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me._txtCFNI_10.AcceptsReturn = True
		Me._txtCFNI_10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._txtCFNI_10.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtCFNI_10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtCFNI_10.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtCFNI.SetIndex(Me._txtCFNI_10, CType(10, Short))
		Me._txtCFNI_10.Location = New System.Drawing.Point(368, 300)
		Me._txtCFNI_10.MaxLength = 0
		Me._txtCFNI_10.Multiline = True
		Me._txtCFNI_10.Name = "_txtCFNI_10"
		Me._txtCFNI_10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtCFNI_10.Size = New System.Drawing.Size(97, 20)
		Me._txtCFNI_10.TabIndex = 102
		Me._txtCFNI_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me._txtCFNI_9.AcceptsReturn = True
		Me._txtCFNI_9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._txtCFNI_9.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtCFNI_9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtCFNI_9.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtCFNI.SetIndex(Me._txtCFNI_9, CType(9, Short))
		Me._txtCFNI_9.Location = New System.Drawing.Point(368, 274)
		Me._txtCFNI_9.MaxLength = 0
		Me._txtCFNI_9.Multiline = True
		Me._txtCFNI_9.Name = "_txtCFNI_9"
		Me._txtCFNI_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtCFNI_9.Size = New System.Drawing.Size(97, 20)
		Me._txtCFNI_9.TabIndex = 101
		Me._txtCFNI_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me._txtBFNI_12.AcceptsReturn = True
		Me._txtBFNI_12.BackColor = System.Drawing.SystemColors.Window
		Me._txtBFNI_12.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtBFNI_12.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtBFNI_12.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtBFNI.SetIndex(Me._txtBFNI_12, CType(12, Short))
		Me._txtBFNI_12.Location = New System.Drawing.Point(144, 356)
		Me._txtBFNI_12.MaxLength = 13
		Me._txtBFNI_12.Multiline = True
		Me._txtBFNI_12.Name = "_txtBFNI_12"
		Me._txtBFNI_12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtBFNI_12.Size = New System.Drawing.Size(97, 20)
		Me._txtBFNI_12.TabIndex = 98
		Me._txtBFNI_12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me._txtBFNI_11.AcceptsReturn = True
		Me._txtBFNI_11.BackColor = System.Drawing.SystemColors.Window
		Me._txtBFNI_11.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtBFNI_11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtBFNI_11.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtBFNI.SetIndex(Me._txtBFNI_11, CType(11, Short))
		Me._txtBFNI_11.Location = New System.Drawing.Point(144, 328)
		Me._txtBFNI_11.MaxLength = 13
		Me._txtBFNI_11.Multiline = True
		Me._txtBFNI_11.Name = "_txtBFNI_11"
		Me._txtBFNI_11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtBFNI_11.Size = New System.Drawing.Size(97, 20)
		Me._txtBFNI_11.TabIndex = 97
		Me._txtBFNI_11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me._txtBFNI_10.AcceptsReturn = True
		Me._txtBFNI_10.BackColor = System.Drawing.SystemColors.Window
		Me._txtBFNI_10.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtBFNI_10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtBFNI_10.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtBFNI.SetIndex(Me._txtBFNI_10, CType(10, Short))
		Me._txtBFNI_10.Location = New System.Drawing.Point(144, 300)
		Me._txtBFNI_10.MaxLength = 13
		Me._txtBFNI_10.Multiline = True
		Me._txtBFNI_10.Name = "_txtBFNI_10"
		Me._txtBFNI_10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtBFNI_10.Size = New System.Drawing.Size(97, 20)
		Me._txtBFNI_10.TabIndex = 85
		Me._txtBFNI_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me._txtBFNI_2.AcceptsReturn = True
		Me._txtBFNI_2.BackColor = System.Drawing.SystemColors.Window
		Me._txtBFNI_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtBFNI_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtBFNI_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtBFNI.SetIndex(Me._txtBFNI_2, CType(2, Short))
		Me._txtBFNI_2.Location = New System.Drawing.Point(144, 95)
		Me._txtBFNI_2.MaxLength = 13
		Me._txtBFNI_2.Multiline = True
		Me._txtBFNI_2.Name = "_txtBFNI_2"
		Me._txtBFNI_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtBFNI_2.Size = New System.Drawing.Size(97, 20)
		Me._txtBFNI_2.TabIndex = 84
		Me._txtBFNI_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me._txtBFNI_9.AcceptsReturn = True
		Me._txtBFNI_9.BackColor = System.Drawing.SystemColors.Window
		Me._txtBFNI_9.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtBFNI_9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtBFNI_9.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtBFNI.SetIndex(Me._txtBFNI_9, CType(9, Short))
		Me._txtBFNI_9.Location = New System.Drawing.Point(144, 274)
		Me._txtBFNI_9.MaxLength = 13
		Me._txtBFNI_9.Multiline = True
		Me._txtBFNI_9.Name = "_txtBFNI_9"
		Me._txtBFNI_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtBFNI_9.Size = New System.Drawing.Size(97, 20)
		Me._txtBFNI_9.TabIndex = 83
		Me._txtBFNI_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me._txtBFNI_8.AcceptsReturn = True
		Me._txtBFNI_8.BackColor = System.Drawing.SystemColors.Window
		Me._txtBFNI_8.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtBFNI_8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtBFNI_8.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtBFNI.SetIndex(Me._txtBFNI_8, CType(8, Short))
		Me._txtBFNI_8.Location = New System.Drawing.Point(144, 249)
		Me._txtBFNI_8.MaxLength = 13
		Me._txtBFNI_8.Multiline = True
		Me._txtBFNI_8.Name = "_txtBFNI_8"
		Me._txtBFNI_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtBFNI_8.Size = New System.Drawing.Size(97, 20)
		Me._txtBFNI_8.TabIndex = 82
		Me._txtBFNI_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me._txtBFNI_4.AcceptsReturn = True
		Me._txtBFNI_4.BackColor = System.Drawing.SystemColors.Window
		Me._txtBFNI_4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtBFNI_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtBFNI_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtBFNI.SetIndex(Me._txtBFNI_4, CType(4, Short))
		Me._txtBFNI_4.Location = New System.Drawing.Point(144, 146)
		Me._txtBFNI_4.MaxLength = 13
		Me._txtBFNI_4.Multiline = True
		Me._txtBFNI_4.Name = "_txtBFNI_4"
		Me._txtBFNI_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtBFNI_4.Size = New System.Drawing.Size(97, 20)
		Me._txtBFNI_4.TabIndex = 81
		Me._txtBFNI_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me._txtBFNI_3.AcceptsReturn = True
		Me._txtBFNI_3.BackColor = System.Drawing.SystemColors.Window
		Me._txtBFNI_3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtBFNI_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtBFNI_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtBFNI.SetIndex(Me._txtBFNI_3, CType(3, Short))
		Me._txtBFNI_3.Location = New System.Drawing.Point(144, 120)
		Me._txtBFNI_3.MaxLength = 13
		Me._txtBFNI_3.Multiline = True
		Me._txtBFNI_3.Name = "_txtBFNI_3"
		Me._txtBFNI_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtBFNI_3.Size = New System.Drawing.Size(97, 20)
		Me._txtBFNI_3.TabIndex = 80
		Me._txtBFNI_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me._txtBFNI_7.AcceptsReturn = True
		Me._txtBFNI_7.BackColor = System.Drawing.SystemColors.Window
		Me._txtBFNI_7.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtBFNI_7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtBFNI_7.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtBFNI.SetIndex(Me._txtBFNI_7, CType(7, Short))
		Me._txtBFNI_7.Location = New System.Drawing.Point(144, 223)
		Me._txtBFNI_7.MaxLength = 13
		Me._txtBFNI_7.Multiline = True
		Me._txtBFNI_7.Name = "_txtBFNI_7"
		Me._txtBFNI_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtBFNI_7.Size = New System.Drawing.Size(97, 20)
		Me._txtBFNI_7.TabIndex = 79
		Me._txtBFNI_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me._txtBFNI_6.AcceptsReturn = True
		Me._txtBFNI_6.BackColor = System.Drawing.SystemColors.Window
		Me._txtBFNI_6.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtBFNI_6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtBFNI_6.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtBFNI.SetIndex(Me._txtBFNI_6, CType(6, Short))
		Me._txtBFNI_6.Location = New System.Drawing.Point(144, 198)
		Me._txtBFNI_6.MaxLength = 13
		Me._txtBFNI_6.Multiline = True
		Me._txtBFNI_6.Name = "_txtBFNI_6"
		Me._txtBFNI_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtBFNI_6.Size = New System.Drawing.Size(97, 20)
		Me._txtBFNI_6.TabIndex = 78
		Me._txtBFNI_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me._txtBFNI_5.AcceptsReturn = True
		Me._txtBFNI_5.BackColor = System.Drawing.SystemColors.Window
		Me._txtBFNI_5.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtBFNI_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtBFNI_5.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtBFNI.SetIndex(Me._txtBFNI_5, CType(5, Short))
		Me._txtBFNI_5.Location = New System.Drawing.Point(144, 172)
		Me._txtBFNI_5.MaxLength = 13
		Me._txtBFNI_5.Multiline = True
		Me._txtBFNI_5.Name = "_txtBFNI_5"
		Me._txtBFNI_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtBFNI_5.Size = New System.Drawing.Size(97, 20)
		Me._txtBFNI_5.TabIndex = 77
		Me._txtBFNI_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me._txtBFNI_1.AcceptsReturn = True
		Me._txtBFNI_1.BackColor = System.Drawing.SystemColors.Window
		Me._txtBFNI_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtBFNI_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtBFNI_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtBFNI.SetIndex(Me._txtBFNI_1, CType(1, Short))
		Me._txtBFNI_1.Location = New System.Drawing.Point(144, 70)
		Me._txtBFNI_1.MaxLength = 13
		Me._txtBFNI_1.Multiline = True
		Me._txtBFNI_1.Name = "_txtBFNI_1"
		Me._txtBFNI_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtBFNI_1.Size = New System.Drawing.Size(97, 20)
		Me._txtBFNI_1.TabIndex = 76
		Me._txtBFNI_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me._txtBFNI_0.AcceptsReturn = True
		Me._txtBFNI_0.BackColor = System.Drawing.SystemColors.Window
		Me._txtBFNI_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtBFNI_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtBFNI_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtBFNI.SetIndex(Me._txtBFNI_0, CType(0, Short))
		Me._txtBFNI_0.Location = New System.Drawing.Point(144, 44)
		Me._txtBFNI_0.MaxLength = 13
		Me._txtBFNI_0.Multiline = True
		Me._txtBFNI_0.Name = "_txtBFNI_0"
		Me._txtBFNI_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtBFNI_0.Size = New System.Drawing.Size(97, 20)
		Me._txtBFNI_0.TabIndex = 75
		Me._txtBFNI_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me._txtCFNI_0.AcceptsReturn = True
		Me._txtCFNI_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._txtCFNI_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtCFNI_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtCFNI_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtCFNI.SetIndex(Me._txtCFNI_0, CType(0, Short))
		Me._txtCFNI_0.Location = New System.Drawing.Point(368, 44)
		Me._txtCFNI_0.MaxLength = 0
		Me._txtCFNI_0.Multiline = True
		Me._txtCFNI_0.Name = "_txtCFNI_0"
		Me._txtCFNI_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtCFNI_0.Size = New System.Drawing.Size(97, 20)
		Me._txtCFNI_0.TabIndex = 61
		Me._txtCFNI_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me._txtCFNI_1.AcceptsReturn = True
		Me._txtCFNI_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._txtCFNI_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtCFNI_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtCFNI_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtCFNI.SetIndex(Me._txtCFNI_1, CType(1, Short))
		Me._txtCFNI_1.Location = New System.Drawing.Point(368, 70)
		Me._txtCFNI_1.MaxLength = 0
		Me._txtCFNI_1.Multiline = True
		Me._txtCFNI_1.Name = "_txtCFNI_1"
		Me._txtCFNI_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtCFNI_1.Size = New System.Drawing.Size(97, 20)
		Me._txtCFNI_1.TabIndex = 60
		Me._txtCFNI_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me._txtCFNI_2.AcceptsReturn = True
		Me._txtCFNI_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._txtCFNI_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtCFNI_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtCFNI_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtCFNI.SetIndex(Me._txtCFNI_2, CType(2, Short))
		Me._txtCFNI_2.Location = New System.Drawing.Point(368, 95)
		Me._txtCFNI_2.MaxLength = 0
		Me._txtCFNI_2.Multiline = True
		Me._txtCFNI_2.Name = "_txtCFNI_2"
		Me._txtCFNI_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtCFNI_2.Size = New System.Drawing.Size(97, 20)
		Me._txtCFNI_2.TabIndex = 59
		Me._txtCFNI_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me._txtCFNI_3.AcceptsReturn = True
		Me._txtCFNI_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._txtCFNI_3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtCFNI_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtCFNI_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtCFNI.SetIndex(Me._txtCFNI_3, CType(3, Short))
		Me._txtCFNI_3.Location = New System.Drawing.Point(368, 121)
		Me._txtCFNI_3.MaxLength = 0
		Me._txtCFNI_3.Multiline = True
		Me._txtCFNI_3.Name = "_txtCFNI_3"
		Me._txtCFNI_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtCFNI_3.Size = New System.Drawing.Size(97, 20)
		Me._txtCFNI_3.TabIndex = 58
		Me._txtCFNI_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me._txtCFNI_4.AcceptsReturn = True
		Me._txtCFNI_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._txtCFNI_4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtCFNI_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtCFNI_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtCFNI.SetIndex(Me._txtCFNI_4, CType(4, Short))
		Me._txtCFNI_4.Location = New System.Drawing.Point(368, 146)
		Me._txtCFNI_4.MaxLength = 0
		Me._txtCFNI_4.Multiline = True
		Me._txtCFNI_4.Name = "_txtCFNI_4"
		Me._txtCFNI_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtCFNI_4.Size = New System.Drawing.Size(97, 20)
		Me._txtCFNI_4.TabIndex = 57
		Me._txtCFNI_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me._txtCFNI_5.AcceptsReturn = True
		Me._txtCFNI_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._txtCFNI_5.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtCFNI_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtCFNI_5.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtCFNI.SetIndex(Me._txtCFNI_5, CType(5, Short))
		Me._txtCFNI_5.Location = New System.Drawing.Point(368, 172)
		Me._txtCFNI_5.MaxLength = 0
		Me._txtCFNI_5.Multiline = True
		Me._txtCFNI_5.Name = "_txtCFNI_5"
		Me._txtCFNI_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtCFNI_5.Size = New System.Drawing.Size(97, 20)
		Me._txtCFNI_5.TabIndex = 56
		Me._txtCFNI_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me._txtCFNI_6.AcceptsReturn = True
		Me._txtCFNI_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._txtCFNI_6.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtCFNI_6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtCFNI_6.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtCFNI.SetIndex(Me._txtCFNI_6, CType(6, Short))
		Me._txtCFNI_6.Location = New System.Drawing.Point(368, 198)
		Me._txtCFNI_6.MaxLength = 0
		Me._txtCFNI_6.Multiline = True
		Me._txtCFNI_6.Name = "_txtCFNI_6"
		Me._txtCFNI_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtCFNI_6.Size = New System.Drawing.Size(97, 20)
		Me._txtCFNI_6.TabIndex = 55
		Me._txtCFNI_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me._txtCFNI_7.AcceptsReturn = True
		Me._txtCFNI_7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._txtCFNI_7.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtCFNI_7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtCFNI_7.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtCFNI.SetIndex(Me._txtCFNI_7, CType(7, Short))
		Me._txtCFNI_7.Location = New System.Drawing.Point(368, 223)
		Me._txtCFNI_7.MaxLength = 0
		Me._txtCFNI_7.Multiline = True
		Me._txtCFNI_7.Name = "_txtCFNI_7"
		Me._txtCFNI_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtCFNI_7.Size = New System.Drawing.Size(97, 20)
		Me._txtCFNI_7.TabIndex = 54
		Me._txtCFNI_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me._txtCFNI_8.AcceptsReturn = True
		Me._txtCFNI_8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._txtCFNI_8.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtCFNI_8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtCFNI_8.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtCFNI.SetIndex(Me._txtCFNI_8, CType(8, Short))
		Me._txtCFNI_8.Location = New System.Drawing.Point(368, 249)
		Me._txtCFNI_8.MaxLength = 0
		Me._txtCFNI_8.Multiline = True
		Me._txtCFNI_8.Name = "_txtCFNI_8"
		Me._txtCFNI_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtCFNI_8.Size = New System.Drawing.Size(97, 20)
		Me._txtCFNI_8.TabIndex = 53
		Me._txtCFNI_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me._lblFormLabel_41.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_41.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_41.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_41.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_41, CType(41, Short))
		Me._lblFormLabel_41.Location = New System.Drawing.Point(248, 20)
		Me._lblFormLabel_41.Name = "_lblFormLabel_41"
		Me._lblFormLabel_41.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_41.Size = New System.Drawing.Size(69, 17)
		Me._lblFormLabel_41.TabIndex = 142
		Me._lblFormLabel_41.Text = "This Period"
		Me._lblFormLabel_41.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me._lblNicFormLabel_11.BackColor = System.Drawing.SystemColors.Control
		Me._lblNicFormLabel_11.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblNicFormLabel_11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblNicFormLabel_11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblNicFormLabel.SetIndex(Me._lblNicFormLabel_11, CType(11, Short))
		Me._lblNicFormLabel_11.Location = New System.Drawing.Point(16, 328)
		Me._lblNicFormLabel_11.Name = "_lblNicFormLabel_11"
		Me._lblNicFormLabel_11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblNicFormLabel_11.Size = New System.Drawing.Size(117, 17)
		Me._lblNicFormLabel_11.TabIndex = 100
		Me._lblNicFormLabel_11.Text = "Label1"
		Me._lblNicFormLabel_11.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblNicFormLabel_12.BackColor = System.Drawing.SystemColors.Control
		Me._lblNicFormLabel_12.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblNicFormLabel_12.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblNicFormLabel_12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblNicFormLabel.SetIndex(Me._lblNicFormLabel_12, CType(12, Short))
		Me._lblNicFormLabel_12.Location = New System.Drawing.Point(16, 356)
		Me._lblNicFormLabel_12.Name = "_lblNicFormLabel_12"
		Me._lblNicFormLabel_12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblNicFormLabel_12.Size = New System.Drawing.Size(117, 17)
		Me._lblNicFormLabel_12.TabIndex = 99
		Me._lblNicFormLabel_12.Text = "Label1"
		Me._lblNicFormLabel_12.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblNicFormLabel_0.BackColor = System.Drawing.SystemColors.Control
		Me._lblNicFormLabel_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblNicFormLabel_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblNicFormLabel_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblNicFormLabel.SetIndex(Me._lblNicFormLabel_0, CType(0, Short))
		Me._lblNicFormLabel_0.Location = New System.Drawing.Point(16, 44)
		Me._lblNicFormLabel_0.Name = "_lblNicFormLabel_0"
		Me._lblNicFormLabel_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblNicFormLabel_0.Size = New System.Drawing.Size(117, 17)
		Me._lblNicFormLabel_0.TabIndex = 96
		Me._lblNicFormLabel_0.Text = "Label1"
		Me._lblNicFormLabel_0.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblNicFormLabel_1.BackColor = System.Drawing.SystemColors.Control
		Me._lblNicFormLabel_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblNicFormLabel_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblNicFormLabel_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblNicFormLabel.SetIndex(Me._lblNicFormLabel_1, CType(1, Short))
		Me._lblNicFormLabel_1.Location = New System.Drawing.Point(16, 70)
		Me._lblNicFormLabel_1.Name = "_lblNicFormLabel_1"
		Me._lblNicFormLabel_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblNicFormLabel_1.Size = New System.Drawing.Size(117, 17)
		Me._lblNicFormLabel_1.TabIndex = 95
		Me._lblNicFormLabel_1.Text = "Label1"
		Me._lblNicFormLabel_1.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblNicFormLabel_2.BackColor = System.Drawing.SystemColors.Control
		Me._lblNicFormLabel_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblNicFormLabel_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblNicFormLabel_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblNicFormLabel.SetIndex(Me._lblNicFormLabel_2, CType(2, Short))
		Me._lblNicFormLabel_2.Location = New System.Drawing.Point(16, 95)
		Me._lblNicFormLabel_2.Name = "_lblNicFormLabel_2"
		Me._lblNicFormLabel_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblNicFormLabel_2.Size = New System.Drawing.Size(117, 17)
		Me._lblNicFormLabel_2.TabIndex = 94
		Me._lblNicFormLabel_2.Text = "Label1"
		Me._lblNicFormLabel_2.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblNicFormLabel_3.BackColor = System.Drawing.SystemColors.Control
		Me._lblNicFormLabel_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblNicFormLabel_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblNicFormLabel_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblNicFormLabel.SetIndex(Me._lblNicFormLabel_3, CType(3, Short))
		Me._lblNicFormLabel_3.Location = New System.Drawing.Point(16, 120)
		Me._lblNicFormLabel_3.Name = "_lblNicFormLabel_3"
		Me._lblNicFormLabel_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblNicFormLabel_3.Size = New System.Drawing.Size(117, 17)
		Me._lblNicFormLabel_3.TabIndex = 93
		Me._lblNicFormLabel_3.Text = "Label1"
		Me._lblNicFormLabel_3.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblNicFormLabel_4.BackColor = System.Drawing.SystemColors.Control
		Me._lblNicFormLabel_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblNicFormLabel_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblNicFormLabel_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblNicFormLabel.SetIndex(Me._lblNicFormLabel_4, CType(4, Short))
		Me._lblNicFormLabel_4.Location = New System.Drawing.Point(16, 146)
		Me._lblNicFormLabel_4.Name = "_lblNicFormLabel_4"
		Me._lblNicFormLabel_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblNicFormLabel_4.Size = New System.Drawing.Size(117, 17)
		Me._lblNicFormLabel_4.TabIndex = 92
		Me._lblNicFormLabel_4.Text = "Label1"
		Me._lblNicFormLabel_4.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblNicFormLabel_5.BackColor = System.Drawing.SystemColors.Control
		Me._lblNicFormLabel_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblNicFormLabel_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblNicFormLabel_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblNicFormLabel.SetIndex(Me._lblNicFormLabel_5, CType(5, Short))
		Me._lblNicFormLabel_5.Location = New System.Drawing.Point(16, 172)
		Me._lblNicFormLabel_5.Name = "_lblNicFormLabel_5"
		Me._lblNicFormLabel_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblNicFormLabel_5.Size = New System.Drawing.Size(117, 17)
		Me._lblNicFormLabel_5.TabIndex = 91
		Me._lblNicFormLabel_5.Text = "Label1"
		Me._lblNicFormLabel_5.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblNicFormLabel_6.BackColor = System.Drawing.SystemColors.Control
		Me._lblNicFormLabel_6.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblNicFormLabel_6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblNicFormLabel_6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblNicFormLabel.SetIndex(Me._lblNicFormLabel_6, CType(6, Short))
		Me._lblNicFormLabel_6.Location = New System.Drawing.Point(16, 196)
		Me._lblNicFormLabel_6.Name = "_lblNicFormLabel_6"
		Me._lblNicFormLabel_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblNicFormLabel_6.Size = New System.Drawing.Size(117, 17)
		Me._lblNicFormLabel_6.TabIndex = 90
		Me._lblNicFormLabel_6.Text = "Label1"
		Me._lblNicFormLabel_6.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblNicFormLabel_7.BackColor = System.Drawing.SystemColors.Control
		Me._lblNicFormLabel_7.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblNicFormLabel_7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblNicFormLabel_7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblNicFormLabel.SetIndex(Me._lblNicFormLabel_7, CType(7, Short))
		Me._lblNicFormLabel_7.Location = New System.Drawing.Point(16, 223)
		Me._lblNicFormLabel_7.Name = "_lblNicFormLabel_7"
		Me._lblNicFormLabel_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblNicFormLabel_7.Size = New System.Drawing.Size(117, 17)
		Me._lblNicFormLabel_7.TabIndex = 89
		Me._lblNicFormLabel_7.Text = "Label1"
		Me._lblNicFormLabel_7.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblNicFormLabel_8.BackColor = System.Drawing.SystemColors.Control
		Me._lblNicFormLabel_8.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblNicFormLabel_8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblNicFormLabel_8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblNicFormLabel.SetIndex(Me._lblNicFormLabel_8, CType(8, Short))
		Me._lblNicFormLabel_8.Location = New System.Drawing.Point(16, 249)
		Me._lblNicFormLabel_8.Name = "_lblNicFormLabel_8"
		Me._lblNicFormLabel_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblNicFormLabel_8.Size = New System.Drawing.Size(117, 17)
		Me._lblNicFormLabel_8.TabIndex = 88
		Me._lblNicFormLabel_8.Text = "Label1"
		Me._lblNicFormLabel_8.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblNicFormLabel_9.BackColor = System.Drawing.SystemColors.Control
		Me._lblNicFormLabel_9.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblNicFormLabel_9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblNicFormLabel_9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblNicFormLabel.SetIndex(Me._lblNicFormLabel_9, CType(9, Short))
		Me._lblNicFormLabel_9.Location = New System.Drawing.Point(16, 274)
		Me._lblNicFormLabel_9.Name = "_lblNicFormLabel_9"
		Me._lblNicFormLabel_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblNicFormLabel_9.Size = New System.Drawing.Size(117, 17)
		Me._lblNicFormLabel_9.TabIndex = 87
		Me._lblNicFormLabel_9.Text = "Label1"
		Me._lblNicFormLabel_9.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblNicFormLabel_10.BackColor = System.Drawing.SystemColors.Control
		Me._lblNicFormLabel_10.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblNicFormLabel_10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblNicFormLabel_10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblNicFormLabel.SetIndex(Me._lblNicFormLabel_10, CType(10, Short))
		Me._lblNicFormLabel_10.Location = New System.Drawing.Point(16, 300)
		Me._lblNicFormLabel_10.Name = "_lblNicFormLabel_10"
		Me._lblNicFormLabel_10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblNicFormLabel_10.Size = New System.Drawing.Size(117, 17)
		Me._lblNicFormLabel_10.TabIndex = 86
		Me._lblNicFormLabel_10.Text = "Label1"
		Me._lblNicFormLabel_10.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblFormLabel_42.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_42.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_42.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_42.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_42, CType(42, Short))
		Me._lblFormLabel_42.Location = New System.Drawing.Point(136, 20)
		Me._lblFormLabel_42.Name = "_lblFormLabel_42"
		Me._lblFormLabel_42.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_42.Size = New System.Drawing.Size(97, 17)
		Me._lblFormLabel_42.TabIndex = 63
		Me._lblFormLabel_42.Text = "Brought Forward"
		Me._lblFormLabel_42.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me._lblFormLabel_52.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_52.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_52.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_52.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_52, CType(52, Short))
		Me._lblFormLabel_52.Location = New System.Drawing.Point(356, 20)
		Me._lblFormLabel_52.Name = "_lblFormLabel_52"
		Me._lblFormLabel_52.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_52.Size = New System.Drawing.Size(97, 17)
		Me._lblFormLabel_52.TabIndex = 62
		Me._lblFormLabel_52.Text = "Carried Forward"
		Me._lblFormLabel_52.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me._lblFormLabel_40.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_40.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_40.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_40.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_40, CType(40, Short))
		Me._lblFormLabel_40.Location = New System.Drawing.Point(32, 356)
		Me._lblFormLabel_40.Name = "_lblFormLabel_40"
		Me._lblFormLabel_40.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_40.Size = New System.Drawing.Size(140, 20)
		Me._lblFormLabel_40.TabIndex = 49
		Me._lblFormLabel_40.Text = "SMP Paid (1i)"
		Me._lblFormLabel_40.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblFormLabel_37.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_37.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_37.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_37.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_37, CType(37, Short))
		Me._lblFormLabel_37.Location = New System.Drawing.Point(32, 327)
		Me._lblFormLabel_37.Name = "_lblFormLabel_37"
		Me._lblFormLabel_37.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_37.Size = New System.Drawing.Size(140, 20)
		Me._lblFormLabel_37.TabIndex = 47
		Me._lblFormLabel_37.Text = "SSP Paid (1h)"
		Me._lblFormLabel_37.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblFormLabel_25.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_25.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_25.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_25.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_25, CType(25, Short))
		Me._lblFormLabel_25.Location = New System.Drawing.Point(34, 298)
		Me._lblFormLabel_25.Name = "_lblFormLabel_25"
		Me._lblFormLabel_25.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_25.Size = New System.Drawing.Size(140, 20)
		Me._lblFormLabel_25.TabIndex = 24
		Me._lblFormLabel_25.Text = "set at run-time"
		Me._lblFormLabel_25.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblFormLabel_24.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_24.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_24.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_24.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_24, CType(24, Short))
		Me._lblFormLabel_24.Location = New System.Drawing.Point(34, 268)
		Me._lblFormLabel_24.Name = "_lblFormLabel_24"
		Me._lblFormLabel_24.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_24.Size = New System.Drawing.Size(140, 20)
		Me._lblFormLabel_24.TabIndex = 23
		Me._lblFormLabel_24.Text = "set at run-time"
		Me._lblFormLabel_24.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblFormLabel_23.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_23.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_23.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_23.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_23, CType(23, Short))
		Me._lblFormLabel_23.Location = New System.Drawing.Point(34, 239)
		Me._lblFormLabel_23.Name = "_lblFormLabel_23"
		Me._lblFormLabel_23.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_23.Size = New System.Drawing.Size(140, 20)
		Me._lblFormLabel_23.TabIndex = 22
		Me._lblFormLabel_23.Text = "set at run-time"
		Me._lblFormLabel_23.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblFormLabel_22.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_22.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_22.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_22.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_22, CType(22, Short))
		Me._lblFormLabel_22.Location = New System.Drawing.Point(34, 208)
		Me._lblFormLabel_22.Name = "_lblFormLabel_22"
		Me._lblFormLabel_22.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_22.Size = New System.Drawing.Size(140, 20)
		Me._lblFormLabel_22.TabIndex = 21
		Me._lblFormLabel_22.Text = "set at run-time"
		Me._lblFormLabel_22.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblFormLabel_21.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_21.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_21.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_21.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_21, CType(21, Short))
		Me._lblFormLabel_21.Location = New System.Drawing.Point(34, 180)
		Me._lblFormLabel_21.Name = "_lblFormLabel_21"
		Me._lblFormLabel_21.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_21.Size = New System.Drawing.Size(140, 20)
		Me._lblFormLabel_21.TabIndex = 20
		Me._lblFormLabel_21.Text = "set at run-time"
		Me._lblFormLabel_21.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblFormLabel_20.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_20.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_20.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_20.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_20, CType(20, Short))
		Me._lblFormLabel_20.Location = New System.Drawing.Point(34, 151)
		Me._lblFormLabel_20.Name = "_lblFormLabel_20"
		Me._lblFormLabel_20.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_20.Size = New System.Drawing.Size(140, 20)
		Me._lblFormLabel_20.TabIndex = 19
		Me._lblFormLabel_20.Text = "set at run-time"
		Me._lblFormLabel_20.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblFormLabel_19.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_19.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_19.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_19.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_19, CType(19, Short))
		Me._lblFormLabel_19.Location = New System.Drawing.Point(34, 122)
		Me._lblFormLabel_19.Name = "_lblFormLabel_19"
		Me._lblFormLabel_19.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_19.Size = New System.Drawing.Size(140, 20)
		Me._lblFormLabel_19.TabIndex = 18
		Me._lblFormLabel_19.Text = "set at run-time"
		Me._lblFormLabel_19.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblFormLabel_18.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_18.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_18.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_18.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_18, CType(18, Short))
		Me._lblFormLabel_18.Location = New System.Drawing.Point(34, 92)
		Me._lblFormLabel_18.Name = "_lblFormLabel_18"
		Me._lblFormLabel_18.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_18.Size = New System.Drawing.Size(140, 20)
		Me._lblFormLabel_18.TabIndex = 17
		Me._lblFormLabel_18.Text = "set at run-time"
		Me._lblFormLabel_18.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblFormLabel_17.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_17.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_17.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_17.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_17, CType(17, Short))
		Me._lblFormLabel_17.Location = New System.Drawing.Point(34, 63)
		Me._lblFormLabel_17.Name = "_lblFormLabel_17"
		Me._lblFormLabel_17.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_17.Size = New System.Drawing.Size(140, 20)
		Me._lblFormLabel_17.TabIndex = 16
		Me._lblFormLabel_17.Text = "set at run-time"
		Me._lblFormLabel_17.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblFormLabel_16.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_16.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_16.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_16.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_16, CType(16, Short))
		Me._lblFormLabel_16.Location = New System.Drawing.Point(34, 35)
		Me._lblFormLabel_16.Name = "_lblFormLabel_16"
		Me._lblFormLabel_16.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_16.Size = New System.Drawing.Size(140, 19)
		Me._lblFormLabel_16.TabIndex = 15
		Me._lblFormLabel_16.Text = "set at run-time"
		Me._lblFormLabel_16.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._tabMoreInfo_TabPage3.Controls.Add(Me.txtTaxableBenefitsTD)
		Me._tabMoreInfo_TabPage3.Controls.Add(Me.Label11)
		Me._tabMoreInfo_TabPage3.Controls.Add(Me.Frame1)
		Me._tabMoreInfo_TabPage3.Controls.Add(Me.txtTaxRebateHeld)
		Me._tabMoreInfo_TabPage3.Controls.Add(Me.txtCFTaxPaid)
		Me._tabMoreInfo_TabPage3.Controls.Add(Me.txtKCodeTaxUnpaid)
		Me._tabMoreInfo_TabPage3.Controls.Add(Me.txtTaxThisPeriod)
		Me._tabMoreInfo_TabPage3.Controls.Add(Me.txtKCodeRegLimit)
		Me._tabMoreInfo_TabPage3.Controls.Add(Me.txtTaxDueTD)
		Me._tabMoreInfo_TabPage3.Controls.Add(Me.txtTaxablePayTD)
		Me._tabMoreInfo_TabPage3.Controls.Add(Me.txtAdditionalPayTD)
		Me._tabMoreInfo_TabPage3.Controls.Add(Me.txtFreePayTD)
		Me._tabMoreInfo_TabPage3.Controls.Add(Me.txtCFPayTD)
		Me._tabMoreInfo_TabPage3.Controls.Add(Me._lblFormLabel_36)
		Me._tabMoreInfo_TabPage3.Controls.Add(Me._lblFormLabel_35)
		Me._tabMoreInfo_TabPage3.Controls.Add(Me._lblFormLabel_34)
		Me._tabMoreInfo_TabPage3.Controls.Add(Me._lblFormLabel_33)
		Me._tabMoreInfo_TabPage3.Controls.Add(Me._lblFormLabel_32)
		Me._tabMoreInfo_TabPage3.Controls.Add(Me._lblFormLabel_30)
		Me._tabMoreInfo_TabPage3.Controls.Add(Me._lblFormLabel_29)
		Me._tabMoreInfo_TabPage3.Controls.Add(Me._lblFormLabel_28)
		Me._tabMoreInfo_TabPage3.Controls.Add(Me._lblFormLabel_27)
		Me._tabMoreInfo_TabPage3.Controls.Add(Me._lblFormLabel_26)
		Me._tabMoreInfo_TabPage3.Location = New System.Drawing.Point(4, 22)
		Me._tabMoreInfo_TabPage3.Name = "_tabMoreInfo_TabPage3"
		Me._tabMoreInfo_TabPage3.Size = New System.Drawing.Size(549, 459)
		Me._tabMoreInfo_TabPage3.TabIndex = 3
		Me._tabMoreInfo_TabPage3.Text = "Tax"
		Me.txtTaxableBenefitsTD.AcceptsReturn = True
		Me.txtTaxableBenefitsTD.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.txtTaxableBenefitsTD.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtTaxableBenefitsTD.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtTaxableBenefitsTD.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtTaxableBenefitsTD.Location = New System.Drawing.Point(152, 122)
		Me.txtTaxableBenefitsTD.MaxLength = 0
		Me.txtTaxableBenefitsTD.Multiline = True
		Me.txtTaxableBenefitsTD.Name = "txtTaxableBenefitsTD"
		Me.txtTaxableBenefitsTD.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtTaxableBenefitsTD.Size = New System.Drawing.Size(137, 20)
		Me.txtTaxableBenefitsTD.TabIndex = 65
		Me.txtTaxableBenefitsTD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.Label11.BackColor = System.Drawing.SystemColors.Control
		Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label11.Location = New System.Drawing.Point(17, 125)
		Me.Label11.Name = "Label11"
		Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label11.Size = New System.Drawing.Size(120, 20)
		Me.Label11.TabIndex = 66
		Me.Label11.Text = "Taxable Benefits TD"
		Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me._txtBandTaxRate_3)
		Me.Frame1.Controls.Add(Me.Label6)
		Me.Frame1.Controls.Add(Me._txtTaxPaid_3)
		Me.Frame1.Controls.Add(Me._txtTaxPaid_2)
		Me.Frame1.Controls.Add(Me._txtBandTaxRate_2)
		Me.Frame1.Controls.Add(Me._txtTaxPaid_1)
		Me.Frame1.Controls.Add(Me._txtBandTaxRate_1)
		Me.Frame1.Controls.Add(Me._txtTaxPaid_0)
		Me.Frame1.Controls.Add(Me._txtBandTaxRate_0)
		Me.Frame1.Controls.Add(Me.Label4)
		Me.Frame1.Controls.Add(Me.Label3)
		Me.Frame1.Controls.Add(Me.Label2)
		Me.Frame1.Controls.Add(Me.Label1)
		Me.Frame1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(296, 185)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(217, 137)
		Me.Frame1.TabIndex = 64
		Me.Frame1.TabStop = False
		Me.Frame1.Text = "CF Tax BreakDown"
		Me._txtBandTaxRate_3.AcceptsReturn = True
		Me._txtBandTaxRate_3.BackColor = System.Drawing.SystemColors.Window
		Me._txtBandTaxRate_3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtBandTaxRate_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtBandTaxRate_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtBandTaxRate_3.Location = New System.Drawing.Point(48, 106)
		Me._txtBandTaxRate_3.MaxLength = 0
		Me._txtBandTaxRate_3.Multiline = True
		Me._txtBandTaxRate_3.Name = "_txtBandTaxRate_3"
		Me._txtBandTaxRate_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtBandTaxRate_3.Size = New System.Drawing.Size(41, 19)
		Me._txtBandTaxRate_3.TabIndex = 76
		Me._txtBandTaxRate_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.Label6.BackColor = System.Drawing.SystemColors.Control
		Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.Location = New System.Drawing.Point(8, 108)
		Me.Label6.Name = "Label6"
		Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label6.Size = New System.Drawing.Size(41, 17)
		Me.Label6.TabIndex = 77
		Me.Label6.Text = "Band 4"
		Me._txtTaxPaid_3.AcceptsReturn = True
		Me._txtTaxPaid_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._txtTaxPaid_3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtTaxPaid_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtTaxPaid_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtTaxPaid_3.Location = New System.Drawing.Point(104, 105)
		Me._txtTaxPaid_3.MaxLength = 0
		Me._txtTaxPaid_3.Multiline = True
		Me._txtTaxPaid_3.Name = "_txtTaxPaid_3"
		Me._txtTaxPaid_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtTaxPaid_3.Size = New System.Drawing.Size(105, 20)
		Me._txtTaxPaid_3.TabIndex = 75
		Me._txtTaxPaid_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me._txtTaxPaid_2.AcceptsReturn = True
		Me._txtTaxPaid_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._txtTaxPaid_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtTaxPaid_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtTaxPaid_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtTaxPaid.SetIndex(Me._txtTaxPaid_2, CType(2, Short))
		Me._txtTaxPaid_2.Location = New System.Drawing.Point(104, 82)
		Me._txtTaxPaid_2.MaxLength = 0
		Me._txtTaxPaid_2.Multiline = True
		Me._txtTaxPaid_2.Name = "_txtTaxPaid_2"
		Me._txtTaxPaid_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtTaxPaid_2.Size = New System.Drawing.Size(105, 20)
		Me._txtTaxPaid_2.TabIndex = 74
		Me._txtTaxPaid_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me._txtBandTaxRate_2.AcceptsReturn = True
		Me._txtBandTaxRate_2.BackColor = System.Drawing.SystemColors.Window
		Me._txtBandTaxRate_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtBandTaxRate_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtBandTaxRate_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtBandTaxRate.SetIndex(Me._txtBandTaxRate_2, CType(2, Short))
		Me._txtBandTaxRate_2.Location = New System.Drawing.Point(48, 82)
		Me._txtBandTaxRate_2.MaxLength = 0
		Me._txtBandTaxRate_2.Multiline = True
		Me._txtBandTaxRate_2.Name = "_txtBandTaxRate_2"
		Me._txtBandTaxRate_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtBandTaxRate_2.Size = New System.Drawing.Size(41, 19)
		Me._txtBandTaxRate_2.TabIndex = 73
		Me._txtBandTaxRate_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me._txtTaxPaid_1.AcceptsReturn = True
		Me._txtTaxPaid_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._txtTaxPaid_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtTaxPaid_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtTaxPaid_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtTaxPaid.SetIndex(Me._txtTaxPaid_1, CType(1, Short))
		Me._txtTaxPaid_1.Location = New System.Drawing.Point(104, 58)
		Me._txtTaxPaid_1.MaxLength = 0
		Me._txtTaxPaid_1.Multiline = True
		Me._txtTaxPaid_1.Name = "_txtTaxPaid_1"
		Me._txtTaxPaid_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtTaxPaid_1.Size = New System.Drawing.Size(105, 20)
		Me._txtTaxPaid_1.TabIndex = 71
		Me._txtTaxPaid_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me._txtBandTaxRate_1.AcceptsReturn = True
		Me._txtBandTaxRate_1.BackColor = System.Drawing.SystemColors.Window
		Me._txtBandTaxRate_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtBandTaxRate_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtBandTaxRate_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtBandTaxRate.SetIndex(Me._txtBandTaxRate_1, CType(1, Short))
		Me._txtBandTaxRate_1.Location = New System.Drawing.Point(48, 58)
		Me._txtBandTaxRate_1.MaxLength = 0
		Me._txtBandTaxRate_1.Multiline = True
		Me._txtBandTaxRate_1.Name = "_txtBandTaxRate_1"
		Me._txtBandTaxRate_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtBandTaxRate_1.Size = New System.Drawing.Size(41, 19)
		Me._txtBandTaxRate_1.TabIndex = 70
		Me._txtBandTaxRate_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me._txtTaxPaid_0.AcceptsReturn = True
		Me._txtTaxPaid_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._txtTaxPaid_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtTaxPaid_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtTaxPaid_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtTaxPaid.SetIndex(Me._txtTaxPaid_0, CType(0, Short))
		Me._txtTaxPaid_0.Location = New System.Drawing.Point(104, 34)
		Me._txtTaxPaid_0.MaxLength = 0
		Me._txtTaxPaid_0.Multiline = True
		Me._txtTaxPaid_0.Name = "_txtTaxPaid_0"
		Me._txtTaxPaid_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtTaxPaid_0.Size = New System.Drawing.Size(105, 20)
		Me._txtTaxPaid_0.TabIndex = 68
		Me._txtTaxPaid_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me._txtBandTaxRate_0.AcceptsReturn = True
		Me._txtBandTaxRate_0.BackColor = System.Drawing.SystemColors.Window
		Me._txtBandTaxRate_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtBandTaxRate_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtBandTaxRate_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtBandTaxRate.SetIndex(Me._txtBandTaxRate_0, CType(0, Short))
		Me._txtBandTaxRate_0.Location = New System.Drawing.Point(48, 34)
		Me._txtBandTaxRate_0.MaxLength = 0
		Me._txtBandTaxRate_0.Multiline = True
		Me._txtBandTaxRate_0.Name = "_txtBandTaxRate_0"
		Me._txtBandTaxRate_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtBandTaxRate_0.Size = New System.Drawing.Size(41, 19)
		Me._txtBandTaxRate_0.TabIndex = 66
		Me._txtBandTaxRate_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.Label4.BackColor = System.Drawing.SystemColors.Control
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(8, 82)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(49, 17)
		Me.Label4.TabIndex = 72
		Me.Label4.Text = "Band 3"
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(8, 58)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(49, 17)
		Me.Label3.TabIndex = 69
		Me.Label3.Text = "Band 2"
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(104, 16)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(57, 17)
		Me.Label2.TabIndex = 67
		Me.Label2.Text = "Tax"
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(8, 34)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(49, 17)
		Me.Label1.TabIndex = 65
		Me.Label1.Text = "Band 1 "
		Me.txtTaxRebateHeld.AcceptsReturn = True
		Me.txtTaxRebateHeld.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.txtTaxRebateHeld.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtTaxRebateHeld.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtTaxRebateHeld.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtTaxRebateHeld.Location = New System.Drawing.Point(152, 332)
		Me.txtTaxRebateHeld.MaxLength = 0
		Me.txtTaxRebateHeld.Multiline = True
		Me.txtTaxRebateHeld.Name = "txtTaxRebateHeld"
		Me.txtTaxRebateHeld.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtTaxRebateHeld.Size = New System.Drawing.Size(137, 20)
		Me.txtTaxRebateHeld.TabIndex = 35
		Me.txtTaxRebateHeld.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txtCFTaxPaid.AcceptsReturn = True
		Me.txtCFTaxPaid.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.txtCFTaxPaid.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtCFTaxPaid.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtCFTaxPaid.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtCFTaxPaid.Location = New System.Drawing.Point(152, 302)
		Me.txtCFTaxPaid.MaxLength = 0
		Me.txtCFTaxPaid.Multiline = True
		Me.txtCFTaxPaid.Name = "txtCFTaxPaid"
		Me.txtCFTaxPaid.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtCFTaxPaid.Size = New System.Drawing.Size(137, 20)
		Me.txtCFTaxPaid.TabIndex = 34
		Me.txtCFTaxPaid.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txtKCodeTaxUnpaid.AcceptsReturn = True
		Me.txtKCodeTaxUnpaid.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.txtKCodeTaxUnpaid.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtKCodeTaxUnpaid.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtKCodeTaxUnpaid.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtKCodeTaxUnpaid.Location = New System.Drawing.Point(152, 272)
		Me.txtKCodeTaxUnpaid.MaxLength = 0
		Me.txtKCodeTaxUnpaid.Multiline = True
		Me.txtKCodeTaxUnpaid.Name = "txtKCodeTaxUnpaid"
		Me.txtKCodeTaxUnpaid.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtKCodeTaxUnpaid.Size = New System.Drawing.Size(137, 20)
		Me.txtKCodeTaxUnpaid.TabIndex = 33
		Me.txtKCodeTaxUnpaid.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txtTaxThisPeriod.AcceptsReturn = True
		Me.txtTaxThisPeriod.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.txtTaxThisPeriod.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtTaxThisPeriod.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtTaxThisPeriod.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtTaxThisPeriod.Location = New System.Drawing.Point(152, 242)
		Me.txtTaxThisPeriod.MaxLength = 0
		Me.txtTaxThisPeriod.Multiline = True
		Me.txtTaxThisPeriod.Name = "txtTaxThisPeriod"
		Me.txtTaxThisPeriod.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtTaxThisPeriod.Size = New System.Drawing.Size(137, 20)
		Me.txtTaxThisPeriod.TabIndex = 32
		Me.txtTaxThisPeriod.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txtKCodeRegLimit.AcceptsReturn = True
		Me.txtKCodeRegLimit.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.txtKCodeRegLimit.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtKCodeRegLimit.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtKCodeRegLimit.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtKCodeRegLimit.Location = New System.Drawing.Point(152, 212)
		Me.txtKCodeRegLimit.MaxLength = 0
		Me.txtKCodeRegLimit.Multiline = True
		Me.txtKCodeRegLimit.Name = "txtKCodeRegLimit"
		Me.txtKCodeRegLimit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtKCodeRegLimit.Size = New System.Drawing.Size(137, 20)
		Me.txtKCodeRegLimit.TabIndex = 31
		Me.txtKCodeRegLimit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txtTaxDueTD.AcceptsReturn = True
		Me.txtTaxDueTD.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.txtTaxDueTD.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtTaxDueTD.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtTaxDueTD.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtTaxDueTD.Location = New System.Drawing.Point(152, 182)
		Me.txtTaxDueTD.MaxLength = 0
		Me.txtTaxDueTD.Multiline = True
		Me.txtTaxDueTD.Name = "txtTaxDueTD"
		Me.txtTaxDueTD.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtTaxDueTD.Size = New System.Drawing.Size(137, 20)
		Me.txtTaxDueTD.TabIndex = 29
		Me.txtTaxDueTD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txtTaxablePayTD.AcceptsReturn = True
		Me.txtTaxablePayTD.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.txtTaxablePayTD.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtTaxablePayTD.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtTaxablePayTD.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtTaxablePayTD.Location = New System.Drawing.Point(152, 152)
		Me.txtTaxablePayTD.MaxLength = 0
		Me.txtTaxablePayTD.Multiline = True
		Me.txtTaxablePayTD.Name = "txtTaxablePayTD"
		Me.txtTaxablePayTD.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtTaxablePayTD.Size = New System.Drawing.Size(137, 20)
		Me.txtTaxablePayTD.TabIndex = 28
		Me.txtTaxablePayTD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txtAdditionalPayTD.AcceptsReturn = True
		Me.txtAdditionalPayTD.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.txtAdditionalPayTD.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtAdditionalPayTD.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtAdditionalPayTD.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtAdditionalPayTD.Location = New System.Drawing.Point(152, 92)
		Me.txtAdditionalPayTD.MaxLength = 0
		Me.txtAdditionalPayTD.Multiline = True
		Me.txtAdditionalPayTD.Name = "txtAdditionalPayTD"
		Me.txtAdditionalPayTD.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtAdditionalPayTD.Size = New System.Drawing.Size(137, 20)
		Me.txtAdditionalPayTD.TabIndex = 27
		Me.txtAdditionalPayTD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txtFreePayTD.AcceptsReturn = True
		Me.txtFreePayTD.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.txtFreePayTD.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtFreePayTD.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtFreePayTD.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtFreePayTD.Location = New System.Drawing.Point(152, 62)
		Me.txtFreePayTD.MaxLength = 0
		Me.txtFreePayTD.Multiline = True
		Me.txtFreePayTD.Name = "txtFreePayTD"
		Me.txtFreePayTD.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtFreePayTD.Size = New System.Drawing.Size(137, 20)
		Me.txtFreePayTD.TabIndex = 26
		Me.txtFreePayTD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txtCFPayTD.AcceptsReturn = True
		Me.txtCFPayTD.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.txtCFPayTD.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtCFPayTD.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtCFPayTD.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtCFPayTD.Location = New System.Drawing.Point(152, 32)
		Me.txtCFPayTD.MaxLength = 0
		Me.txtCFPayTD.Multiline = True
		Me.txtCFPayTD.Name = "txtCFPayTD"
		Me.txtCFPayTD.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtCFPayTD.Size = New System.Drawing.Size(137, 20)
		Me.txtCFPayTD.TabIndex = 25
		Me.txtCFPayTD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me._lblFormLabel_36.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_36.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_36.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_36.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_36, CType(36, Short))
		Me._lblFormLabel_36.Location = New System.Drawing.Point(17, 335)
		Me._lblFormLabel_36.Name = "_lblFormLabel_36"
		Me._lblFormLabel_36.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_36.Size = New System.Drawing.Size(120, 20)
		Me._lblFormLabel_36.TabIndex = 46
		Me._lblFormLabel_36.Text = "Tax Rebate Held"
		Me._lblFormLabel_36.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblFormLabel_35.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_35.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_35.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_35.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_35, CType(35, Short))
		Me._lblFormLabel_35.Location = New System.Drawing.Point(17, 305)
		Me._lblFormLabel_35.Name = "_lblFormLabel_35"
		Me._lblFormLabel_35.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_35.Size = New System.Drawing.Size(120, 17)
		Me._lblFormLabel_35.TabIndex = 45
		Me._lblFormLabel_35.Text = "C/F Tax Paid"
		Me._lblFormLabel_35.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblFormLabel_34.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_34.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_34.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_34.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_34, CType(34, Short))
		Me._lblFormLabel_34.Location = New System.Drawing.Point(17, 275)
		Me._lblFormLabel_34.Name = "_lblFormLabel_34"
		Me._lblFormLabel_34.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_34.Size = New System.Drawing.Size(120, 20)
		Me._lblFormLabel_34.TabIndex = 44
		Me._lblFormLabel_34.Text = "Tax Unpaid"
		Me._lblFormLabel_34.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblFormLabel_33.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_33.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_33.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_33.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_33, CType(33, Short))
		Me._lblFormLabel_33.Location = New System.Drawing.Point(17, 245)
		Me._lblFormLabel_33.Name = "_lblFormLabel_33"
		Me._lblFormLabel_33.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_33.Size = New System.Drawing.Size(120, 20)
		Me._lblFormLabel_33.TabIndex = 43
		Me._lblFormLabel_33.Text = "Tax This Period"
		Me._lblFormLabel_33.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblFormLabel_32.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_32.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_32.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_32.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_32, CType(32, Short))
		Me._lblFormLabel_32.Location = New System.Drawing.Point(17, 215)
		Me._lblFormLabel_32.Name = "_lblFormLabel_32"
		Me._lblFormLabel_32.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_32.Size = New System.Drawing.Size(120, 20)
		Me._lblFormLabel_32.TabIndex = 42
		Me._lblFormLabel_32.Text = "Tax Regulatory Limit"
		Me._lblFormLabel_32.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblFormLabel_30.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_30.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_30.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_30.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_30, CType(30, Short))
		Me._lblFormLabel_30.Location = New System.Drawing.Point(17, 185)
		Me._lblFormLabel_30.Name = "_lblFormLabel_30"
		Me._lblFormLabel_30.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_30.Size = New System.Drawing.Size(120, 20)
		Me._lblFormLabel_30.TabIndex = 40
		Me._lblFormLabel_30.Text = "Tax Due TD"
		Me._lblFormLabel_30.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblFormLabel_29.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_29.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_29.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_29.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_29, CType(29, Short))
		Me._lblFormLabel_29.Location = New System.Drawing.Point(17, 155)
		Me._lblFormLabel_29.Name = "_lblFormLabel_29"
		Me._lblFormLabel_29.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_29.Size = New System.Drawing.Size(120, 20)
		Me._lblFormLabel_29.TabIndex = 39
		Me._lblFormLabel_29.Text = "Taxable Pay TD"
		Me._lblFormLabel_29.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblFormLabel_28.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_28.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_28.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_28.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_28, CType(28, Short))
		Me._lblFormLabel_28.Location = New System.Drawing.Point(17, 95)
		Me._lblFormLabel_28.Name = "_lblFormLabel_28"
		Me._lblFormLabel_28.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_28.Size = New System.Drawing.Size(120, 20)
		Me._lblFormLabel_28.TabIndex = 38
		Me._lblFormLabel_28.Text = "Additional Pay TD"
		Me._lblFormLabel_28.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblFormLabel_27.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_27.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_27.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_27.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_27, CType(27, Short))
		Me._lblFormLabel_27.Location = New System.Drawing.Point(17, 65)
		Me._lblFormLabel_27.Name = "_lblFormLabel_27"
		Me._lblFormLabel_27.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_27.Size = New System.Drawing.Size(120, 20)
		Me._lblFormLabel_27.TabIndex = 37
		Me._lblFormLabel_27.Text = "Free Pay TD"
		Me._lblFormLabel_27.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblFormLabel_26.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_26.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_26.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_26.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_26, CType(26, Short))
		Me._lblFormLabel_26.Location = New System.Drawing.Point(17, 35)
		Me._lblFormLabel_26.Name = "_lblFormLabel_26"
		Me._lblFormLabel_26.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_26.Size = New System.Drawing.Size(120, 20)
		Me._lblFormLabel_26.TabIndex = 36
		Me._lblFormLabel_26.Text = "C/F Pay TD"
		Me._lblFormLabel_26.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblFormLabel_38.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_38.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_38.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_38.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_38, CType(38, Short))
		Me._lblFormLabel_38.Location = New System.Drawing.Point(40, 353)
		Me._lblFormLabel_38.Name = "_lblFormLabel_38"
		Me._lblFormLabel_38.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_38.Size = New System.Drawing.Size(140, 20)
		Me._lblFormLabel_38.TabIndex = 48
		Me._lblFormLabel_38.Text = "set at run-time"
		Me._lblFormLabel_38.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblFormLabel_2.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_2, CType(2, Short))
		Me._lblFormLabel_2.Location = New System.Drawing.Point(0, 16)
		Me._lblFormLabel_2.Name = "_lblFormLabel_2"
		Me._lblFormLabel_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_2.Size = New System.Drawing.Size(113, 25)
		Me._lblFormLabel_2.TabIndex = 9
		Me._lblFormLabel_2.Text = "Employee Pension 1"
		Me._lblFormLabel_2.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
		Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdClose.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdClose.Location = New System.Drawing.Point(480, 499)
		Me.cmdClose.Name = "cmdClose"
		Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdClose.Size = New System.Drawing.Size(81, 33)
		Me.cmdClose.TabIndex = 49
		Me.cmdClose.Text = "&Close"
		Me.cmdClose.UseVisualStyleBackColor = False
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(572, 541)
		Me.Controls.Add(Me.cmdClose)
		Me.Controls.Add(Me.tabMoreInfo)
		Me.Controls.Add(Me._lblFormLabel_38)
		Me.Controls.Add(Me._lblFormLabel_2)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.KeyPreview = True
		Me.Location = New System.Drawing.Point(3, 22)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmMoreInfo"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "More Info on the Calculation Results"
		Me.tabMoreInfo.ResumeLayout(False)
		Me._tabMoreInfo_TabPage0.ResumeLayout(False)
		Me._tabMoreInfo_TabPage0.PerformLayout()
		Me._tabMoreInfo_TabPage1.ResumeLayout(False)
		Me.GroupBox2.ResumeLayout(False)
		Me.GroupBox2.PerformLayout()
		Me.GroupBox1.ResumeLayout(False)
		Me.GroupBox1.PerformLayout()
		Me.fraPension1.ResumeLayout(False)
		Me.fraPension1.PerformLayout()
		Me.fraPension2.ResumeLayout(False)
		Me.fraPension2.PerformLayout()
		Me.fraNICRebate.ResumeLayout(False)
		Me.fraNICRebate.PerformLayout()
		Me.fraOther.ResumeLayout(False)
		Me.fraOther.PerformLayout()
		Me._tabMoreInfo_TabPage2.ResumeLayout(False)
		Me.fraNIC.ResumeLayout(False)
		Me.fraNIC.PerformLayout()
		Me._tabMoreInfo_TabPage3.ResumeLayout(False)
		Me._tabMoreInfo_TabPage3.PerformLayout()
		Me.Frame1.ResumeLayout(False)
		Me.Frame1.PerformLayout()
		CType(Me.lblFormLabel, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblNicFormLabel, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.txtBFNI, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.txtBandTaxRate, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.txtCFNI, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.txtTaxPaid, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.txtThisPeriod, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
	End Sub
#End Region 
End Class
