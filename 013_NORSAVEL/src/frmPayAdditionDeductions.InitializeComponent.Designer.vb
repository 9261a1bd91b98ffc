Partial Class frmPayAdditionDeductions
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.txtTotalDeductions = New System.Windows.Forms.TextBox
		Me.txtTotalPayments = New System.Windows.Forms.TextBox
		Me.cmdClose = New System.Windows.Forms.Button
		Me.cmdUndo = New System.Windows.Forms.Button
		Me.chkUmbrellaExp = New System.Windows.Forms.CheckBox
		Me.chkCISDedn = New System.Windows.Forms.CheckBox
		Me.cboCustomerCode = New System.Windows.Forms.ComboBox
		Me.cboBillingRateCode = New System.Windows.Forms.ComboBox
		Me.chkAdditionNI = New System.Windows.Forms.CheckBox
		Me.chkAdditionTax = New System.Windows.Forms.CheckBox
		Me.chkAdditionPension = New System.Windows.Forms.CheckBox
		Me.chkAdditionGrossUp = New System.Windows.Forms.CheckBox
		Me.txtAdditionRateHours = New System.Windows.Forms.TextBox
		Me.cboAdditionDescription = New System.Windows.Forms.ComboBox
		Me.txtAdditionRateFactor = New System.Windows.Forms.TextBox
		Me.txtAdditionAmount = New System.Windows.Forms.TextBox
		Me.chkAdditionHol = New System.Windows.Forms.CheckBox
		Me.chkAdditionHolCredit = New System.Windows.Forms.CheckBox
		Me.chkAdditionHours = New System.Windows.Forms.CheckBox
		Me.chkDeductionPension = New System.Windows.Forms.CheckBox
		Me.chkDeductionTax = New System.Windows.Forms.CheckBox
		Me.chkDeductionNI = New System.Windows.Forms.CheckBox
		Me.cboDeductionDescription = New System.Windows.Forms.ComboBox
		Me.txtDeductionAmount = New System.Windows.Forms.TextBox
		Me.chkDeductionBACS = New System.Windows.Forms.CheckBox
		Me.chkDeductionHol = New System.Windows.Forms.CheckBox
		Me.chkDeductionHolCredit = New System.Windows.Forms.CheckBox
		Me.txtOrderType = New System.Windows.Forms.TextBox
		Me.TxtAEOAmount = New System.Windows.Forms.TextBox
		Me.txtCFDeficit = New System.Windows.Forms.TextBox
		Me.txtCFPER = New System.Windows.Forms.TextBox
		Me.cboAddDepartment = New System.Windows.Forms.ComboBox
		Me.cboGLCodeAddition = New System.Windows.Forms.ComboBox
		Me.txtPension = New System.Windows.Forms.TextBox
		Me.txtBasicPay = New System.Windows.Forms.TextBox
		Me.txtEmployee = New System.Windows.Forms.TextBox
		Me.tabPayAdditionDeduction = New System.Windows.Forms.TabControl
		Me._tabPayAdditionDeduction_TabPage0 = New System.Windows.Forms.TabPage
		Me.fraAdditions = New System.Windows.Forms.Panel
		Me.lblAddGLCode = New System.Windows.Forms.Label
		Me.lblDeptCosting = New System.Windows.Forms.Label
		Me.txtPayandBillRef = New System.Windows.Forms.TextBox
		Me.cmdUndoAddition = New System.Windows.Forms.Button
		Me.cmdSaveAddition = New System.Windows.Forms.Button
		Me.cmdDeleteAddition = New System.Windows.Forms.Button
		Me.cmdAddNewAddition = New System.Windows.Forms.Button
		Me._fraAdditionCheckBoxUnderline_0 = New System.Windows.Forms.GroupBox
		Me.cmdCreateAddition = New System.Windows.Forms.Button
		Me.lvwAddition = New System.Windows.Forms.ListView
		Me.ilsIcons = New System.Windows.Forms.ImageList(components)
		Me.lblUmbrellaExpenses = New System.Windows.Forms.Label
		Me._lblPayandBill_2 = New System.Windows.Forms.Label
		Me._lblPayandBill_0 = New System.Windows.Forms.Label
		Me._lblPayandBill_1 = New System.Windows.Forms.Label
		Me._lblFormLabel_58 = New System.Windows.Forms.Label
		Me._lblFormLabel_57 = New System.Windows.Forms.Label
		Me._lblFormLabel_2 = New System.Windows.Forms.Label
		Me._lblFormLabel_56 = New System.Windows.Forms.Label
		Me._lblFormLabel_39 = New System.Windows.Forms.Label
		Me._lblFormLabel_37 = New System.Windows.Forms.Label
		Me._lblFormLabel_35 = New System.Windows.Forms.Label
		Me._lblFormLabel_32 = New System.Windows.Forms.Label
		Me._lblFormLabel_7 = New System.Windows.Forms.Label
		Me._lblFormLabel_11 = New System.Windows.Forms.Label
		Me._lblFormLabel_52 = New System.Windows.Forms.Label
		Me._lblFormLabel_50 = New System.Windows.Forms.Label
		Me._lblFormLabel_51 = New System.Windows.Forms.Label
		Me._lblFormLabel_10 = New System.Windows.Forms.Label
		Me._lblFormLabel_8 = New System.Windows.Forms.Label
		Me._lblFormLabel_9 = New System.Windows.Forms.Label
		Me._lblFormLabel_5 = New System.Windows.Forms.Label
		Me._lblFormLabel_4 = New System.Windows.Forms.Label
		Me._lblFormLabel_3 = New System.Windows.Forms.Label
		Me._tabPayAdditionDeduction_TabPage1 = New System.Windows.Forms.TabPage
		Me.fraDeduction = New System.Windows.Forms.Panel
		Me.cmdUndoDeduction = New System.Windows.Forms.Button
		Me.cmdSaveDeduction = New System.Windows.Forms.Button
		Me.cmdDeleteDeduction = New System.Windows.Forms.Button
		Me.cmdAddNewDeduction = New System.Windows.Forms.Button
		Me.cmdCreateDeduction = New System.Windows.Forms.Button
		Me.cmdBankDetails = New System.Windows.Forms.Button
		Me.lvwDeduction = New System.Windows.Forms.ListView
		Me._lblFormLabel_55 = New System.Windows.Forms.Label
		Me._lblFormLabel_54 = New System.Windows.Forms.Label
		Me._lblFormLabel_53 = New System.Windows.Forms.Label
		Me._lblFormLabel_19 = New System.Windows.Forms.Label
		Me._lblFormLabel_18 = New System.Windows.Forms.Label
		Me._lblFormLabel_36 = New System.Windows.Forms.Label
		Me._lblFormLabel_17 = New System.Windows.Forms.Label
		Me._lblFormLabel_16 = New System.Windows.Forms.Label
		Me._lblFormLabel_6 = New System.Windows.Forms.Label
		Me._tabPayAdditionDeduction_TabPage2 = New System.Windows.Forms.TabPage
		Me.Frame1 = New System.Windows.Forms.Panel
		Me.lvwAEO = New System.Windows.Forms.ListView
		Me._lblFormLabel_34 = New System.Windows.Forms.Label
		Me._lblFormLabel_33 = New System.Windows.Forms.Label
		Me._lblFormLabel_14 = New System.Windows.Forms.Label
		Me._lblFormLabel_13 = New System.Windows.Forms.Label
		Me._tabPayAdditionDeduction_TabPage3 = New System.Windows.Forms.TabPage
		Me.fraAbsenceRecording = New System.Windows.Forms.Panel
		Me.cmdPartnersInfo = New System.Windows.Forms.Button
		Me.fraShPPDetails = New System.Windows.Forms.GroupBox
		Me.txtAverageWeeklySharedPL = New System.Windows.Forms.TextBox
		Me.Label23 = New System.Windows.Forms.Label
		Me.fraKITDays = New System.Windows.Forms.GroupBox
		Me.txtThisPeriodSplitDays = New System.Windows.Forms.TextBox
		Me.Label4 = New System.Windows.Forms.Label
		Me.txtBFSplitDays = New System.Windows.Forms.TextBox
		Me.txtThisPeriodKITDays = New System.Windows.Forms.TextBox
		Me.Label3 = New System.Windows.Forms.Label
		Me.txtBFKITDays = New System.Windows.Forms.TextBox
		Me.fraListView = New System.Windows.Forms.Panel
		Me.cboAbsences = New System.Windows.Forms.ComboBox
		Me.txtAbsenceAmount = New System.Windows.Forms.TextBox
		Me.lvwAbsences = New System.Windows.Forms.ListView
		Me.mecEndDate = New System.Windows.Forms.MaskedTextBox
		Me.mecStartDate = New System.Windows.Forms.MaskedTextBox
		Me.lblAbsenceType = New System.Windows.Forms.Label
		Me.lblStartDate = New System.Windows.Forms.Label
		Me.lblEndDate = New System.Windows.Forms.Label
		Me.lblAbsenceAmount = New System.Windows.Forms.Label
		Me.fraSSPDays = New System.Windows.Forms.GroupBox
		Me.txtSSPTotal = New System.Windows.Forms.TextBox
		Me.cmdCalculateSSPFromDays = New System.Windows.Forms.Button
		Me.txtSSPDays = New System.Windows.Forms.TextBox
		Me._lblFormLabel_43 = New System.Windows.Forms.Label
		Me._lblFormLabel_44 = New System.Windows.Forms.Label
		Me.fraBasicAdjustment = New System.Windows.Forms.GroupBox
		Me._optBasicAdjustment_0 = New System.Windows.Forms.RadioButton
		Me._optBasicAdjustment_1 = New System.Windows.Forms.RadioButton
		Me._optBasicAdjustment_2 = New System.Windows.Forms.RadioButton
		Me.fraHolidays = New System.Windows.Forms.Panel
		Me.lblReleaseHol = New System.Windows.Forms.Label
		Me.chkReleaseHolCredits = New System.Windows.Forms.CheckBox
		Me.txtHolCreditsAdjustment = New System.Windows.Forms.TextBox
		Me.txtHolPayCreditsBalance = New System.Windows.Forms.TextBox
		Me.txtHolidayGPPer = New System.Windows.Forms.TextBox
		Me.txtHolidayTaken = New System.Windows.Forms.TextBox
		Me.txtHolPayCreditTaken = New System.Windows.Forms.TextBox
		Me.lblHolCreditsAdj = New System.Windows.Forms.Label
		Me.lblHolPayCreditsRemaining = New System.Windows.Forms.Label
		Me.lblHolidayGPPer = New System.Windows.Forms.Label
		Me.lblHolidayHoursDays = New System.Windows.Forms.Label
		Me.lblHolidayTaken = New System.Windows.Forms.Label
		Me.lblHolPayCreditTaken = New System.Windows.Forms.Label
		Me.fraTotalsForPayPeriod = New System.Windows.Forms.GroupBox
		Me.txtShPPTotal = New System.Windows.Forms.TextBox
		Me.lblShPP = New System.Windows.Forms.Label
		Me.lblASPP = New System.Windows.Forms.Label
		Me.txtASPPTotal = New System.Windows.Forms.TextBox
		Me.txtSMPTotal = New System.Windows.Forms.TextBox
		Me.txtSAPTotal = New System.Windows.Forms.TextBox
		Me.txtSPPTotal = New System.Windows.Forms.TextBox
		Me.chkEnterTotalsManually = New System.Windows.Forms.CheckBox
		Me._lblFormLabel_41 = New System.Windows.Forms.Label
		Me._lblFormLabel_40 = New System.Windows.Forms.Label
		Me._lblFormLabel_42 = New System.Windows.Forms.Label
		Me.cmdSaveAbsence = New System.Windows.Forms.Button
		Me.cmdUndoAbsence = New System.Windows.Forms.Button
		Me.cmdDeleteAbsence = New System.Windows.Forms.Button
		Me.cmdAddNewAbsence = New System.Windows.Forms.Button
		Me.fraSPPDetails = New System.Windows.Forms.GroupBox
		Me.txtAverageWeeklySPP = New System.Windows.Forms.TextBox
		Me._lblFormLabel_49 = New System.Windows.Forms.Label
		Me.fraSSPDetails = New System.Windows.Forms.GroupBox
		Me.txtAverageWeeklySSP = New System.Windows.Forms.TextBox
		Me.lblSSPRelevantPeriod = New System.Windows.Forms.Label
		Me._lblFormLabel_48 = New System.Windows.Forms.Label
		Me.fraSMPDetails = New System.Windows.Forms.GroupBox
		Me.txtAverageWeeklySMP = New System.Windows.Forms.TextBox
		Me.lblSMPQualifyingWeek = New System.Windows.Forms.Label
		Me._lblFormLabel_47 = New System.Windows.Forms.Label
		Me.fraSAPDetails = New System.Windows.Forms.GroupBox
		Me.txtAverageWeeklySAP = New System.Windows.Forms.TextBox
		Me.lblSAPQualifyingWeek = New System.Windows.Forms.Label
		Me._lblFormLabel_46 = New System.Windows.Forms.Label
		Me.fraASPPDetails = New System.Windows.Forms.GroupBox
		Me.txtAverageWeeklyASPP = New System.Windows.Forms.TextBox
		Me.Label2 = New System.Windows.Forms.Label
		Me.fraAbsenceDetails = New System.Windows.Forms.Panel
		Me.chkPRI = New System.Windows.Forms.CheckBox
		Me.chkPayable = New System.Windows.Forms.CheckBox
		Me.txtAbsenceDescription = New System.Windows.Forms.TextBox
		Me.lblAbsenceDescription = New System.Windows.Forms.Label
		Me.fraQualifyingDays = New System.Windows.Forms.Panel
		Me._chkQualifyingDays_6 = New System.Windows.Forms.CheckBox
		Me._chkQualifyingDays_5 = New System.Windows.Forms.CheckBox
		Me._chkQualifyingDays_4 = New System.Windows.Forms.CheckBox
		Me._chkQualifyingDays_3 = New System.Windows.Forms.CheckBox
		Me._chkQualifyingDays_2 = New System.Windows.Forms.CheckBox
		Me._chkQualifyingDays_1 = New System.Windows.Forms.CheckBox
		Me._chkQualifyingDays_0 = New System.Windows.Forms.CheckBox
		Me._lblQualifyingDays_6 = New System.Windows.Forms.Label
		Me._lblQualifyingDays_5 = New System.Windows.Forms.Label
		Me._lblQualifyingDays_4 = New System.Windows.Forms.Label
		Me._lblQualifyingDays_3 = New System.Windows.Forms.Label
		Me._lblQualifyingDays_2 = New System.Windows.Forms.Label
		Me._lblQualifyingDays_0 = New System.Windows.Forms.Label
		Me._lblQualifyingDays_1 = New System.Windows.Forms.Label
		Me._lblFormLabel_45 = New System.Windows.Forms.Label
		Me.fraSSP = New System.Windows.Forms.GroupBox
		Me.fraBasicPayAdjustmment = New System.Windows.Forms.Panel
		Me.txtNewBasic = New System.Windows.Forms.TextBox
		Me._lblFormLabel_12 = New System.Windows.Forms.Label
		Me.txtSSPPaid = New System.Windows.Forms.TextBox
		Me.txtQualifyingDays = New System.Windows.Forms.TextBox
		Me.txtSSPValue = New System.Windows.Forms.TextBox
		Me.chkDays = New System.Windows.Forms.CheckBox
		Me._lblFormLabel_20 = New System.Windows.Forms.Label
		Me._lblFormLabel_15 = New System.Windows.Forms.Label
		Me._tabPayAdditionDeduction_TabPage4 = New System.Windows.Forms.TabPage
		Me.fraStudentLoan = New System.Windows.Forms.GroupBox
		Me.grpPlanType = New System.Windows.Forms.GroupBox
		Me.optPlanType2 = New System.Windows.Forms.RadioButton
		Me.optPlanType1 = New System.Windows.Forms.RadioButton
		Me.Label22 = New System.Windows.Forms.Label
		Me.txtSLPreCalculated = New System.Windows.Forms.TextBox
		Me.chkSLCalc = New System.Windows.Forms.CheckBox
		Me.cmdUndoStudentLoan = New System.Windows.Forms.Button
		Me.cmdSaveStudentLoan = New System.Windows.Forms.Button
		Me._lblFormLabel_26 = New System.Windows.Forms.Label
		Me._lblFormLabel_25 = New System.Windows.Forms.Label
		Me._tabPayAdditionDeduction_TabPage5 = New System.Windows.Forms.TabPage
		Me.cmdUndoPension = New System.Windows.Forms.Button
		Me.cmdSavePension = New System.Windows.Forms.Button
		Me.fraAdditionalPensioonFund = New System.Windows.Forms.GroupBox
		Me._cboFundName_1 = New System.Windows.Forms.ComboBox
		Me._txtSchemeReference_1 = New System.Windows.Forms.TextBox
		Me._cboSchemeType_1 = New System.Windows.Forms.ComboBox
		Me._chkEmployeePercentage_1 = New System.Windows.Forms.CheckBox
		Me._txtEmployeeValue_1 = New System.Windows.Forms.TextBox
		Me._chkEmployerPercentage_1 = New System.Windows.Forms.CheckBox
		Me._txtEmployerValue_1 = New System.Windows.Forms.TextBox
		Me._lblFormLabel_68 = New System.Windows.Forms.Label
		Me._lblFormLabel_69 = New System.Windows.Forms.Label
		Me._lblFormLabel_70 = New System.Windows.Forms.Label
		Me._lblFormLabel_71 = New System.Windows.Forms.Label
		Me._lblFormLabel_72 = New System.Windows.Forms.Label
		Me.fraMainPensionFund = New System.Windows.Forms.GroupBox
		Me._cboFundName_0 = New System.Windows.Forms.ComboBox
		Me._txtSchemeReference_0 = New System.Windows.Forms.TextBox
		Me._cboSchemeType_0 = New System.Windows.Forms.ComboBox
		Me._chkEmployeePercentage_0 = New System.Windows.Forms.CheckBox
		Me._txtEmployeeValue_0 = New System.Windows.Forms.TextBox
		Me._chkEmployerPercentage_0 = New System.Windows.Forms.CheckBox
		Me._txtEmployerValue_0 = New System.Windows.Forms.TextBox
		Me.chkLimits = New System.Windows.Forms.CheckBox
		Me.chkErPaysEe = New System.Windows.Forms.CheckBox
		Me._lblFormLabel_63 = New System.Windows.Forms.Label
		Me._lblFormLabel_64 = New System.Windows.Forms.Label
		Me._lblFormLabel_65 = New System.Windows.Forms.Label
		Me._lblFormLabel_66 = New System.Windows.Forms.Label
		Me._lblFormLabel_67 = New System.Windows.Forms.Label
		Me.fraPay = New System.Windows.Forms.Panel
		Me.txtSMPAmount = New System.Windows.Forms.TextBox
		Me.cmdSavePay = New System.Windows.Forms.Button
		Me.cmdUndoPay = New System.Windows.Forms.Button
		Me.txtSAPAmount = New System.Windows.Forms.TextBox
		Me.txtSPPAmount = New System.Windows.Forms.TextBox
		Me._lblFormLabel_27 = New System.Windows.Forms.Label
		Me.lblSAP = New System.Windows.Forms.Label
		Me.lblSPP = New System.Windows.Forms.Label
		Me.tabAEPension = New System.Windows.Forms.TabPage
		Me.cmdSaveAEPension = New System.Windows.Forms.Button
		Me.cmdUndoAePension = New System.Windows.Forms.Button
		Me.fraAEPension = New System.Windows.Forms.GroupBox
		Me.chkSalaryExchange = New System.Windows.Forms.CheckBox
		Me.grpAEPension = New System.Windows.Forms.GroupBox
		Me.chkERNISavingIncluded = New System.Windows.Forms.CheckBox
		Me.Label18 = New System.Windows.Forms.Label
		Me.txtEmployeeAVCValue = New System.Windows.Forms.TextBox
		Me.chkEeAVCPercentage = New System.Windows.Forms.CheckBox
		Me.Label24 = New System.Windows.Forms.Label
		Me.chkAEEmployeePercentage = New System.Windows.Forms.CheckBox
		Me.txtAEEmployeeValue = New System.Windows.Forms.TextBox
		Me.chkAEEmployerPercentage = New System.Windows.Forms.CheckBox
		Me.txtAEEmployerValue = New System.Windows.Forms.TextBox
		Me.Label19 = New System.Windows.Forms.Label
		Me.Label20 = New System.Windows.Forms.Label
		Me.cboAEFundName = New System.Windows.Forms.ComboBox
		Me.txtAESchemeReference = New System.Windows.Forms.TextBox
		Me.Label17 = New System.Windows.Forms.Label
		Me.Label21 = New System.Windows.Forms.Label
		Me._lblFormLabel_31 = New System.Windows.Forms.Label
		Me._lblFormLabel_30 = New System.Windows.Forms.Label
		Me._lblFormLabel_29 = New System.Windows.Forms.Label
		Me._lblFormLabel_1 = New System.Windows.Forms.Label
		Me._lblFormLabel_0 = New System.Windows.Forms.Label
		Me.cboFundName = New Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray(components)
		Me.cboSchemeType = New Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray(components)
		Me.chkEmployeePercentage = New Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray(components)
		Me.chkEmployerPercentage = New Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray(components)
		Me.chkQualifyingDays = New Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray(components)
		Me.fraAdditionCheckBoxUnderline = New Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray(components)
		Me.lblFormLabel = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(components)
		Me.lblPayandBill = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(components)
		Me.lblQualifyingDays = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(components)
		Me.optBasicAdjustment = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(components)
		Me.txtEmployeeValue = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(components)
		Me.txtEmployerValue = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(components)
		Me.txtSchemeReference = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(components)
		Me.Button1 = New System.Windows.Forms.Button
		Me.Button2 = New System.Windows.Forms.Button
		Me.GroupBox1 = New System.Windows.Forms.GroupBox
		Me.ComboBox1 = New System.Windows.Forms.ComboBox
		Me.TextBox1 = New System.Windows.Forms.TextBox
		Me.ComboBox2 = New System.Windows.Forms.ComboBox
		Me.CheckBox1 = New System.Windows.Forms.CheckBox
		Me.TextBox2 = New System.Windows.Forms.TextBox
		Me.CheckBox2 = New System.Windows.Forms.CheckBox
		Me.TextBox3 = New System.Windows.Forms.TextBox
		Me.Label1 = New System.Windows.Forms.Label
		Me.Label5 = New System.Windows.Forms.Label
		Me.Label6 = New System.Windows.Forms.Label
		Me.Label7 = New System.Windows.Forms.Label
		Me.Label8 = New System.Windows.Forms.Label
		Me.GroupBox2 = New System.Windows.Forms.GroupBox
		Me.ComboBox3 = New System.Windows.Forms.ComboBox
		Me.TextBox4 = New System.Windows.Forms.TextBox
		Me.ComboBox4 = New System.Windows.Forms.ComboBox
		Me.CheckBox3 = New System.Windows.Forms.CheckBox
		Me.TextBox5 = New System.Windows.Forms.TextBox
		Me.CheckBox4 = New System.Windows.Forms.CheckBox
		Me.TextBox6 = New System.Windows.Forms.TextBox
		Me.CheckBox5 = New System.Windows.Forms.CheckBox
		Me.CheckBox6 = New System.Windows.Forms.CheckBox
		Me.Label9 = New System.Windows.Forms.Label
		Me.Label10 = New System.Windows.Forms.Label
		Me.Label11 = New System.Windows.Forms.Label
		Me.Label12 = New System.Windows.Forms.Label
		Me.Label13 = New System.Windows.Forms.Label
		Me.Panel1 = New System.Windows.Forms.Panel
		Me.TextBox7 = New System.Windows.Forms.TextBox
		Me.Button3 = New System.Windows.Forms.Button
		Me.Button4 = New System.Windows.Forms.Button
		Me.TextBox8 = New System.Windows.Forms.TextBox
		Me.TextBox9 = New System.Windows.Forms.TextBox
		Me.Label14 = New System.Windows.Forms.Label
		Me.Label15 = New System.Windows.Forms.Label
		Me.Label16 = New System.Windows.Forms.Label
		Me.tabPayAdditionDeduction.SuspendLayout()
		Me._tabPayAdditionDeduction_TabPage0.SuspendLayout()
		Me.fraAdditions.SuspendLayout()
		Me._tabPayAdditionDeduction_TabPage1.SuspendLayout()
		Me.fraDeduction.SuspendLayout()
		Me._tabPayAdditionDeduction_TabPage2.SuspendLayout()
		Me.Frame1.SuspendLayout()
		Me._tabPayAdditionDeduction_TabPage3.SuspendLayout()
		Me.fraAbsenceRecording.SuspendLayout()
		Me.fraShPPDetails.SuspendLayout()
		Me.fraKITDays.SuspendLayout()
		Me.fraListView.SuspendLayout()
		Me.fraSSPDays.SuspendLayout()
		Me.fraBasicAdjustment.SuspendLayout()
		Me.fraHolidays.SuspendLayout()
		Me.fraTotalsForPayPeriod.SuspendLayout()
		Me.fraSPPDetails.SuspendLayout()
		Me.fraSSPDetails.SuspendLayout()
		Me.fraSMPDetails.SuspendLayout()
		Me.fraSAPDetails.SuspendLayout()
		Me.fraASPPDetails.SuspendLayout()
		Me.fraAbsenceDetails.SuspendLayout()
		Me.fraQualifyingDays.SuspendLayout()
		Me.fraSSP.SuspendLayout()
		Me.fraBasicPayAdjustmment.SuspendLayout()
		Me._tabPayAdditionDeduction_TabPage4.SuspendLayout()
		Me.fraStudentLoan.SuspendLayout()
		Me.grpPlanType.SuspendLayout()
		Me._tabPayAdditionDeduction_TabPage5.SuspendLayout()
		Me.fraAdditionalPensioonFund.SuspendLayout()
		Me.fraMainPensionFund.SuspendLayout()
		Me.fraPay.SuspendLayout()
		Me.tabAEPension.SuspendLayout()
		Me.fraAEPension.SuspendLayout()
		Me.grpAEPension.SuspendLayout()
		CType(Me.cboFundName, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.cboSchemeType, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.chkEmployeePercentage, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.chkEmployerPercentage, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.chkQualifyingDays, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.fraAdditionCheckBoxUnderline, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lblFormLabel, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lblPayandBill, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lblQualifyingDays, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.optBasicAdjustment, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.txtEmployeeValue, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.txtEmployerValue, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.txtSchemeReference, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.GroupBox1.SuspendLayout()
		Me.GroupBox2.SuspendLayout()
		Me.Panel1.SuspendLayout()
		Me.SuspendLayout()
		'
		'txtTotalDeductions
		'
		Me.txtTotalDeductions.AcceptsReturn = True
		Me.txtTotalDeductions.BackColor = System.Drawing.SystemColors.Window
		Me.txtTotalDeductions.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtTotalDeductions.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtTotalDeductions.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtTotalDeductions.Location = New System.Drawing.Point(193, 485)
		Me.txtTotalDeductions.MaxLength = 20
		Me.txtTotalDeductions.Name = "txtTotalDeductions"
		Me.txtTotalDeductions.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtTotalDeductions.Size = New System.Drawing.Size(135, 20)
		Me.txtTotalDeductions.TabIndex = 75
		Me.txtTotalDeductions.TabStop = False
		Me.txtTotalDeductions.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.ToolTip1.SetToolTip(Me.txtTotalDeductions, "Deduction Amount")
		'
		'txtTotalPayments
		'
		Me.txtTotalPayments.AcceptsReturn = True
		Me.txtTotalPayments.BackColor = System.Drawing.SystemColors.Window
		Me.txtTotalPayments.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtTotalPayments.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtTotalPayments.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtTotalPayments.Location = New System.Drawing.Point(33, 485)
		Me.txtTotalPayments.MaxLength = 20
		Me.txtTotalPayments.Name = "txtTotalPayments"
		Me.txtTotalPayments.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtTotalPayments.Size = New System.Drawing.Size(135, 20)
		Me.txtTotalPayments.TabIndex = 74
		Me.txtTotalPayments.TabStop = False
		Me.txtTotalPayments.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.ToolTip1.SetToolTip(Me.txtTotalPayments, "Addition Amount")
		'
		'cmdClose
		'
		Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
		Me.cmdClose.CausesValidation = False
		Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdClose.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdClose.Location = New System.Drawing.Point(710, 471)
		Me.cmdClose.Name = "cmdClose"
		Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdClose.Size = New System.Drawing.Size(mlng_FEMALE_RETIRING_AGE, 33)
		Me.cmdClose.TabIndex = 201
		Me.cmdClose.Text = "C&lose"
		Me.ToolTip1.SetToolTip(Me.cmdClose, "Close the form")
		Me.cmdClose.UseVisualStyleBackColor = False
		'
		'cmdUndo
		'
		Me.cmdUndo.BackColor = System.Drawing.SystemColors.Control
		Me.cmdUndo.CausesValidation = False
		Me.cmdUndo.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdUndo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdUndo.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdUndo.Location = New System.Drawing.Point(641, 471)
		Me.cmdUndo.Name = "cmdUndo"
		Me.cmdUndo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdUndo.Size = New System.Drawing.Size(mlng_FEMALE_RETIRING_AGE, 33)
		Me.cmdUndo.TabIndex = 200
		Me.cmdUndo.Text = "&Undo"
		Me.ToolTip1.SetToolTip(Me.cmdUndo, "Undo all changes since the last save")
		Me.cmdUndo.UseVisualStyleBackColor = False
		'
		'chkUmbrellaExp
		'
		Me.chkUmbrellaExp.BackColor = System.Drawing.SystemColors.InactiveBorder
		Me.chkUmbrellaExp.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkUmbrellaExp.Enabled = False
		Me.chkUmbrellaExp.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkUmbrellaExp.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkUmbrellaExp.Location = New System.Drawing.Point(328, 312)
		Me.chkUmbrellaExp.Name = "chkUmbrellaExp"
		Me.chkUmbrellaExp.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkUmbrellaExp.Size = New System.Drawing.Size(13, 13)
		Me.chkUmbrellaExp.TabIndex = 233
		Me.ToolTip1.SetToolTip(Me.chkUmbrellaExp, "CIS Material")
		Me.chkUmbrellaExp.UseVisualStyleBackColor = False
		'
		'chkCISDedn
		'
		Me.chkCISDedn.BackColor = System.Drawing.SystemColors.Control
		Me.chkCISDedn.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkCISDedn.Enabled = False
		Me.chkCISDedn.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkCISDedn.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkCISDedn.Location = New System.Drawing.Point(328, 294)
		Me.chkCISDedn.Name = "chkCISDedn"
		Me.chkCISDedn.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkCISDedn.Size = New System.Drawing.Size(13, 13)
		Me.chkCISDedn.TabIndex = 9
		Me.ToolTip1.SetToolTip(Me.chkCISDedn, "CIS Material")
		Me.chkCISDedn.UseVisualStyleBackColor = False
		'
		'cboCustomerCode
		'
		Me.cboCustomerCode.BackColor = System.Drawing.SystemColors.Window
		Me.cboCustomerCode.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboCustomerCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboCustomerCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboCustomerCode.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboCustomerCode.Location = New System.Drawing.Point(584, 296)
		Me.cboCustomerCode.Name = "cboCustomerCode"
		Me.cboCustomerCode.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboCustomerCode.Size = New System.Drawing.Size(92, 21)
		Me.cboCustomerCode.TabIndex = 13
		Me.ToolTip1.SetToolTip(Me.cboCustomerCode, "Customer Code")
		'
		'cboBillingRateCode
		'
		Me.cboBillingRateCode.BackColor = System.Drawing.SystemColors.Window
		Me.cboBillingRateCode.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboBillingRateCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboBillingRateCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboBillingRateCode.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboBillingRateCode.Location = New System.Drawing.Point(672, 296)
		Me.cboBillingRateCode.Name = "cboBillingRateCode"
		Me.cboBillingRateCode.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboBillingRateCode.Size = New System.Drawing.Size(88, 21)
		Me.cboBillingRateCode.TabIndex = 14
		Me.ToolTip1.SetToolTip(Me.cboBillingRateCode, "Billing Rate")
		'
		'chkAdditionNI
		'
		Me.chkAdditionNI.BackColor = System.Drawing.SystemColors.Control
		Me.chkAdditionNI.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkAdditionNI.Enabled = False
		Me.chkAdditionNI.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkAdditionNI.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkAdditionNI.Location = New System.Drawing.Point(215, 294)
		Me.chkAdditionNI.Name = "chkAdditionNI"
		Me.chkAdditionNI.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkAdditionNI.Size = New System.Drawing.Size(13, 13)
		Me.chkAdditionNI.TabIndex = 3
		Me.ToolTip1.SetToolTip(Me.chkAdditionNI, "Addition subject to NI")
		Me.chkAdditionNI.UseVisualStyleBackColor = False
		'
		'chkAdditionTax
		'
		Me.chkAdditionTax.BackColor = System.Drawing.SystemColors.Control
		Me.chkAdditionTax.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkAdditionTax.Enabled = False
		Me.chkAdditionTax.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkAdditionTax.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkAdditionTax.Location = New System.Drawing.Point(196, 294)
		Me.chkAdditionTax.Name = "chkAdditionTax"
		Me.chkAdditionTax.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkAdditionTax.Size = New System.Drawing.Size(13, 13)
		Me.chkAdditionTax.TabIndex = 2
		Me.ToolTip1.SetToolTip(Me.chkAdditionTax, "Addition subject to Tax")
		Me.chkAdditionTax.UseVisualStyleBackColor = False
		'
		'chkAdditionPension
		'
		Me.chkAdditionPension.BackColor = System.Drawing.SystemColors.Control
		Me.chkAdditionPension.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkAdditionPension.Enabled = False
		Me.chkAdditionPension.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkAdditionPension.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkAdditionPension.Location = New System.Drawing.Point(234, 294)
		Me.chkAdditionPension.Name = "chkAdditionPension"
		Me.chkAdditionPension.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkAdditionPension.Size = New System.Drawing.Size(13, 13)
		Me.chkAdditionPension.TabIndex = 4
		Me.ToolTip1.SetToolTip(Me.chkAdditionPension, "Addition subject to Pension")
		Me.chkAdditionPension.UseVisualStyleBackColor = False
		'
		'chkAdditionGrossUp
		'
		Me.chkAdditionGrossUp.BackColor = System.Drawing.SystemColors.Control
		Me.chkAdditionGrossUp.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkAdditionGrossUp.Enabled = False
		Me.chkAdditionGrossUp.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkAdditionGrossUp.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkAdditionGrossUp.Location = New System.Drawing.Point(253, 294)
		Me.chkAdditionGrossUp.Name = "chkAdditionGrossUp"
		Me.chkAdditionGrossUp.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkAdditionGrossUp.Size = New System.Drawing.Size(13, 13)
		Me.chkAdditionGrossUp.TabIndex = 5
		Me.ToolTip1.SetToolTip(Me.chkAdditionGrossUp, "Gross up")
		Me.chkAdditionGrossUp.UseVisualStyleBackColor = False
		'
		'txtAdditionRateHours
		'
		Me.txtAdditionRateHours.AcceptsReturn = True
		Me.txtAdditionRateHours.BackColor = System.Drawing.SystemColors.InactiveBorder
		Me.txtAdditionRateHours.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtAdditionRateHours.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtAdditionRateHours.ForeColor = System.Drawing.SystemColors.ControlText
		Me.txtAdditionRateHours.Location = New System.Drawing.Point(352, 296)
		Me.txtAdditionRateHours.MaxLength = 20
		Me.txtAdditionRateHours.Name = "txtAdditionRateHours"
		Me.txtAdditionRateHours.ReadOnly = True
		Me.txtAdditionRateHours.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtAdditionRateHours.Size = New System.Drawing.Size(89, 20)
		Me.txtAdditionRateHours.TabIndex = 10
		Me.txtAdditionRateHours.TabStop = False
		Me.txtAdditionRateHours.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.ToolTip1.SetToolTip(Me.txtAdditionRateHours, "Rate")
		'
		'cboAdditionDescription
		'
		Me.cboAdditionDescription.BackColor = System.Drawing.SystemColors.Window
		Me.cboAdditionDescription.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboAdditionDescription.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboAdditionDescription.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboAdditionDescription.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboAdditionDescription.Location = New System.Drawing.Point(8, 296)
		Me.cboAdditionDescription.Name = "cboAdditionDescription"
		Me.cboAdditionDescription.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboAdditionDescription.Size = New System.Drawing.Size(184, 21)
		Me.cboAdditionDescription.TabIndex = 1
		Me.ToolTip1.SetToolTip(Me.cboAdditionDescription, "Addition Description")
		'
		'txtAdditionRateFactor
		'
		Me.txtAdditionRateFactor.AcceptsReturn = True
		Me.txtAdditionRateFactor.BackColor = System.Drawing.SystemColors.InactiveBorder
		Me.txtAdditionRateFactor.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtAdditionRateFactor.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtAdditionRateFactor.ForeColor = System.Drawing.SystemColors.ControlText
		Me.txtAdditionRateFactor.Location = New System.Drawing.Point(448, 296)
		Me.txtAdditionRateFactor.MaxLength = 7
		Me.txtAdditionRateFactor.Name = "txtAdditionRateFactor"
		Me.txtAdditionRateFactor.ReadOnly = True
		Me.txtAdditionRateFactor.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtAdditionRateFactor.Size = New System.Drawing.Size(51, 20)
		Me.txtAdditionRateFactor.TabIndex = 11
		Me.txtAdditionRateFactor.TabStop = False
		Me.txtAdditionRateFactor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.ToolTip1.SetToolTip(Me.txtAdditionRateFactor, "Rate Factor")
		'
		'txtAdditionAmount
		'
		Me.txtAdditionAmount.AcceptsReturn = True
		Me.txtAdditionAmount.BackColor = System.Drawing.SystemColors.Window
		Me.txtAdditionAmount.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtAdditionAmount.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtAdditionAmount.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtAdditionAmount.Location = New System.Drawing.Point(504, 296)
		Me.txtAdditionAmount.MaxLength = 20
		Me.txtAdditionAmount.Name = "txtAdditionAmount"
		Me.txtAdditionAmount.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtAdditionAmount.Size = New System.Drawing.Size(75, 20)
		Me.txtAdditionAmount.TabIndex = 12
		Me.txtAdditionAmount.Text = "100000000.00"
		Me.txtAdditionAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.ToolTip1.SetToolTip(Me.txtAdditionAmount, "Addition Amount or Hours")
		'
		'chkAdditionHol
		'
		Me.chkAdditionHol.BackColor = System.Drawing.SystemColors.Control
		Me.chkAdditionHol.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkAdditionHol.Enabled = False
		Me.chkAdditionHol.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkAdditionHol.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkAdditionHol.Location = New System.Drawing.Point(290, 294)
		Me.chkAdditionHol.Name = "chkAdditionHol"
		Me.chkAdditionHol.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkAdditionHol.Size = New System.Drawing.Size(13, 13)
		Me.chkAdditionHol.TabIndex = 7
		Me.ToolTip1.SetToolTip(Me.chkAdditionHol, "Addition is multiplied by number of weeks being paid")
		Me.chkAdditionHol.UseVisualStyleBackColor = False
		'
		'chkAdditionHolCredit
		'
		Me.chkAdditionHolCredit.BackColor = System.Drawing.SystemColors.Control
		Me.chkAdditionHolCredit.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkAdditionHolCredit.Enabled = False
		Me.chkAdditionHolCredit.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkAdditionHolCredit.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkAdditionHolCredit.Location = New System.Drawing.Point(309, 294)
		Me.chkAdditionHolCredit.Name = "chkAdditionHolCredit"
		Me.chkAdditionHolCredit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkAdditionHolCredit.Size = New System.Drawing.Size(13, 13)
		Me.chkAdditionHolCredit.TabIndex = 8
		Me.ToolTip1.SetToolTip(Me.chkAdditionHolCredit, "Addition is included in hiliday credit calculations")
		Me.chkAdditionHolCredit.UseVisualStyleBackColor = False
		'
		'chkAdditionHours
		'
		Me.chkAdditionHours.BackColor = System.Drawing.SystemColors.Control
		Me.chkAdditionHours.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkAdditionHours.Enabled = False
		Me.chkAdditionHours.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkAdditionHours.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkAdditionHours.Location = New System.Drawing.Point(272, 294)
		Me.chkAdditionHours.Name = "chkAdditionHours"
		Me.chkAdditionHours.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkAdditionHours.Size = New System.Drawing.Size(13, 13)
		Me.chkAdditionHours.TabIndex = 6
		Me.ToolTip1.SetToolTip(Me.chkAdditionHours, "Addition is number of hours")
		Me.chkAdditionHours.UseVisualStyleBackColor = False
		'
		'chkDeductionPension
		'
		Me.chkDeductionPension.BackColor = System.Drawing.SystemColors.Control
		Me.chkDeductionPension.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkDeductionPension.Enabled = False
		Me.chkDeductionPension.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkDeductionPension.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkDeductionPension.Location = New System.Drawing.Point(239, 294)
		Me.chkDeductionPension.Name = "chkDeductionPension"
		Me.chkDeductionPension.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkDeductionPension.Size = New System.Drawing.Size(13, 13)
		Me.chkDeductionPension.TabIndex = 24
		Me.ToolTip1.SetToolTip(Me.chkDeductionPension, "Deduction allowable for Pension")
		Me.chkDeductionPension.UseVisualStyleBackColor = False
		'
		'chkDeductionTax
		'
		Me.chkDeductionTax.BackColor = System.Drawing.SystemColors.Control
		Me.chkDeductionTax.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkDeductionTax.Enabled = False
		Me.chkDeductionTax.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkDeductionTax.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkDeductionTax.Location = New System.Drawing.Point(204, 294)
		Me.chkDeductionTax.Name = "chkDeductionTax"
		Me.chkDeductionTax.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkDeductionTax.Size = New System.Drawing.Size(13, 13)
		Me.chkDeductionTax.TabIndex = 22
		Me.ToolTip1.SetToolTip(Me.chkDeductionTax, "Deduction allowable for Tax")
		Me.chkDeductionTax.UseVisualStyleBackColor = False
		'
		'chkDeductionNI
		'
		Me.chkDeductionNI.BackColor = System.Drawing.SystemColors.Control
		Me.chkDeductionNI.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkDeductionNI.Enabled = False
		Me.chkDeductionNI.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkDeductionNI.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkDeductionNI.Location = New System.Drawing.Point(222, 294)
		Me.chkDeductionNI.Name = "chkDeductionNI"
		Me.chkDeductionNI.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkDeductionNI.Size = New System.Drawing.Size(13, 13)
		Me.chkDeductionNI.TabIndex = 23
		Me.ToolTip1.SetToolTip(Me.chkDeductionNI, "Deduction allowable for NI")
		Me.chkDeductionNI.UseVisualStyleBackColor = False
		'
		'cboDeductionDescription
		'
		Me.cboDeductionDescription.BackColor = System.Drawing.SystemColors.Window
		Me.cboDeductionDescription.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboDeductionDescription.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboDeductionDescription.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboDeductionDescription.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboDeductionDescription.Location = New System.Drawing.Point(16, 296)
		Me.cboDeductionDescription.Name = "cboDeductionDescription"
		Me.cboDeductionDescription.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboDeductionDescription.Size = New System.Drawing.Size(184, 21)
		Me.cboDeductionDescription.TabIndex = 21
		Me.ToolTip1.SetToolTip(Me.cboDeductionDescription, "Deduction Description")
		'
		'txtDeductionAmount
		'
		Me.txtDeductionAmount.AcceptsReturn = True
		Me.txtDeductionAmount.BackColor = System.Drawing.SystemColors.Window
		Me.txtDeductionAmount.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtDeductionAmount.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtDeductionAmount.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtDeductionAmount.Location = New System.Drawing.Point(299, 296)
		Me.txtDeductionAmount.MaxLength = 20
		Me.txtDeductionAmount.Name = "txtDeductionAmount"
		Me.txtDeductionAmount.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtDeductionAmount.Size = New System.Drawing.Size(175, 20)
		Me.txtDeductionAmount.TabIndex = 27
		Me.txtDeductionAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.ToolTip1.SetToolTip(Me.txtDeductionAmount, "Deduction Amount")
		'
		'chkDeductionBACS
		'
		Me.chkDeductionBACS.BackColor = System.Drawing.SystemColors.Control
		Me.chkDeductionBACS.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkDeductionBACS.Enabled = False
		Me.chkDeductionBACS.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkDeductionBACS.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkDeductionBACS.Location = New System.Drawing.Point(480, 294)
		Me.chkDeductionBACS.Name = "chkDeductionBACS"
		Me.chkDeductionBACS.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkDeductionBACS.Size = New System.Drawing.Size(13, 13)
		Me.chkDeductionBACS.TabIndex = 28
		Me.ToolTip1.SetToolTip(Me.chkDeductionBACS, "Deduction allowable for Pension")
		Me.chkDeductionBACS.UseVisualStyleBackColor = False
		'
		'chkDeductionHol
		'
		Me.chkDeductionHol.BackColor = System.Drawing.SystemColors.Control
		Me.chkDeductionHol.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkDeductionHol.Enabled = False
		Me.chkDeductionHol.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkDeductionHol.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkDeductionHol.Location = New System.Drawing.Point(256, 294)
		Me.chkDeductionHol.Name = "chkDeductionHol"
		Me.chkDeductionHol.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkDeductionHol.Size = New System.Drawing.Size(13, 13)
		Me.chkDeductionHol.TabIndex = 25
		Me.ToolTip1.SetToolTip(Me.chkDeductionHol, "Deduction allowable for Pension")
		Me.chkDeductionHol.UseVisualStyleBackColor = False
		'
		'chkDeductionHolCredit
		'
		Me.chkDeductionHolCredit.BackColor = System.Drawing.SystemColors.Control
		Me.chkDeductionHolCredit.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkDeductionHolCredit.Enabled = False
		Me.chkDeductionHolCredit.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkDeductionHolCredit.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkDeductionHolCredit.Location = New System.Drawing.Point(272, 294)
		Me.chkDeductionHolCredit.Name = "chkDeductionHolCredit"
		Me.chkDeductionHolCredit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkDeductionHolCredit.Size = New System.Drawing.Size(13, 13)
		Me.chkDeductionHolCredit.TabIndex = 26
		Me.ToolTip1.SetToolTip(Me.chkDeductionHolCredit, "Deduction allowable for Pension")
		Me.chkDeductionHolCredit.UseVisualStyleBackColor = False
		'
		'txtOrderType
		'
		Me.txtOrderType.AcceptsReturn = True
		Me.txtOrderType.BackColor = System.Drawing.SystemColors.Window
		Me.txtOrderType.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtOrderType.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtOrderType.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtOrderType.Location = New System.Drawing.Point(10, 296)
		Me.txtOrderType.MaxLength = 100
		Me.txtOrderType.Name = "txtOrderType"
		Me.txtOrderType.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtOrderType.Size = New System.Drawing.Size(250, 20)
		Me.txtOrderType.TabIndex = 30
		Me.ToolTip1.SetToolTip(Me.txtOrderType, "Order Type")
		'
		'TxtAEOAmount
		'
		Me.TxtAEOAmount.AcceptsReturn = True
		Me.TxtAEOAmount.BackColor = System.Drawing.SystemColors.Window
		Me.TxtAEOAmount.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtAEOAmount.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TxtAEOAmount.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtAEOAmount.Location = New System.Drawing.Point(260, 296)
		Me.TxtAEOAmount.MaxLength = 20
		Me.TxtAEOAmount.Name = "TxtAEOAmount"
		Me.TxtAEOAmount.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtAEOAmount.Size = New System.Drawing.Size(130, 20)
		Me.TxtAEOAmount.TabIndex = 31
		Me.TxtAEOAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.ToolTip1.SetToolTip(Me.TxtAEOAmount, "AEO Amount")
		'
		'txtCFDeficit
		'
		Me.txtCFDeficit.AcceptsReturn = True
		Me.txtCFDeficit.BackColor = System.Drawing.SystemColors.Window
		Me.txtCFDeficit.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtCFDeficit.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtCFDeficit.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtCFDeficit.Location = New System.Drawing.Point(392, 296)
		Me.txtCFDeficit.MaxLength = 20
		Me.txtCFDeficit.Name = "txtCFDeficit"
		Me.txtCFDeficit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtCFDeficit.Size = New System.Drawing.Size(130, 20)
		Me.txtCFDeficit.TabIndex = 32
		Me.txtCFDeficit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.ToolTip1.SetToolTip(Me.txtCFDeficit, "AEO Amount")
		'
		'txtCFPER
		'
		Me.txtCFPER.AcceptsReturn = True
		Me.txtCFPER.BackColor = System.Drawing.SystemColors.Window
		Me.txtCFPER.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtCFPER.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtCFPER.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtCFPER.Location = New System.Drawing.Point(523, 296)
		Me.txtCFPER.MaxLength = 20
		Me.txtCFPER.Name = "txtCFPER"
		Me.txtCFPER.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtCFPER.Size = New System.Drawing.Size(130, 20)
		Me.txtCFPER.TabIndex = 33
		Me.txtCFPER.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.ToolTip1.SetToolTip(Me.txtCFPER, "AEO Amount")
		'
		'cboAddDepartment
		'
		Me.cboAddDepartment.BackColor = System.Drawing.SystemColors.Window
		Me.cboAddDepartment.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboAddDepartment.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboAddDepartment.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboAddDepartment.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboAddDepartment.Location = New System.Drawing.Point(584, 296)
		Me.cboAddDepartment.Name = "cboAddDepartment"
		Me.cboAddDepartment.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboAddDepartment.Size = New System.Drawing.Size(104, 22)
		Me.cboAddDepartment.TabIndex = 1785
		Me.ToolTip1.SetToolTip(Me.cboAddDepartment, "Department Costing")
		'
		'cboGLCodeAddition
		'
		Me.cboGLCodeAddition.BackColor = System.Drawing.SystemColors.Window
		Me.cboGLCodeAddition.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboGLCodeAddition.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboGLCodeAddition.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboGLCodeAddition.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboGLCodeAddition.Location = New System.Drawing.Point(691, 295)
		Me.cboGLCodeAddition.Name = "cboGLCodeAddition"
		Me.cboGLCodeAddition.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.InitializeComponentPart2()
		Me.InitializeComponentPart3()
		Me.InitializeComponentPart4()
		Me.InitializeComponentPart5()
		Me.InitializeComponentPart6()
	End Sub
#End Region
End Class
