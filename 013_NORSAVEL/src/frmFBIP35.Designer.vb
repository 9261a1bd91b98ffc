Partial Class frmFBIP35
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFBIP35))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.chkTestInLive = New System.Windows.Forms.CheckBox
        Me.cmdScheduleSubmission = New System.Windows.Forms.Button
        Me.cmdPrint = New System.Windows.Forms.Button
        Me.cmdVSIPS = New System.Windows.Forms.Button
        Me.lstCompany = New System.Windows.Forms.ListBox
        Me.txtDescription = New System.Windows.Forms.TextBox
        Me.cboSection = New System.Windows.Forms.ComboBox
        Me.cmdSave = New System.Windows.Forms.Button
        Me.cmdFilePreview = New System.Windows.Forms.Button
        Me.cmdTPVS = New System.Windows.Forms.Button
        Me.cmdTransmit = New System.Windows.Forms.Button
        Me.cmdClose = New System.Windows.Forms.Button
        Me.lblEmployeeCount = New System.Windows.Forms.Label
        Me.fraCompany = New System.Windows.Forms.GroupBox
        Me.fraSection = New System.Windows.Forms.GroupBox
        Me.txtUniqueID = New System.Windows.Forms.TextBox
        Me.txtEmployeeCount = New System.Windows.Forms.TextBox
        Me.tabP35 = New System.Windows.Forms.TabControl
        Me._tabP35_TabPage0 = New System.Windows.Forms.TabPage
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lblTaxYear1 = New System.Windows.Forms.Label
        Me.fraNoParts = New System.Windows.Forms.GroupBox
        Me.txtNoParts = New System.Windows.Forms.TextBox
        Me.Label43 = New System.Windows.Forms.Label
        Me.lblNoParts = New System.Windows.Forms.Label
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me._optP14Enclosed_0 = New System.Windows.Forms.RadioButton
        Me._optP14Enclosed_1 = New System.Windows.Forms.RadioButton
        Me.lblP14 = New System.Windows.Forms.Label
        Me.Frame8 = New System.Windows.Forms.GroupBox
        Me._optP11D_0 = New System.Windows.Forms.RadioButton
        Me._optP11D_1 = New System.Windows.Forms.RadioButton
        Me.Label57 = New System.Windows.Forms.Label
        Me.Frame6 = New System.Windows.Forms.GroupBox
        Me._optP38ADue_0 = New System.Windows.Forms.RadioButton
        Me._optP38ADue_1 = New System.Windows.Forms.RadioButton
        Me.Label58 = New System.Windows.Forms.Label
        Me._tabP35_TabPage1 = New System.Windows.Forms.TabPage
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.lblTaxYear2 = New System.Windows.Forms.Label
        Me.Frame7 = New System.Windows.Forms.GroupBox
        Me._optExpensesorBenefits_1 = New System.Windows.Forms.RadioButton
        Me._optExpensesorBenefits_0 = New System.Windows.Forms.RadioButton
        Me._Label5_0 = New System.Windows.Forms.Label
        Me.Frame5 = New System.Windows.Forms.GroupBox
        Me._optFreeOfTaxPayments_1 = New System.Windows.Forms.RadioButton
        Me._optFreeOfTaxPayments_0 = New System.Windows.Forms.RadioButton
        Me._Label4_0 = New System.Windows.Forms.Label
        Me.Frame3 = New System.Windows.Forms.GroupBox
        Me._optFormForEveryone_1 = New System.Windows.Forms.RadioButton
        Me._optFormForEveryone_0 = New System.Windows.Forms.RadioButton
        Me._Label2_0 = New System.Windows.Forms.Label
        Me._Label3_0 = New System.Windows.Forms.Label
        Me._tabP35_TabPage2 = New System.Windows.Forms.TabPage
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Frame4 = New System.Windows.Forms.GroupBox
        Me.Frame1 = New System.Windows.Forms.Panel
        Me._optServicePaymentsIsInc_0 = New System.Windows.Forms.RadioButton
        Me._optServicePaymentsIsInc_1 = New System.Windows.Forms.RadioButton
        Me._Label11_0 = New System.Windows.Forms.Label
        Me._optServicePayments_1 = New System.Windows.Forms.RadioButton
        Me._optServicePayments_0 = New System.Windows.Forms.RadioButton
        Me.Label42 = New System.Windows.Forms.Label
        Me._Label10_0 = New System.Windows.Forms.Label
        Me.Frame12 = New System.Windows.Forms.GroupBox
        Me.Frame10 = New System.Windows.Forms.Panel
        Me._optEmpPaidtoThirdPartyIsInc_0 = New System.Windows.Forms.RadioButton
        Me._optEmpPaidtoThirdPartyIsInc_1 = New System.Windows.Forms.RadioButton
        Me._Label9_0 = New System.Windows.Forms.Label
        Me._optEmpPaidtoThirdParty_1 = New System.Windows.Forms.RadioButton
        Me._optEmpPaidtoThirdParty_0 = New System.Windows.Forms.RadioButton
        Me._Label8_0 = New System.Windows.Forms.Label
        Me.Frame9 = New System.Windows.Forms.GroupBox
        Me.Frame11 = New System.Windows.Forms.Panel
        Me._optEmpOutOfUKIsInc_1 = New System.Windows.Forms.RadioButton
        Me._optEmpOutOfUKIsInc_0 = New System.Windows.Forms.RadioButton
        Me._Label7_0 = New System.Windows.Forms.Label
        Me._optEmpOutOfUK_1 = New System.Windows.Forms.RadioButton
        Me._optEmpOutOfUK_0 = New System.Windows.Forms.RadioButton
        Me._Label6_0 = New System.Windows.Forms.Label
        Me._tabP35_TabPage3 = New System.Windows.Forms.TabPage
        Me.grpTaxNI = New System.Windows.Forms.GroupBox
        Me.lblTaxYear3 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me._Label2_1 = New System.Windows.Forms.Label
        Me._Label3_1 = New System.Windows.Forms.Label
        Me._Label5_1 = New System.Windows.Forms.Label
        Me._Label6_1 = New System.Windows.Forms.Label
        Me._Label7_1 = New System.Windows.Forms.Label
        Me._Label8_1 = New System.Windows.Forms.Label
        Me._Label9_1 = New System.Windows.Forms.Label
        Me._Label10_1 = New System.Windows.Forms.Label
        Me._Label11_1 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtSLoanDed = New System.Windows.Forms.TextBox
        Me.txtTotalTaxandNic = New System.Windows.Forms.TextBox
        Me.txtTaxAdvance = New System.Windows.Forms.TextBox
        Me.txtTotalTax = New System.Windows.Forms.TextBox
        Me.txtTotalNICs = New System.Windows.Forms.TextBox
        Me.txtTotalTaxBox8 = New System.Windows.Forms.TextBox
        Me.txtTotalbox11 = New System.Windows.Forms.TextBox
        Me._tabP35_TabPage4 = New System.Windows.Forms.TabPage
        Me.grpStatutory = New System.Windows.Forms.GroupBox
        Me.Label60 = New System.Windows.Forms.Label
        Me.Label56 = New System.Windows.Forms.Label
        Me.Label54 = New System.Windows.Forms.Label
        Me.Label52 = New System.Windows.Forms.Label
        Me.txtASPPCompensation = New System.Windows.Forms.TextBox
        Me.txtASPPRecovered = New System.Windows.Forms.TextBox
        Me.lblTaxYear5 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label59 = New System.Windows.Forms.Label
        Me.txtSSPSMPFunding = New System.Windows.Forms.TextBox
        Me.txtSAPCompensation = New System.Windows.Forms.TextBox
        Me.txtSAPRecovered = New System.Windows.Forms.TextBox
        Me.txtOSPPCompensation = New System.Windows.Forms.TextBox
        Me.txtSMPCompensation = New System.Windows.Forms.TextBox
        Me.txtSSPRecovered = New System.Windows.Forms.TextBox
        Me.txtSMPRecovered = New System.Windows.Forms.TextBox
        Me.txtOSPPRecovered = New System.Windows.Forms.TextBox
        Me.txtStatutoryPaymentsRec = New System.Windows.Forms.TextBox
        Me.txtTotalBox21 = New System.Windows.Forms.TextBox
        Me.txtTotalBox22 = New System.Windows.Forms.TextBox
        Me._tabP35_TabPage5 = New System.Windows.Forms.TabPage
        Me.grpTotals = New System.Windows.Forms.GroupBox
        Me.lblTaxYear4 = New System.Windows.Forms.Label
        Me.txtSubContractors = New System.Windows.Forms.TextBox
        Me.txtRevisedAmount = New System.Windows.Forms.TextBox
        Me.txtNowPayable = New System.Windows.Forms.TextBox
        Me.txtAmountPayableforYear = New System.Windows.Forms.TextBox
        Me.txtTotalPaid = New System.Windows.Forms.TextBox
        Me.txtIncentive = New System.Windows.Forms.TextBox
        Me.txtCISDeductions = New System.Windows.Forms.TextBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me._Label4_1 = New System.Windows.Forms.Label
        Me.Label55 = New System.Windows.Forms.Label
        Me.Label53 = New System.Windows.Forms.Label
        Me.Label51 = New System.Windows.Forms.Label
        Me.Label50 = New System.Windows.Forms.Label
        Me.Label49 = New System.Windows.Forms.Label
        Me.Label48 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.lblUniqueID = New System.Windows.Forms.Label
        Me.lblCompanyName = New System.Windows.Forms.Label
        Me.Label10 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.Label11 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.Label2 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.Label3 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.Label4 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.Label5 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.Label6 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.Label7 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.Label8 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.Label9 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.lblTaxYear = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.optEmpOutOfUK = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me.optEmpOutOfUKIsInc = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me.optEmpPaidtoThirdParty = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me.optEmpPaidtoThirdPartyIsInc = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me.optExpensesorBenefits = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me.optFormForEveryone = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me.optFreeOfTaxPayments = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me.optP11D = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me.optP14Enclosed = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me.optP38ADue = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me.optServicePayments = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me.optServicePaymentsIsInc = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me.chkMultiSelect = New System.Windows.Forms.CheckBox
        Me.fraCompany.SuspendLayout()
        Me.fraSection.SuspendLayout()
        Me.tabP35.SuspendLayout()
        Me._tabP35_TabPage0.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.fraNoParts.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Frame8.SuspendLayout()
        Me.Frame6.SuspendLayout()
        Me._tabP35_TabPage1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Frame7.SuspendLayout()
        Me.Frame5.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me._tabP35_TabPage2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.Frame12.SuspendLayout()
        Me.Frame10.SuspendLayout()
        Me.Frame9.SuspendLayout()
        Me.Frame11.SuspendLayout()
        Me._tabP35_TabPage3.SuspendLayout()
        Me.grpTaxNI.SuspendLayout()
        Me._tabP35_TabPage4.SuspendLayout()
        Me.grpStatutory.SuspendLayout()
        Me._tabP35_TabPage5.SuspendLayout()
        Me.grpTotals.SuspendLayout()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblTaxYear, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optEmpOutOfUK, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optEmpOutOfUKIsInc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optEmpPaidtoThirdParty, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optEmpPaidtoThirdPartyIsInc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optExpensesorBenefits, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optFormForEveryone, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optFreeOfTaxPayments, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optP11D, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optP14Enclosed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optP38ADue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optServicePayments, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optServicePaymentsIsInc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'chkTestInLive
        '
        Me.chkTestInLive.BackColor = System.Drawing.SystemColors.Control
        Me.chkTestInLive.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkTestInLive.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTestInLive.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkTestInLive.Location = New System.Drawing.Point(191, 384)
        Me.chkTestInLive.Name = "chkTestInLive"
        Me.chkTestInLive.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkTestInLive.Size = New System.Drawing.Size(60, 33)
        Me.chkTestInLive.TabIndex = 156
        Me.chkTestInLive.Text = "Test In Live"
        Me.ToolTip1.SetToolTip(Me.chkTestInLive, "Set Test-In-Live flag")
        Me.chkTestInLive.UseVisualStyleBackColor = False
        '
        'cmdScheduleSubmission
        '
        Me.cmdScheduleSubmission.BackColor = System.Drawing.SystemColors.Control
        Me.cmdScheduleSubmission.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdScheduleSubmission.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdScheduleSubmission.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdScheduleSubmission.Location = New System.Drawing.Point(329, 392)
        Me.cmdScheduleSubmission.Margin = New System.Windows.Forms.Padding(0)
        Me.cmdScheduleSubmission.Name = "cmdScheduleSubmission"
        Me.cmdScheduleSubmission.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdScheduleSubmission.Size = New System.Drawing.Size(74, 50)
        Me.cmdScheduleSubmission.TabIndex = 59
        Me.cmdScheduleSubmission.Text = "&Schedule this Submission"
        Me.ToolTip1.SetToolTip(Me.cmdScheduleSubmission, "Save this company submission for later submission")
        Me.cmdScheduleSubmission.UseVisualStyleBackColor = False
        '
        'cmdPrint
        '
        Me.cmdPrint.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPrint.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPrint.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrint.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPrint.Location = New System.Drawing.Point(406, 390)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPrint.Size = New System.Drawing.Size(60, 52)
        Me.cmdPrint.TabIndex = 60
        Me.cmdPrint.Text = "&Print"
        Me.ToolTip1.SetToolTip(Me.cmdPrint, "Print P35 Declarations and Checklist")
        Me.cmdPrint.UseVisualStyleBackColor = False
        '
        'cmdVSIPS
        '
        Me.cmdVSIPS.BackColor = System.Drawing.SystemColors.Control
        Me.cmdVSIPS.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdVSIPS.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdVSIPS.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdVSIPS.Location = New System.Drawing.Point(258, 392)
        Me.cmdVSIPS.Name = "cmdVSIPS"
        Me.cmdVSIPS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdVSIPS.Size = New System.Drawing.Size(60, 25)
        Me.cmdVSIPS.TabIndex = 57
        Me.cmdVSIPS.Text = "&VSIPS"
        Me.ToolTip1.SetToolTip(Me.cmdVSIPS, "Transmit XML to VSIPS")
        Me.cmdVSIPS.UseVisualStyleBackColor = False
        '
        'lstCompany
        '
        Me.lstCompany.BackColor = System.Drawing.SystemColors.Window
        Me.lstCompany.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstCompany.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstCompany.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstCompany.ItemHeight = 14
        Me.lstCompany.Location = New System.Drawing.Point(0, 16)
        Me.lstCompany.Name = "lstCompany"
        Me.lstCompany.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstCompany.Size = New System.Drawing.Size(168, 326)
        Me.lstCompany.TabIndex = 50
        Me.ToolTip1.SetToolTip(Me.lstCompany, "Companies that can have submissions created")
        '
        'txtDescription
        '
        Me.txtDescription.AcceptsReturn = True
        Me.txtDescription.BackColor = System.Drawing.SystemColors.Window
        Me.txtDescription.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDescription.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescription.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDescription.Location = New System.Drawing.Point(8, 56)
        Me.txtDescription.MaxLength = 35
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDescription.Size = New System.Drawing.Size(153, 20)
        Me.txtDescription.TabIndex = 55
        Me.ToolTip1.SetToolTip(Me.txtDescription, "Currently selected section description")
        '
        'cboSection
        '
        Me.cboSection.BackColor = System.Drawing.SystemColors.Window
        Me.cboSection.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboSection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSection.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSection.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboSection.Location = New System.Drawing.Point(8, 24)
        Me.cboSection.Name = "cboSection"
        Me.cboSection.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboSection.Size = New System.Drawing.Size(65, 22)
        Me.cboSection.TabIndex = 54
        Me.ToolTip1.SetToolTip(Me.cboSection, "Select a section")
        '
        'cmdSave
        '
        Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSave.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSave.Location = New System.Drawing.Point(472, 390)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSave.Size = New System.Drawing.Size(60, 52)
        Me.cmdSave.TabIndex = 61
        Me.cmdSave.Text = "&Save"
        Me.ToolTip1.SetToolTip(Me.cmdSave, "Save Details")
        Me.cmdSave.UseVisualStyleBackColor = False
        '
        'cmdFilePreview
        '
        Me.cmdFilePreview.BackColor = System.Drawing.SystemColors.Control
        Me.cmdFilePreview.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdFilePreview.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdFilePreview.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdFilePreview.Location = New System.Drawing.Point(534, 392)
        Me.cmdFilePreview.Name = "cmdFilePreview"
        Me.cmdFilePreview.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdFilePreview.Size = New System.Drawing.Size(60, 50)
        Me.cmdFilePreview.TabIndex = 62
        Me.cmdFilePreview.Text = "&Build XML"
        Me.ToolTip1.SetToolTip(Me.cmdFilePreview, "Build XML file")
        Me.cmdFilePreview.UseVisualStyleBackColor = False
        '
        'cmdTPVS
        '
        Me.cmdTPVS.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTPVS.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdTPVS.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTPVS.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTPVS.Location = New System.Drawing.Point(258, 417)
        Me.cmdTPVS.Name = "cmdTPVS"
        Me.cmdTPVS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdTPVS.Size = New System.Drawing.Size(60, 25)
        Me.cmdTPVS.TabIndex = 58
        Me.cmdTPVS.Text = "&TPVS"
        Me.ToolTip1.SetToolTip(Me.cmdTPVS, "Transmit XML to TPVS")
        Me.cmdTPVS.UseVisualStyleBackColor = False
        '
        'cmdTransmit
        '
        Me.cmdTransmit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTransmit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdTransmit.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTransmit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTransmit.Location = New System.Drawing.Point(600, 392)
        Me.cmdTransmit.Name = "cmdTransmit"
        Me.cmdTransmit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdTransmit.Size = New System.Drawing.Size(60, 50)
        Me.cmdTransmit.TabIndex = 63
        Me.cmdTransmit.Text = "Transmit &Live"
        Me.ToolTip1.SetToolTip(Me.cmdTransmit, "Transmit XML")
        Me.cmdTransmit.UseVisualStyleBackColor = False
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClose.CausesValidation = False
        Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClose.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClose.Location = New System.Drawing.Point(665, 392)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClose.Size = New System.Drawing.Size(60, 50)
        Me.cmdClose.TabIndex = 64
        Me.cmdClose.Text = "C&lose"
        Me.ToolTip1.SetToolTip(Me.cmdClose, "Close the form")
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'lblEmployeeCount
        '
        Me.lblEmployeeCount.BackColor = System.Drawing.SystemColors.Control
        Me.lblEmployeeCount.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEmployeeCount.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmployeeCount.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEmployeeCount.Location = New System.Drawing.Point(192, 384)
        Me.lblEmployeeCount.Name = "lblEmployeeCount"
        Me.lblEmployeeCount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEmployeeCount.Size = New System.Drawing.Size(97, 17)
        Me.lblEmployeeCount.TabIndex = 68
        Me.lblEmployeeCount.Text = "Employee Count"
        Me.ToolTip1.SetToolTip(Me.lblEmployeeCount, "No of employees in the company")
        Me.lblEmployeeCount.Visible = False
        '
        'fraCompany
        '
        Me.fraCompany.BackColor = System.Drawing.SystemColors.Control
        Me.fraCompany.Controls.Add(Me.lstCompany)
        Me.fraCompany.Controls.Add(Me.fraSection)
        Me.fraCompany.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraCompany.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraCompany.Location = New System.Drawing.Point(8, 0)
        Me.fraCompany.Name = "fraCompany"
        Me.fraCompany.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraCompany.Size = New System.Drawing.Size(177, 425)
        Me.fraCompany.TabIndex = 71
        Me.fraCompany.TabStop = False
        Me.fraCompany.Text = "Companies"
        '
        'fraSection
        '
        Me.fraSection.BackColor = System.Drawing.SystemColors.Control
        Me.fraSection.Controls.Add(Me.txtDescription)
        Me.fraSection.Controls.Add(Me.cboSection)
        Me.fraSection.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraSection.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraSection.Location = New System.Drawing.Point(0, 344)
        Me.fraSection.Name = "fraSection"
        Me.fraSection.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraSection.Size = New System.Drawing.Size(177, 81)
        Me.fraSection.TabIndex = 72
        Me.fraSection.TabStop = False
        Me.fraSection.Text = "Section"
        '
        'txtUniqueID
        '
        Me.txtUniqueID.AcceptsReturn = True
        Me.txtUniqueID.BackColor = System.Drawing.SystemColors.Window
        Me.txtUniqueID.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtUniqueID.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUniqueID.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtUniqueID.Location = New System.Drawing.Point(80, 400)
        Me.txtUniqueID.MaxLength = 12
        Me.txtUniqueID.Name = "txtUniqueID"
        Me.txtUniqueID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtUniqueID.Size = New System.Drawing.Size(105, 20)
        Me.txtUniqueID.TabIndex = 70
        Me.txtUniqueID.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtUniqueID.Visible = False
        '
        'txtEmployeeCount
        '
        Me.txtEmployeeCount.AcceptsReturn = True
        Me.txtEmployeeCount.BackColor = System.Drawing.SystemColors.Window
        Me.txtEmployeeCount.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtEmployeeCount.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmployeeCount.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEmployeeCount.Location = New System.Drawing.Point(192, 400)
        Me.txtEmployeeCount.MaxLength = 0
        Me.txtEmployeeCount.Name = "txtEmployeeCount"
        Me.txtEmployeeCount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEmployeeCount.Size = New System.Drawing.Size(49, 20)
        Me.txtEmployeeCount.TabIndex = 56
        Me.txtEmployeeCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtEmployeeCount.Visible = False
        '
        'tabP35
        '
        Me.tabP35.Controls.Add(Me._tabP35_TabPage0)
        Me.tabP35.Controls.Add(Me._tabP35_TabPage1)
        Me.tabP35.Controls.Add(Me._tabP35_TabPage2)
        Me.tabP35.Controls.Add(Me._tabP35_TabPage3)
        Me.tabP35.Controls.Add(Me._tabP35_TabPage4)
        Me.tabP35.Controls.Add(Me._tabP35_TabPage5)
        Me.tabP35.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabP35.ItemSize = New System.Drawing.Size(42, 18)
        Me.tabP35.Location = New System.Drawing.Point(195, 36)
        Me.tabP35.Name = "tabP35"
        Me.tabP35.SelectedIndex = 1
        Me.tabP35.Size = New System.Drawing.Size(533, 345)
        Me.tabP35.TabIndex = 75
        '
        '_tabP35_TabPage0
        '
        Me._tabP35_TabPage0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._tabP35_TabPage0.Controls.Add(Me.GroupBox1)
        Me._tabP35_TabPage0.Location = New System.Drawing.Point(4, 22)
        Me._tabP35_TabPage0.Name = "_tabP35_TabPage0"
        Me._tabP35_TabPage0.Size = New System.Drawing.Size(525, 319)
        Me._tabP35_TabPage0.TabIndex = 0
        Me._tabP35_TabPage0.Text = "Declarations"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblTaxYear1)
        Me.GroupBox1.Controls.Add(Me.fraNoParts)
        Me.GroupBox1.Controls.Add(Me.Frame2)
        Me.GroupBox1.Controls.Add(Me.Frame8)
        Me.GroupBox1.Controls.Add(Me.Frame6)
        Me.GroupBox1.Location = New System.Drawing.Point(5, 5)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(511, 311)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'lblTaxYear1
        '
        Me.lblTaxYear1.AutoSize = True
        Me.lblTaxYear1.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTaxYear1.Location = New System.Drawing.Point(403, 223)
        Me.lblTaxYear1.Name = "lblTaxYear1"
        Me.lblTaxYear1.Size = New System.Drawing.Size(93, 22)
        Me.lblTaxYear1.TabIndex = 157
        Me.lblTaxYear1.Text = "Tax Year"
        '
        'fraNoParts
        '
        Me.fraNoParts.BackColor = System.Drawing.SystemColors.Control
        Me.fraNoParts.Controls.Add(Me.txtNoParts)
        Me.fraNoParts.Controls.Add(Me.Label43)
        Me.fraNoParts.Controls.Add(Me.lblNoParts)
        Me.fraNoParts.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraNoParts.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraNoParts.Location = New System.Drawing.Point(316, 23)
        Me.fraNoParts.Name = "fraNoParts"
        Me.fraNoParts.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraNoParts.Size = New System.Drawing.Size(190, 197)
        Me.fraNoParts.TabIndex = 153
        Me.fraNoParts.TabStop = False
        Me.fraNoParts.Text = "Number of P14 Parts"
        '
        'txtNoParts
        '
        Me.txtNoParts.AcceptsReturn = True
        Me.txtNoParts.BackColor = System.Drawing.SystemColors.Window
        Me.txtNoParts.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNoParts.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNoParts.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNoParts.Location = New System.Drawing.Point(6, 112)
        Me.txtNoParts.MaxLength = 3
        Me.txtNoParts.Name = "txtNoParts"
        Me.txtNoParts.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNoParts.Size = New System.Drawing.Size(49, 20)
        Me.txtNoParts.TabIndex = 6
        '
        'Label43
        '
        Me.Label43.BackColor = System.Drawing.SystemColors.Control
        Me.Label43.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label43.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label43.Location = New System.Drawing.Point(8, 145)
        Me.Label43.Name = "Label43"
        Me.Label43.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label43.Size = New System.Drawing.Size(177, 49)
        Me.Label43.TabIndex = 160
        Me.Label43.Text = "For more detailed information, see the MP2 Do it online - Online filing and elect" & _
            "ronic payment book"
        '
        'lblNoParts
        '
        Me.lblNoParts.BackColor = System.Drawing.SystemColors.Control
        Me.lblNoParts.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNoParts.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNoParts.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNoParts.Location = New System.Drawing.Point(8, 16)
        Me.lblNoParts.Name = "lblNoParts"
        Me.lblNoParts.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNoParts.Size = New System.Drawing.Size(177, 101)
        Me.lblNoParts.TabIndex = 77
        Me.lblNoParts.Text = "If forms P14 have been sent separately from this P35 part please state the number" & _
            " of PARTS sent, not the total number of forms P14, and note that only one P35 is" & _
            " required reflecting all P14 parts"
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me._optP14Enclosed_0)
        Me.Frame2.Controls.Add(Me._optP14Enclosed_1)
        Me.Frame2.Controls.Add(Me.lblP14)
        Me.Frame2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(5, 23)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(305, 106)
        Me.Frame2.TabIndex = 154
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "P14 Declaration"
        '
        '_optP14Enclosed_0
        '
        Me._optP14Enclosed_0.BackColor = System.Drawing.SystemColors.Control
        Me._optP14Enclosed_0.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._optP14Enclosed_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optP14Enclosed_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optP14Enclosed_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optP14Enclosed_0.Location = New System.Drawing.Point(8, 72)
        Me._optP14Enclosed_0.Name = "_optP14Enclosed_0"
        Me._optP14Enclosed_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optP14Enclosed_0.Size = New System.Drawing.Size(105, 17)
        Me._optP14Enclosed_0.TabIndex = 0
        Me._optP14Enclosed_0.TabStop = True
        Me._optP14Enclosed_0.Text = "Are all enclosed"
        Me._optP14Enclosed_0.UseVisualStyleBackColor = False
        '
        '_optP14Enclosed_1
        '
        Me._optP14Enclosed_1.BackColor = System.Drawing.SystemColors.Control
        Me._optP14Enclosed_1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._optP14Enclosed_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optP14Enclosed_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optP14Enclosed_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optP14Enclosed_1.Location = New System.Drawing.Point(119, 64)
        Me._optP14Enclosed_1.Name = "_optP14Enclosed_1"
        Me._optP14Enclosed_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optP14Enclosed_1.Size = New System.Drawing.Size(170, 33)
        Me._optP14Enclosed_1.TabIndex = 1
        Me._optP14Enclosed_1.TabStop = True
        Me._optP14Enclosed_1.Text = "Have been sent separately in one or more parts"
        Me._optP14Enclosed_1.UseVisualStyleBackColor = False
        '
        'lblP14
        '
        Me.lblP14.BackColor = System.Drawing.SystemColors.Control
        Me.lblP14.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblP14.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblP14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblP14.Location = New System.Drawing.Point(8, 16)
        Me.lblP14.Name = "lblP14"
        Me.lblP14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblP14.Size = New System.Drawing.Size(281, 61)
        Me.lblP14.TabIndex = 79
        Me.lblP14.Text = "Forms P14, End Of Year Summary for each employee or director for whom I was requi" & _
            "red to complete a form P11, Deductions Working Sheet (or equivalent record) durin" & _
            "g the year"
        '
        'Frame8
        '
        Me.Frame8.BackColor = System.Drawing.SystemColors.Control
        Me.Frame8.Controls.Add(Me._optP11D_0)
        Me.Frame8.Controls.Add(Me._optP11D_1)
        Me.Frame8.Controls.Add(Me.Label57)
        Me.Frame8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame8.Location = New System.Drawing.Point(5, 206)
        Me.Frame8.Name = "Frame8"
        Me.Frame8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame8.Size = New System.Drawing.Size(305, 81)
        Me.Frame8.TabIndex = 155
        Me.Frame8.TabStop = False
        Me.Frame8.Text = "P11 Declaration"
        '
        '_optP11D_0
        '
        Me._optP11D_0.BackColor = System.Drawing.SystemColors.Control
        Me._optP11D_0.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._optP11D_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optP11D_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optP11D_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optP11D_0.Location = New System.Drawing.Point(8, 56)
        Me._optP11D_0.Name = "_optP11D_0"
        Me._optP11D_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optP11D_0.Size = New System.Drawing.Size(97, 17)
        Me._optP11D_0.TabIndex = 4
        Me._optP11D_0.TabStop = True
        Me._optP11D_0.Text = "Are Due"
        Me._optP11D_0.UseVisualStyleBackColor = False
        '
        '_optP11D_1
        '
        Me._optP11D_1.BackColor = System.Drawing.SystemColors.Control
        Me._optP11D_1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._optP11D_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optP11D_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optP11D_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optP11D_1.Location = New System.Drawing.Point(183, 56)
        Me._optP11D_1.Name = "_optP11D_1"
        Me._optP11D_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optP11D_1.Size = New System.Drawing.Size(106, 17)
        Me._optP11D_1.TabIndex = 5
        Me._optP11D_1.TabStop = True
        Me._optP11D_1.Text = "Are not due"
        Me._optP11D_1.UseVisualStyleBackColor = False
        '
        'Label57
        '
        Me.Label57.BackColor = System.Drawing.SystemColors.Control
        Me.Label57.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label57.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label57.Location = New System.Drawing.Point(8, 24)
        Me.Label57.Name = "Label57"
        Me.Label57.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label57.Size = New System.Drawing.Size(289, 33)
        Me.Label57.TabIndex = 92
        Me.Label57.Text = "Completed P11D and P11D(b), Returns of expenses payments, benefits and Class 1A c" & _
            "ontributions "
        '
        'Frame6
        '
        Me.Frame6.BackColor = System.Drawing.SystemColors.Control
        Me.Frame6.Controls.Add(Me._optP38ADue_0)
        Me.Frame6.Controls.Add(Me._optP38ADue_1)
        Me.Frame6.Controls.Add(Me.Label58)
        Me.Frame6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame6.Location = New System.Drawing.Point(5, 135)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame6.Size = New System.Drawing.Size(305, 65)
        Me.Frame6.TabIndex = 156
        Me.Frame6.TabStop = False
        Me.Frame6.Text = "P38A Declaration"
        '
        '_optP38ADue_0
        '
        Me._optP38ADue_0.BackColor = System.Drawing.SystemColors.Control
        Me._optP38ADue_0.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._optP38ADue_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optP38ADue_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optP38ADue_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optP38ADue_0.Location = New System.Drawing.Point(8, 40)
        Me._optP38ADue_0.Name = "_optP38ADue_0"
        Me._optP38ADue_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optP38ADue_0.Size = New System.Drawing.Size(105, 17)
        Me._optP38ADue_0.TabIndex = 2
        Me._optP38ADue_0.TabStop = True
        Me._optP38ADue_0.Text = "Are Due"
        Me._optP38ADue_0.UseVisualStyleBackColor = False
        '
        '_optP38ADue_1
        '
        Me._optP38ADue_1.BackColor = System.Drawing.SystemColors.Control
        Me._optP38ADue_1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._optP38ADue_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optP38ADue_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optP38ADue_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optP38ADue_1.Location = New System.Drawing.Point(173, 40)
        Me._optP38ADue_1.Name = "_optP38ADue_1"
        Me._optP38ADue_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optP38ADue_1.Size = New System.Drawing.Size(116, 17)
        Me._optP38ADue_1.TabIndex = 3
        Me._optP38ADue_1.TabStop = True
        Me._optP38ADue_1.Text = "Are Not Due"
        Me._optP38ADue_1.UseVisualStyleBackColor = False
        '
        'Label58
        '
        Me.Label58.BackColor = System.Drawing.SystemColors.Control
        Me.Label58.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label58.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label58.Location = New System.Drawing.Point(8, 16)
        Me.Label58.Name = "Label58"
        Me.Label58.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label58.Size = New System.Drawing.Size(291, 21)
        Me.Label58.TabIndex = 94
        Me.Label58.Text = "Completed form P38A, Employer Supplementary Return"
        '
        '_tabP35_TabPage1
        '
        Me._tabP35_TabPage1.Controls.Add(Me.GroupBox2)
        Me._tabP35_TabPage1.Location = New System.Drawing.Point(4, 22)
        Me._tabP35_TabPage1.Name = "_tabP35_TabPage1"
        Me._tabP35_TabPage1.Size = New System.Drawing.Size(525, 319)
        Me._tabP35_TabPage1.TabIndex = 1
        Me._tabP35_TabPage1.Text = "Checklist (1)"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lblTaxYear2)
        Me.GroupBox2.Controls.Add(Me.Frame7)
        Me.GroupBox2.Controls.Add(Me.Frame5)
        Me.GroupBox2.Controls.Add(Me.Frame3)
        Me.GroupBox2.Location = New System.Drawing.Point(5, 5)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(513, 313)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        '
        'lblTaxYear2
        '
        Me.lblTaxYear2.AutoSize = True
        Me.lblTaxYear2.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTaxYear2.Location = New System.Drawing.Point(403, 51)
        Me.lblTaxYear2.Name = "lblTaxYear2"
        Me.lblTaxYear2.Size = New System.Drawing.Size(86, 22)
        Me.lblTaxYear2.TabIndex = 159
        Me.lblTaxYear2.Text = "tax Year"
        '
        'Frame7
        '
        Me.Frame7.BackColor = System.Drawing.SystemColors.Control
        Me.Frame7.Controls.Add(Me._optExpensesorBenefits_1)
        Me.Frame7.Controls.Add(Me._optExpensesorBenefits_0)
        Me.Frame7.Controls.Add(Me._Label5_0)
        Me.Frame7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame7.Location = New System.Drawing.Point(9, 215)
        Me.Frame7.Name = "Frame7"
        Me.Frame7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame7.Size = New System.Drawing.Size(310, 98)
        Me.Frame7.TabIndex = 156
        Me.Frame7.TabStop = False
        Me.Frame7.Text = "3."
        '
        '_optExpensesorBenefits_1
        '
        Me._optExpensesorBenefits_1.BackColor = System.Drawing.SystemColors.Control
        Me._optExpensesorBenefits_1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._optExpensesorBenefits_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optExpensesorBenefits_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optExpensesorBenefits_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optExpensesorBenefits_1.Location = New System.Drawing.Point(248, 72)
        Me._optExpensesorBenefits_1.Name = "_optExpensesorBenefits_1"
        Me._optExpensesorBenefits_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optExpensesorBenefits_1.Size = New System.Drawing.Size(41, 24)
        Me._optExpensesorBenefits_1.TabIndex = 12
        Me._optExpensesorBenefits_1.TabStop = True
        Me._optExpensesorBenefits_1.Text = "No"
        Me._optExpensesorBenefits_1.UseVisualStyleBackColor = False
        '
        '_optExpensesorBenefits_0
        '
        Me._optExpensesorBenefits_0.BackColor = System.Drawing.SystemColors.Control
        Me._optExpensesorBenefits_0.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._optExpensesorBenefits_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optExpensesorBenefits_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optExpensesorBenefits_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optExpensesorBenefits_0.Location = New System.Drawing.Point(8, 72)
        Me._optExpensesorBenefits_0.Name = "_optExpensesorBenefits_0"
        Me._optExpensesorBenefits_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optExpensesorBenefits_0.Size = New System.Drawing.Size(58, 24)
        Me._optExpensesorBenefits_0.TabIndex = 11
        Me._optExpensesorBenefits_0.TabStop = True
        Me._optExpensesorBenefits_0.Text = "Yes"
        Me._optExpensesorBenefits_0.UseVisualStyleBackColor = False
        '
        '_Label5_0
        '
        Me._Label5_0.BackColor = System.Drawing.SystemColors.Control
        Me._Label5_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label5_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label5_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label5_0.Location = New System.Drawing.Point(8, 16)
        Me._Label5_0.Name = "_Label5_0"
        Me._Label5_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label5_0.Size = New System.Drawing.Size(281, 57)
        Me._Label5_0.TabIndex = 85
        Me._Label5_0.Text = "So far as you know, did anyone else pay expenses, or in any way provide vouchers o" & _
            "r benefits to any of your employees whilst they were employed by you during the " & _
            "year?"
        '
        'Frame5
        '
        Me.Frame5.BackColor = System.Drawing.SystemColors.Control
        Me.Frame5.Controls.Add(Me._optFreeOfTaxPayments_1)
        Me.Frame5.Controls.Add(Me._optFreeOfTaxPayments_0)
        Me.Frame5.Controls.Add(Me._Label4_0)
        Me.Frame5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame5.Location = New System.Drawing.Point(13, 135)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame5.Size = New System.Drawing.Size(306, 80)
        Me.Frame5.TabIndex = 157
        Me.Frame5.TabStop = False
        Me.Frame5.Text = "2."
        '
        '_optFreeOfTaxPayments_1
        '
        Me._optFreeOfTaxPayments_1.BackColor = System.Drawing.SystemColors.Control
        Me._optFreeOfTaxPayments_1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._optFreeOfTaxPayments_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optFreeOfTaxPayments_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optFreeOfTaxPayments_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optFreeOfTaxPayments_1.Location = New System.Drawing.Point(240, 56)
        Me._optFreeOfTaxPayments_1.Name = "_optFreeOfTaxPayments_1"
        Me._optFreeOfTaxPayments_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optFreeOfTaxPayments_1.Size = New System.Drawing.Size(41, 18)
        Me._optFreeOfTaxPayments_1.TabIndex = 10
        Me._optFreeOfTaxPayments_1.TabStop = True
        Me._optFreeOfTaxPayments_1.Text = "No"
        Me._optFreeOfTaxPayments_1.UseVisualStyleBackColor = False
        '
        '_optFreeOfTaxPayments_0
        '
        Me._optFreeOfTaxPayments_0.BackColor = System.Drawing.SystemColors.Control
        Me._optFreeOfTaxPayments_0.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._optFreeOfTaxPayments_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optFreeOfTaxPayments_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optFreeOfTaxPayments_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optFreeOfTaxPayments_0.Location = New System.Drawing.Point(8, 56)
        Me._optFreeOfTaxPayments_0.Name = "_optFreeOfTaxPayments_0"
        Me._optFreeOfTaxPayments_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optFreeOfTaxPayments_0.Size = New System.Drawing.Size(53, 18)
        Me._optFreeOfTaxPayments_0.TabIndex = 9
        Me._optFreeOfTaxPayments_0.TabStop = True
        Me._optFreeOfTaxPayments_0.Text = "Yes"
        Me._optFreeOfTaxPayments_0.UseVisualStyleBackColor = False
        '
        '_Label4_0
        '
        Me._Label4_0.BackColor = System.Drawing.SystemColors.Control
        Me._Label4_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label4_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label4_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label4_0.Location = New System.Drawing.Point(8, 16)
        Me._Label4_0.Name = "_Label4_0"
        Me._Label4_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label4_0.Size = New System.Drawing.Size(281, 41)
        Me._Label4_0.TabIndex = 87
        Me._Label4_0.Text = "Did you make any 'Free of Tax' payments to an employee? In other words did you be" & _
            "ar any of the tax yourself rather than deduct it from the employee."
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me._optFormForEveryone_1)
        Me.Frame3.Controls.Add(Me._optFormForEveryone_0)
        Me.Frame3.Controls.Add(Me._Label2_0)
        Me.Frame3.Controls.Add(Me._Label3_0)
        Me.Frame3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(13, 0)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(306, 129)
        Me.Frame3.TabIndex = 158
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "1."
        '
        '_optFormForEveryone_1
        '
        Me._optFormForEveryone_1.BackColor = System.Drawing.SystemColors.Control
        Me._optFormForEveryone_1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._optFormForEveryone_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optFormForEveryone_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optFormForEveryone_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optFormForEveryone_1.Location = New System.Drawing.Point(240, 72)
        Me._optFormForEveryone_1.Name = "_optFormForEveryone_1"
        Me._optFormForEveryone_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optFormForEveryone_1.Size = New System.Drawing.Size(41, 20)
        Me._optFormForEveryone_1.TabIndex = 8
        Me._optFormForEveryone_1.TabStop = True
        Me._optFormForEveryone_1.Text = "No"
        Me._optFormForEveryone_1.UseVisualStyleBackColor = False
        '
        '_optFormForEveryone_0
        '
        Me._optFormForEveryone_0.BackColor = System.Drawing.SystemColors.Control
        Me._optFormForEveryone_0.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._optFormForEveryone_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optFormForEveryone_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optFormForEveryone_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optFormForEveryone_0.Location = New System.Drawing.Point(8, 72)
        Me._optFormForEveryone_0.Name = "_optFormForEveryone_0"
        Me._optFormForEveryone_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optFormForEveryone_0.Size = New System.Drawing.Size(53, 20)
        Me._optFormForEveryone_0.TabIndex = 7
        Me._optFormForEveryone_0.TabStop = True
        Me._optFormForEveryone_0.Text = "Yes"
        Me._optFormForEveryone_0.UseVisualStyleBackColor = False
        '
        '_Label2_0
        '
        Me._Label2_0.BackColor = System.Drawing.SystemColors.Control
        Me._Label2_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label2_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label2_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label2_0.Location = New System.Drawing.Point(8, 93)
        Me._Label2_0.Name = "_Label2_0"
        Me._Label2_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label2_0.Size = New System.Drawing.Size(281, 33)
        Me._Label2_0.TabIndex = 90
        Me._Label2_0.Text = "If 'No', please submit a form P38(A), Employer's Supplementary Return"
        '
        '_Label3_0
        '
        Me._Label3_0.BackColor = System.Drawing.SystemColors.Control
        Me._Label3_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label3_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label3_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label3_0.Location = New System.Drawing.Point(8, 16)
        Me._Label3_0.Name = "_Label3_0"
        Me._Label3_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label3_0.Size = New System.Drawing.Size(289, 65)
        Me._Label3_0.TabIndex = 89
        Me._Label3_0.Text = resources.GetString("_Label3_0.Text")
        '
        '_tabP35_TabPage2
        '
        Me._tabP35_TabPage2.Controls.Add(Me.GroupBox3)
        Me._tabP35_TabPage2.Location = New System.Drawing.Point(4, 22)
        Me._tabP35_TabPage2.Name = "_tabP35_TabPage2"
        Me._tabP35_TabPage2.Size = New System.Drawing.Size(525, 319)
        Me._tabP35_TabPage2.TabIndex = 2
        Me._tabP35_TabPage2.Text = "Checklist (2)"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Frame4)
        Me.GroupBox3.Controls.Add(Me.Frame12)
        Me.GroupBox3.Controls.Add(Me.Frame9)
        Me.GroupBox3.Location = New System.Drawing.Point(3, 5)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(514, 313)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.Frame1)
        Me.Frame4.Controls.Add(Me._optServicePayments_1)
        Me.Frame4.Controls.Add(Me._optServicePayments_0)
        Me.Frame4.Controls.Add(Me.Label42)
        Me.Frame4.Controls.Add(Me._Label10_0)
        Me.Frame4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(263, 10)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame4.Size = New System.Drawing.Size(233, 297)
        Me.Frame4.TabIndex = 83
        Me.Frame4.TabStop = False
        Me.Frame4.Text = "6."
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me._optServicePaymentsIsInc_0)
        Me.Frame1.Controls.Add(Me._optServicePaymentsIsInc_1)
        Me.Frame1.Controls.Add(Me._Label11_0)
        Me.Frame1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(8, 102)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(209, 83)
        Me.Frame1.TabIndex = 142
        '
        '_optServicePaymentsIsInc_0
        '
        Me._optServicePaymentsIsInc_0.BackColor = System.Drawing.SystemColors.Control
        Me._optServicePaymentsIsInc_0.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._optServicePaymentsIsInc_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optServicePaymentsIsInc_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optServicePaymentsIsInc_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optServicePaymentsIsInc_0.Location = New System.Drawing.Point(0, 64)
        Me._optServicePaymentsIsInc_0.Name = "_optServicePaymentsIsInc_0"
        Me._optServicePaymentsIsInc_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optServicePaymentsIsInc_0.Size = New System.Drawing.Size(58, 25)
        Me._optServicePaymentsIsInc_0.TabIndex = 23
        Me._optServicePaymentsIsInc_0.TabStop = True
        Me._optServicePaymentsIsInc_0.Text = "Yes"
        Me._optServicePaymentsIsInc_0.UseVisualStyleBackColor = False
        '
        '_optServicePaymentsIsInc_1
        '
        Me._optServicePaymentsIsInc_1.BackColor = System.Drawing.SystemColors.Control
        Me._optServicePaymentsIsInc_1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._optServicePaymentsIsInc_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optServicePaymentsIsInc_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optServicePaymentsIsInc_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optServicePaymentsIsInc_1.Location = New System.Drawing.Point(160, 64)
        Me._optServicePaymentsIsInc_1.Name = "_optServicePaymentsIsInc_1"
        Me._optServicePaymentsIsInc_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optServicePaymentsIsInc_1.Size = New System.Drawing.Size(41, 22)
        Me._optServicePaymentsIsInc_1.TabIndex = 24
        Me._optServicePaymentsIsInc_1.TabStop = True
        Me._optServicePaymentsIsInc_1.Text = "No"
        Me._optServicePaymentsIsInc_1.UseVisualStyleBackColor = False
        '
        '_Label11_0
        '
        Me._Label11_0.BackColor = System.Drawing.SystemColors.Control
        Me._Label11_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label11_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label11_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label11_0.Location = New System.Drawing.Point(0, 0)
        Me._Label11_0.Name = "_Label11_0"
        Me._Label11_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label11_0.Size = New System.Drawing.Size(201, 77)
        Me._Label11_0.TabIndex = 143
        Me._Label11_0.Text = "If 'Yes', have you operated the Intermediaries legislation (sometimes known as IR3" & _
            "5) or the Managed Service Companies legislation?"
        '
        '_optServicePayments_1
        '
        Me._optServicePayments_1.BackColor = System.Drawing.SystemColors.Control
        Me._optServicePayments_1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._optServicePayments_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optServicePayments_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optServicePayments_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optServicePayments_1.Location = New System.Drawing.Point(168, 60)
        Me._optServicePayments_1.Name = "_optServicePayments_1"
        Me._optServicePayments_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optServicePayments_1.Size = New System.Drawing.Size(41, 25)
        Me._optServicePayments_1.TabIndex = 22
        Me._optServicePayments_1.TabStop = True
        Me._optServicePayments_1.Text = "No"
        Me._optServicePayments_1.UseVisualStyleBackColor = False
        '
        '_optServicePayments_0
        '
        Me._optServicePayments_0.BackColor = System.Drawing.SystemColors.Control
        Me._optServicePayments_0.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._optServicePayments_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optServicePayments_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optServicePayments_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optServicePayments_0.Location = New System.Drawing.Point(8, 60)
        Me._optServicePayments_0.Name = "_optServicePayments_0"
        Me._optServicePayments_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optServicePayments_0.Size = New System.Drawing.Size(58, 25)
        Me._optServicePayments_0.TabIndex = 21
        Me._optServicePayments_0.TabStop = True
        Me._optServicePayments_0.Text = "Yes"
        Me._optServicePayments_0.UseVisualStyleBackColor = False
        '
        'Label42
        '
        Me.Label42.BackColor = System.Drawing.SystemColors.Control
        Me.Label42.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label42.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label42.Location = New System.Drawing.Point(8, 200)
        Me.Label42.Name = "Label42"
        Me.Label42.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label42.Size = New System.Drawing.Size(209, 65)
        Me.Label42.TabIndex = 159
        Me.Label42.Text = "For more detailed information see CWG2 Employer further guide to PAYE and NICs or " & _
            "ring the IR35 helpline on 0845 303 3535"
        '
        '_Label10_0
        '
        Me._Label10_0.BackColor = System.Drawing.SystemColors.Control
        Me._Label10_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label10_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label10_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label10_0.Location = New System.Drawing.Point(8, 32)
        Me._Label10_0.Name = "_Label10_0"
        Me._Label10_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label10_0.Size = New System.Drawing.Size(153, 25)
        Me._Label10_0.TabIndex = 81
        Me._Label10_0.Text = "Is this a service company?"
        '
        'Frame12
        '
        Me.Frame12.BackColor = System.Drawing.SystemColors.Control
        Me.Frame12.Controls.Add(Me.Frame10)
        Me.Frame12.Controls.Add(Me._optEmpPaidtoThirdParty_1)
        Me.Frame12.Controls.Add(Me._optEmpPaidtoThirdParty_0)
        Me.Frame12.Controls.Add(Me._Label8_0)
        Me.Frame12.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame12.Location = New System.Drawing.Point(19, 157)
        Me.Frame12.Name = "Frame12"
        Me.Frame12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame12.Size = New System.Drawing.Size(225, 145)
        Me.Frame12.TabIndex = 82
        Me.Frame12.TabStop = False
        Me.Frame12.Text = "5."
        '
        'Frame10
        '
        Me.Frame10.BackColor = System.Drawing.SystemColors.Control
        Me.Frame10.Controls.Add(Me._optEmpPaidtoThirdPartyIsInc_0)
        Me.Frame10.Controls.Add(Me._optEmpPaidtoThirdPartyIsInc_1)
        Me.Frame10.Controls.Add(Me._Label9_0)
        Me.Frame10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Frame10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame10.Location = New System.Drawing.Point(8, 77)
        Me.Frame10.Name = "Frame10"
        Me.Frame10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame10.Size = New System.Drawing.Size(201, 57)
        Me.Frame10.TabIndex = 144
        '
        '_optEmpPaidtoThirdPartyIsInc_0
        '
        Me._optEmpPaidtoThirdPartyIsInc_0.BackColor = System.Drawing.SystemColors.Control
        Me._optEmpPaidtoThirdPartyIsInc_0.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._optEmpPaidtoThirdPartyIsInc_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optEmpPaidtoThirdPartyIsInc_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optEmpPaidtoThirdPartyIsInc_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optEmpPaidtoThirdPartyIsInc_0.Location = New System.Drawing.Point(8, 40)
        Me._optEmpPaidtoThirdPartyIsInc_0.Name = "_optEmpPaidtoThirdPartyIsInc_0"
        Me._optEmpPaidtoThirdPartyIsInc_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optEmpPaidtoThirdPartyIsInc_0.Size = New System.Drawing.Size(53, 19)
        Me._optEmpPaidtoThirdPartyIsInc_0.TabIndex = 19
        Me._optEmpPaidtoThirdPartyIsInc_0.TabStop = True
        Me._optEmpPaidtoThirdPartyIsInc_0.Text = "Yes"
        Me._optEmpPaidtoThirdPartyIsInc_0.UseVisualStyleBackColor = False
        '
        '_optEmpPaidtoThirdPartyIsInc_1
        '
        Me._optEmpPaidtoThirdPartyIsInc_1.BackColor = System.Drawing.SystemColors.Control
        Me._optEmpPaidtoThirdPartyIsInc_1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._optEmpPaidtoThirdPartyIsInc_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optEmpPaidtoThirdPartyIsInc_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optEmpPaidtoThirdPartyIsInc_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optEmpPaidtoThirdPartyIsInc_1.Location = New System.Drawing.Point(133, 40)
        Me._optEmpPaidtoThirdPartyIsInc_1.Name = "_optEmpPaidtoThirdPartyIsInc_1"
        Me._optEmpPaidtoThirdPartyIsInc_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optEmpPaidtoThirdPartyIsInc_1.Size = New System.Drawing.Size(52, 19)
        Me._optEmpPaidtoThirdPartyIsInc_1.TabIndex = 20
        Me._optEmpPaidtoThirdPartyIsInc_1.TabStop = True
        Me._optEmpPaidtoThirdPartyIsInc_1.Text = "No"
        Me._optEmpPaidtoThirdPartyIsInc_1.UseVisualStyleBackColor = False
        '
        '_Label9_0
        '
        Me._Label9_0.BackColor = System.Drawing.SystemColors.Control
        Me._Label9_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label9_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label9_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label9_0.Location = New System.Drawing.Point(0, 8)
        Me._Label9_0.Name = "_Label9_0"
        Me._Label9_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label9_0.Size = New System.Drawing.Size(201, 33)
        Me._Label9_0.TabIndex = 145
        Me._Label9_0.Text = "If ""Yes', have you included this pay on their P14?"
        '
        '_optEmpPaidtoThirdParty_1
        '
        Me._optEmpPaidtoThirdParty_1.BackColor = System.Drawing.SystemColors.Control
        Me._optEmpPaidtoThirdParty_1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._optEmpPaidtoThirdParty_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optEmpPaidtoThirdParty_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optEmpPaidtoThirdParty_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optEmpPaidtoThirdParty_1.Location = New System.Drawing.Point(131, 53)
        Me._optEmpPaidtoThirdParty_1.Name = "_optEmpPaidtoThirdParty_1"
        Me._optEmpPaidtoThirdParty_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optEmpPaidtoThirdParty_1.Size = New System.Drawing.Size(62, 18)
        Me._optEmpPaidtoThirdParty_1.TabIndex = 18
        Me._optEmpPaidtoThirdParty_1.TabStop = True
        Me._optEmpPaidtoThirdParty_1.Text = "No"
        Me._optEmpPaidtoThirdParty_1.UseVisualStyleBackColor = False
        '
        '_optEmpPaidtoThirdParty_0
        '
        Me._optEmpPaidtoThirdParty_0.BackColor = System.Drawing.SystemColors.Control
        Me._optEmpPaidtoThirdParty_0.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._optEmpPaidtoThirdParty_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optEmpPaidtoThirdParty_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optEmpPaidtoThirdParty_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optEmpPaidtoThirdParty_0.Location = New System.Drawing.Point(16, 53)
        Me._optEmpPaidtoThirdParty_0.Name = "_optEmpPaidtoThirdParty_0"
        Me._optEmpPaidtoThirdParty_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optEmpPaidtoThirdParty_0.Size = New System.Drawing.Size(53, 18)
        Me._optEmpPaidtoThirdParty_0.TabIndex = 17
        Me._optEmpPaidtoThirdParty_0.TabStop = True
        Me._optEmpPaidtoThirdParty_0.Text = "Yes"
        Me._optEmpPaidtoThirdParty_0.UseVisualStyleBackColor = False
        '
        '_Label8_0
        '
        Me._Label8_0.BackColor = System.Drawing.SystemColors.Control
        Me._Label8_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label8_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label8_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label8_0.Location = New System.Drawing.Point(8, 16)
        Me._Label8_0.Name = "_Label8_0"
        Me._Label8_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label8_0.Size = New System.Drawing.Size(185, 41)
        Me._Label8_0.TabIndex = 82
        Me._Label8_0.Text = "Have you paid any of an employee's pay to someone other than the employee, for ex" & _
            "ample, to a school?"
        '
        'Frame9
        '
        Me.Frame9.BackColor = System.Drawing.SystemColors.Control
        Me.Frame9.Controls.Add(Me.Frame11)
        Me.Frame9.Controls.Add(Me._optEmpOutOfUK_1)
        Me.Frame9.Controls.Add(Me._optEmpOutOfUK_0)
        Me.Frame9.Controls.Add(Me._Label6_0)
        Me.Frame9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame9.Location = New System.Drawing.Point(19, 6)
        Me.Frame9.Name = "Frame9"
        Me.Frame9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame9.Size = New System.Drawing.Size(225, 145)
        Me.Frame9.TabIndex = 81
        Me.Frame9.TabStop = False
        Me.Frame9.Text = "4."
        '
        'Frame11
        '
        Me.Frame11.BackColor = System.Drawing.SystemColors.Control
        Me.Frame11.Controls.Add(Me._optEmpOutOfUKIsInc_1)
        Me.Frame11.Controls.Add(Me._optEmpOutOfUKIsInc_0)
        Me.Frame11.Controls.Add(Me._Label7_0)
        Me.Frame11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Frame11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame11.Location = New System.Drawing.Point(8, 86)
        Me.Frame11.Name = "Frame11"
        Me.Frame11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame11.Size = New System.Drawing.Size(201, 51)
        Me.Frame11.TabIndex = 146
        '
        '_optEmpOutOfUKIsInc_1
        '
        Me._optEmpOutOfUKIsInc_1.BackColor = System.Drawing.SystemColors.Control
        Me._optEmpOutOfUKIsInc_1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._optEmpOutOfUKIsInc_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optEmpOutOfUKIsInc_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optEmpOutOfUKIsInc_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optEmpOutOfUKIsInc_1.Location = New System.Drawing.Point(133, 20)
        Me._optEmpOutOfUKIsInc_1.Name = "_optEmpOutOfUKIsInc_1"
        Me._optEmpOutOfUKIsInc_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optEmpOutOfUKIsInc_1.Size = New System.Drawing.Size(52, 17)
        Me._optEmpOutOfUKIsInc_1.TabIndex = 16
        Me._optEmpOutOfUKIsInc_1.TabStop = True
        Me._optEmpOutOfUKIsInc_1.Text = "No"
        Me._optEmpOutOfUKIsInc_1.UseVisualStyleBackColor = False
        '
        '_optEmpOutOfUKIsInc_0
        '
        Me._optEmpOutOfUKIsInc_0.BackColor = System.Drawing.SystemColors.Control
        Me._optEmpOutOfUKIsInc_0.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._optEmpOutOfUKIsInc_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optEmpOutOfUKIsInc_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optEmpOutOfUKIsInc_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optEmpOutOfUKIsInc_0.Location = New System.Drawing.Point(0, 21)
        Me._optEmpOutOfUKIsInc_0.Name = "_optEmpOutOfUKIsInc_0"
        Me._optEmpOutOfUKIsInc_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optEmpOutOfUKIsInc_0.Size = New System.Drawing.Size(61, 19)
        Me._optEmpOutOfUKIsInc_0.TabIndex = 15
        Me._optEmpOutOfUKIsInc_0.TabStop = True
        Me._optEmpOutOfUKIsInc_0.Text = "Yes"
        Me._optEmpOutOfUKIsInc_0.UseVisualStyleBackColor = False
        '
        '_Label7_0
        '
        Me._Label7_0.BackColor = System.Drawing.SystemColors.Control
        Me._Label7_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label7_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label7_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label7_0.Location = New System.Drawing.Point(2, 0)
        Me._Label7_0.Name = "_Label7_0"
        Me._Label7_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label7_0.Size = New System.Drawing.Size(209, 17)
        Me._Label7_0.TabIndex = 147
        Me._Label7_0.Text = "If 'Yes', have you sent a P14 for them?"
        '
        '_optEmpOutOfUK_1
        '
        Me._optEmpOutOfUK_1.BackColor = System.Drawing.SystemColors.Control
        Me._optEmpOutOfUK_1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._optEmpOutOfUK_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optEmpOutOfUK_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optEmpOutOfUK_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optEmpOutOfUK_1.Location = New System.Drawing.Point(141, 64)
        Me._optEmpOutOfUK_1.Name = "_optEmpOutOfUK_1"
        Me._optEmpOutOfUK_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optEmpOutOfUK_1.Size = New System.Drawing.Size(52, 16)
        Me._optEmpOutOfUK_1.TabIndex = 14
        Me._optEmpOutOfUK_1.TabStop = True
        Me._optEmpOutOfUK_1.Text = "No"
        Me._optEmpOutOfUK_1.UseVisualStyleBackColor = False
        '
        '_optEmpOutOfUK_0
        '
        Me._optEmpOutOfUK_0.BackColor = System.Drawing.SystemColors.Control
        Me._optEmpOutOfUK_0.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._optEmpOutOfUK_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optEmpOutOfUK_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optEmpOutOfUK_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optEmpOutOfUK_0.Location = New System.Drawing.Point(8, 64)
        Me._optEmpOutOfUK_0.Name = "_optEmpOutOfUK_0"
        Me._optEmpOutOfUK_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optEmpOutOfUK_0.Size = New System.Drawing.Size(61, 16)
        Me._optEmpOutOfUK_0.TabIndex = 13
        Me._optEmpOutOfUK_0.TabStop = True
        Me._optEmpOutOfUK_0.Text = "Yes"
        Me._optEmpOutOfUK_0.UseVisualStyleBackColor = False
        '
        '_Label6_0
        '
        Me._Label6_0.BackColor = System.Drawing.SystemColors.Control
        Me._Label6_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label6_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label6_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label6_0.Location = New System.Drawing.Point(13, 16)
        Me._Label6_0.Name = "_Label6_0"
        Me._Label6_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label6_0.Size = New System.Drawing.Size(201, 58)
        Me._Label6_0.TabIndex = 83
        Me._Label6_0.Text = "Did anyone employed by a person or company outside the UK work for you in the UK f" & _
            "or 30 or more days in a row?"
        '
        '_tabP35_TabPage3
        '
        Me._tabP35_TabPage3.Controls.Add(Me.grpTaxNI)
        Me._tabP35_TabPage3.Location = New System.Drawing.Point(4, 22)
        Me._tabP35_TabPage3.Name = "_tabP35_TabPage3"
        Me._tabP35_TabPage3.Size = New System.Drawing.Size(525, 319)
        Me._tabP35_TabPage3.TabIndex = 3
        Me._tabP35_TabPage3.Text = "Tax and NI"
        '
        'grpTaxNI
        '
        Me.grpTaxNI.Controls.Add(Me.lblTaxYear3)
        Me.grpTaxNI.Controls.Add(Me.Label1)
        Me.grpTaxNI.Controls.Add(Me._Label2_1)
        Me.grpTaxNI.Controls.Add(Me._Label3_1)
        Me.grpTaxNI.Controls.Add(Me._Label5_1)
        Me.grpTaxNI.Controls.Add(Me._Label6_1)
        Me.grpTaxNI.Controls.Add(Me._Label7_1)
        Me.grpTaxNI.Controls.Add(Me._Label8_1)
        Me.grpTaxNI.Controls.Add(Me._Label9_1)
        Me.grpTaxNI.Controls.Add(Me._Label10_1)
        Me.grpTaxNI.Controls.Add(Me._Label11_1)
        Me.grpTaxNI.Controls.Add(Me.Label12)
        Me.grpTaxNI.Controls.Add(Me.Label13)
        Me.grpTaxNI.Controls.Add(Me.Label14)
        Me.grpTaxNI.Controls.Add(Me.Label15)
        Me.grpTaxNI.Controls.Add(Me.txtSLoanDed)
        Me.grpTaxNI.Controls.Add(Me.txtTotalTaxandNic)
        Me.grpTaxNI.Controls.Add(Me.txtTaxAdvance)
        Me.grpTaxNI.Controls.Add(Me.txtTotalTax)
        Me.grpTaxNI.Controls.Add(Me.txtTotalNICs)
        Me.grpTaxNI.Controls.Add(Me.txtTotalTaxBox8)
        Me.grpTaxNI.Controls.Add(Me.txtTotalbox11)
        Me.grpTaxNI.Location = New System.Drawing.Point(5, 5)
        Me.grpTaxNI.Name = "grpTaxNI"
        Me.grpTaxNI.Size = New System.Drawing.Size(511, 310)
        Me.grpTaxNI.TabIndex = 0
        Me.grpTaxNI.TabStop = False
        '
        'lblTaxYear3
        '
        Me.lblTaxYear3.AutoSize = True
        Me.lblTaxYear3.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTaxYear3.Location = New System.Drawing.Point(403, 51)
        Me.lblTaxYear3.Name = "lblTaxYear3"
        Me.lblTaxYear3.Size = New System.Drawing.Size(93, 22)
        Me.lblTaxYear3.TabIndex = 164
        Me.lblTaxYear3.Text = "Tax Year"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(15, 45)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(73, 17)
        Me.Label1.TabIndex = 150
        Me.Label1.Text = "Total NICs"
        '
        '_Label2_1
        '
        Me._Label2_1.BackColor = System.Drawing.SystemColors.Control
        Me._Label2_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label2_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label2_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label2_1.Location = New System.Drawing.Point(15, 69)
        Me._Label2_1.Name = "_Label2_1"
        Me._Label2_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label2_1.Size = New System.Drawing.Size(105, 17)
        Me._Label2_1.TabIndex = 151
        Me._Label2_1.Text = "Total Tax "
        '
        '_Label3_1
        '
        Me._Label3_1.BackColor = System.Drawing.SystemColors.Control
        Me._Label3_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label3_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label3_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label3_1.Location = New System.Drawing.Point(15, 93)
        Me._Label3_1.Name = "_Label3_1"
        Me._Label3_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label3_1.Size = New System.Drawing.Size(113, 41)
        Me._Label3_1.TabIndex = 152
        Me._Label3_1.Text = "Advance received from Inland Revenue to refund tax"
        '
        '_Label5_1
        '
        Me._Label5_1.BackColor = System.Drawing.SystemColors.Control
        Me._Label5_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label5_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label5_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label5_1.Location = New System.Drawing.Point(15, 141)
        Me._Label5_1.Name = "_Label5_1"
        Me._Label5_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label5_1.Size = New System.Drawing.Size(105, 17)
        Me._Label5_1.TabIndex = 153
        Me._Label5_1.Text = "Total Tax (6 + 7)"
        '
        '_Label6_1
        '
        Me._Label6_1.BackColor = System.Drawing.SystemColors.Control
        Me._Label6_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label6_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label6_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label6_1.Location = New System.Drawing.Point(15, 181)
        Me._Label6_1.Name = "_Label6_1"
        Me._Label6_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label6_1.Size = New System.Drawing.Size(105, 33)
        Me._Label6_1.TabIndex = 154
        Me._Label6_1.Text = "Total Tax and NICs (3+8)"
        '
        '_Label7_1
        '
        Me._Label7_1.BackColor = System.Drawing.SystemColors.Control
        Me._Label7_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._Label7_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label7_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label7_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label7_1.Location = New System.Drawing.Point(135, 45)
        Me._Label7_1.Name = "_Label7_1"
        Me._Label7_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label7_1.Size = New System.Drawing.Size(26, 17)
        Me._Label7_1.TabIndex = 155
        Me._Label7_1.Text = "3"
        '
        '_Label8_1
        '
        Me._Label8_1.BackColor = System.Drawing.SystemColors.Control
        Me._Label8_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._Label8_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label8_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label8_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label8_1.Location = New System.Drawing.Point(135, 69)
        Me._Label8_1.Name = "_Label8_1"
        Me._Label8_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label8_1.Size = New System.Drawing.Size(26, 17)
        Me._Label8_1.TabIndex = 156
        Me._Label8_1.Text = "6"
        '
        '_Label9_1
        '
        Me._Label9_1.BackColor = System.Drawing.SystemColors.Control
        Me._Label9_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._Label9_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label9_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label9_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label9_1.Location = New System.Drawing.Point(135, 101)
        Me._Label9_1.Name = "_Label9_1"
        Me._Label9_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label9_1.Size = New System.Drawing.Size(26, 17)
        Me._Label9_1.TabIndex = 157
        Me._Label9_1.Text = "7"
        '
        '_Label10_1
        '
        Me._Label10_1.BackColor = System.Drawing.SystemColors.Control
        Me._Label10_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._Label10_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label10_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label10_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label10_1.Location = New System.Drawing.Point(135, 141)
        Me._Label10_1.Name = "_Label10_1"
        Me._Label10_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label10_1.Size = New System.Drawing.Size(26, 17)
        Me._Label10_1.TabIndex = 158
        Me._Label10_1.Text = "8"
        '
        '_Label11_1
        '
        Me._Label11_1.BackColor = System.Drawing.SystemColors.Control
        Me._Label11_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._Label11_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label11_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label11_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label11_1.Location = New System.Drawing.Point(135, 181)
        Me._Label11_1.Name = "_Label11_1"
        Me._Label11_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label11_1.Size = New System.Drawing.Size(26, 17)
        Me._Label11_1.TabIndex = 159
        Me._Label11_1.Text = "9"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(135, 213)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(26, 17)
        Me.Label12.TabIndex = 160
        Me.Label12.Text = "10"
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(15, 213)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(113, 33)
        Me.Label13.TabIndex = 161
        Me.Label13.Text = "Total Student Loan deductions"
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(135, 245)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(26, 17)
        Me.Label14.TabIndex = 162
        Me.Label14.Text = "11"
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(15, 245)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(89, 17)
        Me.Label15.TabIndex = 163
        Me.Label15.Text = "9 + 10"
        '
        'txtSLoanDed
        '
        Me.txtSLoanDed.AcceptsReturn = True
        Me.txtSLoanDed.BackColor = System.Drawing.SystemColors.Window
        Me.txtSLoanDed.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSLoanDed.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSLoanDed.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSLoanDed.Location = New System.Drawing.Point(167, 213)
        Me.txtSLoanDed.MaxLength = 13
        Me.txtSLoanDed.Name = "txtSLoanDed"
        Me.txtSLoanDed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSLoanDed.Size = New System.Drawing.Size(121, 20)
        Me.txtSLoanDed.TabIndex = 148
        Me.txtSLoanDed.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotalTaxandNic
        '
        Me.txtTotalTaxandNic.AcceptsReturn = True
        Me.txtTotalTaxandNic.BackColor = System.Drawing.SystemColors.Window
        Me.txtTotalTaxandNic.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTotalTaxandNic.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalTaxandNic.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTotalTaxandNic.Location = New System.Drawing.Point(167, 181)
        Me.txtTotalTaxandNic.MaxLength = 13
        Me.txtTotalTaxandNic.Name = "txtTotalTaxandNic"
        Me.txtTotalTaxandNic.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTotalTaxandNic.Size = New System.Drawing.Size(121, 20)
        Me.txtTotalTaxandNic.TabIndex = 147
        Me.txtTotalTaxandNic.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTaxAdvance
        '
        Me.txtTaxAdvance.AcceptsReturn = True
        Me.txtTaxAdvance.BackColor = System.Drawing.SystemColors.Window
        Me.txtTaxAdvance.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTaxAdvance.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTaxAdvance.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTaxAdvance.Location = New System.Drawing.Point(167, 101)
        Me.txtTaxAdvance.MaxLength = 13
        Me.txtTaxAdvance.Name = "txtTaxAdvance"
        Me.txtTaxAdvance.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTaxAdvance.Size = New System.Drawing.Size(121, 20)
        Me.txtTaxAdvance.TabIndex = 145
        Me.txtTaxAdvance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotalTax
        '
        Me.txtTotalTax.AcceptsReturn = True
        Me.txtTotalTax.BackColor = System.Drawing.SystemColors.Window
        Me.txtTotalTax.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTotalTax.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalTax.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTotalTax.Location = New System.Drawing.Point(167, 69)
        Me.txtTotalTax.MaxLength = 13
        Me.txtTotalTax.Name = "txtTotalTax"
        Me.txtTotalTax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTotalTax.Size = New System.Drawing.Size(121, 20)
        Me.txtTotalTax.TabIndex = 144
        Me.txtTotalTax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotalNICs
        '
        Me.txtTotalNICs.AcceptsReturn = True
        Me.txtTotalNICs.BackColor = System.Drawing.SystemColors.Window
        Me.txtTotalNICs.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTotalNICs.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalNICs.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTotalNICs.Location = New System.Drawing.Point(167, 45)
        Me.txtTotalNICs.MaxLength = 13
        Me.txtTotalNICs.Name = "txtTotalNICs"
        Me.txtTotalNICs.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTotalNICs.Size = New System.Drawing.Size(121, 20)
        Me.txtTotalNICs.TabIndex = 143
        Me.txtTotalNICs.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotalTaxBox8
        '
        Me.txtTotalTaxBox8.AcceptsReturn = True
        Me.txtTotalTaxBox8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtTotalTaxBox8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTotalTaxBox8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalTaxBox8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTotalTaxBox8.Location = New System.Drawing.Point(167, 141)
        Me.txtTotalTaxBox8.MaxLength = 0
        Me.txtTotalTaxBox8.Name = "txtTotalTaxBox8"
        Me.txtTotalTaxBox8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTotalTaxBox8.Size = New System.Drawing.Size(121, 20)
        Me.txtTotalTaxBox8.TabIndex = 146
        Me.txtTotalTaxBox8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotalbox11
        '
        Me.txtTotalbox11.AcceptsReturn = True
        Me.txtTotalbox11.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtTotalbox11.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTotalbox11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalbox11.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTotalbox11.Location = New System.Drawing.Point(167, 245)
        Me.txtTotalbox11.MaxLength = 0
        Me.txtTotalbox11.Name = "txtTotalbox11"
        Me.txtTotalbox11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTotalbox11.Size = New System.Drawing.Size(121, 20)
        Me.txtTotalbox11.TabIndex = 149
        Me.txtTotalbox11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_tabP35_TabPage4
        '
        Me._tabP35_TabPage4.Controls.Add(Me.grpStatutory)
        Me._tabP35_TabPage4.Location = New System.Drawing.Point(4, 22)
        Me._tabP35_TabPage4.Name = "_tabP35_TabPage4"
        Me._tabP35_TabPage4.Size = New System.Drawing.Size(525, 319)
        Me._tabP35_TabPage4.TabIndex = 4
        Me._tabP35_TabPage4.Text = "Statutory"
        '
        'grpStatutory
        '
        Me.grpStatutory.Controls.Add(Me.Label60)
        Me.grpStatutory.Controls.Add(Me.Label56)
        Me.grpStatutory.Controls.Add(Me.Label54)
        Me.grpStatutory.Controls.Add(Me.Label52)
        Me.grpStatutory.Controls.Add(Me.txtASPPCompensation)
        Me.grpStatutory.Controls.Add(Me.txtASPPRecovered)
        Me.grpStatutory.Controls.Add(Me.lblTaxYear5)
        Me.grpStatutory.Controls.Add(Me.Label17)
        Me.grpStatutory.Controls.Add(Me.Label18)
        Me.grpStatutory.Controls.Add(Me.Label19)
        Me.grpStatutory.Controls.Add(Me.Label20)
        Me.grpStatutory.Controls.Add(Me.Label21)
        Me.grpStatutory.Controls.Add(Me.Label22)
        Me.grpStatutory.Controls.Add(Me.Label23)
        Me.grpStatutory.Controls.Add(Me.Label24)
        Me.grpStatutory.Controls.Add(Me.Label25)
        Me.grpStatutory.Controls.Add(Me.Label26)
        Me.grpStatutory.Controls.Add(Me.Label27)
        Me.grpStatutory.Controls.Add(Me.Label28)
        Me.grpStatutory.Controls.Add(Me.Label29)
        Me.grpStatutory.Controls.Add(Me.Label30)
        Me.grpStatutory.Controls.Add(Me.Label31)
        Me.grpStatutory.Controls.Add(Me.Label32)
        Me.grpStatutory.Controls.Add(Me.Label33)
        Me.grpStatutory.Controls.Add(Me.Label34)
        Me.grpStatutory.Controls.Add(Me.Label35)
        Me.grpStatutory.Controls.Add(Me.Label41)
        Me.grpStatutory.Controls.Add(Me.Label16)
        Me.grpStatutory.Controls.Add(Me.Label59)
        Me.grpStatutory.Controls.Add(Me.txtSSPSMPFunding)
        Me.grpStatutory.Controls.Add(Me.txtSAPCompensation)
        Me.grpStatutory.Controls.Add(Me.txtSAPRecovered)
        Me.grpStatutory.Controls.Add(Me.txtOSPPCompensation)
        Me.grpStatutory.Controls.Add(Me.txtSMPCompensation)
        Me.grpStatutory.Controls.Add(Me.txtSSPRecovered)
        Me.grpStatutory.Controls.Add(Me.txtSMPRecovered)
        Me.grpStatutory.Controls.Add(Me.txtOSPPRecovered)
        Me.grpStatutory.Controls.Add(Me.txtStatutoryPaymentsRec)
        Me.grpStatutory.Controls.Add(Me.txtTotalBox21)
        Me.grpStatutory.Controls.Add(Me.txtTotalBox22)
        Me.grpStatutory.Location = New System.Drawing.Point(5, 5)
        Me.grpStatutory.Name = "grpStatutory"
        Me.grpStatutory.Size = New System.Drawing.Size(510, 315)
        Me.grpStatutory.TabIndex = 0
        Me.grpStatutory.TabStop = False
        '
        'Label60
        '
        Me.Label60.BackColor = System.Drawing.SystemColors.Control
        Me.Label60.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label60.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label60.Location = New System.Drawing.Point(27, 129)
        Me.Label60.Name = "Label60"
        Me.Label60.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label60.Size = New System.Drawing.Size(148, 17)
        Me.Label60.TabIndex = 191
        Me.Label60.Text = "NIC Compensation on ASPP"
        '
        'Label56
        '
        Me.Label56.BackColor = System.Drawing.SystemColors.Control
        Me.Label56.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label56.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label56.Location = New System.Drawing.Point(27, 110)
        Me.Label56.Name = "Label56"
        Me.Label56.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label56.Size = New System.Drawing.Size(117, 17)
        Me.Label56.TabIndex = 190
        Me.Label56.Text = "ASPP Recovered"
        '
        'Label54
        '
        Me.Label54.BackColor = System.Drawing.SystemColors.Control
        Me.Label54.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label54.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label54.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label54.Location = New System.Drawing.Point(181, 282)
        Me.Label54.Name = "Label54"
        Me.Label54.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label54.Size = New System.Drawing.Size(25, 17)
        Me.Label54.TabIndex = 189
        Me.Label54.Text = "24"
        '
        'Label52
        '
        Me.Label52.BackColor = System.Drawing.SystemColors.Control
        Me.Label52.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label52.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label52.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label52.Location = New System.Drawing.Point(181, 259)
        Me.Label52.Name = "Label52"
        Me.Label52.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label52.Size = New System.Drawing.Size(25, 17)
        Me.Label52.TabIndex = 188
        Me.Label52.Text = "23"
        '
        'txtASPPCompensation
        '
        Me.txtASPPCompensation.AcceptsReturn = True
        Me.txtASPPCompensation.BackColor = System.Drawing.SystemColors.Window
        Me.txtASPPCompensation.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtASPPCompensation.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtASPPCompensation.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtASPPCompensation.Location = New System.Drawing.Point(211, 128)
        Me.txtASPPCompensation.MaxLength = 13
        Me.txtASPPCompensation.Name = "txtASPPCompensation"
        Me.txtASPPCompensation.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtASPPCompensation.Size = New System.Drawing.Size(121, 20)
        Me.txtASPPCompensation.TabIndex = 158
        Me.txtASPPCompensation.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtASPPRecovered
        '
        Me.txtASPPRecovered.AcceptsReturn = True
        Me.txtASPPRecovered.BackColor = System.Drawing.SystemColors.Window
        Me.txtASPPRecovered.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtASPPRecovered.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtASPPRecovered.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtASPPRecovered.Location = New System.Drawing.Point(211, 108)
        Me.txtASPPRecovered.MaxLength = 13
        Me.txtASPPRecovered.Name = "txtASPPRecovered"
        Me.txtASPPRecovered.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtASPPRecovered.Size = New System.Drawing.Size(121, 20)
        Me.txtASPPRecovered.TabIndex = 157
        Me.txtASPPRecovered.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTaxYear5
        '
        Me.lblTaxYear5.AutoSize = True
        Me.lblTaxYear5.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTaxYear5.Location = New System.Drawing.Point(403, 51)
        Me.lblTaxYear5.Name = "lblTaxYear5"
        Me.lblTaxYear5.Size = New System.Drawing.Size(93, 22)
        Me.lblTaxYear5.TabIndex = 185
        Me.lblTaxYear5.Text = "Tax Year"
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(27, 16)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(117, 16)
        Me.Label17.TabIndex = 163
        Me.Label17.Text = "SSP Recovered"
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(179, 34)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(25, 17)
        Me.Label18.TabIndex = 164
        Me.Label18.Text = "13"
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.SystemColors.Control
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label19.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(27, 34)
        Me.Label19.Name = "Label19"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label19.Size = New System.Drawing.Size(130, 17)
        Me.Label19.TabIndex = 165
        Me.Label19.Text = "SMP Recovered"
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.SystemColors.Control
        Me.Label20.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label20.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(179, 53)
        Me.Label20.Name = "Label20"
        Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label20.Size = New System.Drawing.Size(25, 17)
        Me.Label20.TabIndex = 166
        Me.Label20.Text = "14"
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.SystemColors.Control
        Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label21.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(27, 53)
        Me.Label21.Name = "Label21"
        Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label21.Size = New System.Drawing.Size(148, 17)
        Me.Label21.TabIndex = 167
        Me.Label21.Text = "NIC Compensation on SMP"
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.SystemColors.Control
        Me.Label22.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label22.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label22.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(180, 72)
        Me.Label22.Name = "Label22"
        Me.Label22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label22.Size = New System.Drawing.Size(25, 17)
        Me.Label22.TabIndex = 168
        Me.Label22.Text = "15"
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.SystemColors.Control
        Me.Label23.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label23.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(27, 72)
        Me.Label23.Name = "Label23"
        Me.Label23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label23.Size = New System.Drawing.Size(117, 17)
        Me.Label23.TabIndex = 169
        Me.Label23.Text = "OSPP Recovered"
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.SystemColors.Control
        Me.Label24.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label24.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label24.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label24.Location = New System.Drawing.Point(179, 91)
        Me.Label24.Name = "Label24"
        Me.Label24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label24.Size = New System.Drawing.Size(25, 17)
        Me.Label24.TabIndex = 170
        Me.Label24.Text = "16"
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.SystemColors.Control
        Me.Label25.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label25.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label25.Location = New System.Drawing.Point(27, 91)
        Me.Label25.Name = "Label25"
        Me.Label25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label25.Size = New System.Drawing.Size(148, 17)
        Me.Label25.TabIndex = 171
        Me.Label25.Text = "NIC Compensation on OSPP"
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.SystemColors.Control
        Me.Label26.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label26.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label26.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label26.Location = New System.Drawing.Point(180, 110)
        Me.Label26.Name = "Label26"
        Me.Label26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label26.Size = New System.Drawing.Size(25, 17)
        Me.Label26.TabIndex = 172
        Me.Label26.Text = "17"
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.SystemColors.Control
        Me.Label27.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label27.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.Location = New System.Drawing.Point(27, 148)
        Me.Label27.Name = "Label27"
        Me.Label27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label27.Size = New System.Drawing.Size(117, 17)
        Me.Label27.TabIndex = 173
        Me.Label27.Text = "SAP Recovered"
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.SystemColors.Control
        Me.Label28.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label28.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label28.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label28.Location = New System.Drawing.Point(180, 129)
        Me.Label28.Name = "Label28"
        Me.Label28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label28.Size = New System.Drawing.Size(25, 17)
        Me.Label28.TabIndex = 174
        Me.Label28.Text = "18"
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.SystemColors.Control
        Me.Label29.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label29.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label29.Location = New System.Drawing.Point(27, 167)
        Me.Label29.Name = "Label29"
        Me.Label29.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label29.Size = New System.Drawing.Size(148, 17)
        Me.Label29.TabIndex = 175
        Me.Label29.Text = "NIC Compensation on SAP"
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.SystemColors.Control
        Me.Label30.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label30.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label30.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label30.Location = New System.Drawing.Point(180, 148)
        Me.Label30.Name = "Label30"
        Me.Label30.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label30.Size = New System.Drawing.Size(25, 17)
        Me.Label30.TabIndex = 176
        Me.Label30.Text = "19"
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.SystemColors.Control
        Me.Label31.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label31.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label31.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label31.Location = New System.Drawing.Point(27, 195)
        Me.Label31.Name = "Label31"
        Me.Label31.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label31.Size = New System.Drawing.Size(105, 17)
        Me.Label31.TabIndex = 177
        Me.Label31.Text = "12 + 20"
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.SystemColors.Control
        Me.Label32.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label32.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label32.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label32.Location = New System.Drawing.Point(179, 167)
        Me.Label32.Name = "Label32"
        Me.Label32.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label32.Size = New System.Drawing.Size(25, 17)
        Me.Label32.TabIndex = 178
        Me.Label32.Text = "20"
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.SystemColors.Control
        Me.Label33.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label33.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label33.Location = New System.Drawing.Point(27, 218)
        Me.Label33.Name = "Label33"
        Me.Label33.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label33.Size = New System.Drawing.Size(148, 38)
        Me.Label33.TabIndex = 179
        Me.Label33.Text = "Funding received from HMRC to pay SSP/SMP/SAP/SPP"
        '
        'Label34
        '
        Me.Label34.BackColor = System.Drawing.SystemColors.Control
        Me.Label34.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label34.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label34.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label34.Location = New System.Drawing.Point(180, 195)
        Me.Label34.Name = "Label34"
        Me.Label34.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label34.Size = New System.Drawing.Size(25, 17)
        Me.Label34.TabIndex = 180
        Me.Label34.Text = "21"
        '
        'Label35
        '
        Me.Label35.BackColor = System.Drawing.SystemColors.Control
        Me.Label35.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label35.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label35.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label35.Location = New System.Drawing.Point(181, 222)
        Me.Label35.Name = "Label35"
        Me.Label35.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label35.Size = New System.Drawing.Size(25, 17)
        Me.Label35.TabIndex = 181
        Me.Label35.Text = "22"
        '
        'Label41
        '
        Me.Label41.BackColor = System.Drawing.SystemColors.Control
        Me.Label41.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label41.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label41.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label41.Location = New System.Drawing.Point(27, 256)
        Me.Label41.Name = "Label41"
        Me.Label41.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label41.Size = New System.Drawing.Size(105, 17)
        Me.Label41.TabIndex = 182
        Me.Label41.Text = "21 minus 22"
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(179, 15)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(25, 17)
        Me.Label16.TabIndex = 183
        Me.Label16.Text = "12"
        '
        'Label59
        '
        Me.Label59.BackColor = System.Drawing.SystemColors.Control
        Me.Label59.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label59.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label59.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label59.Location = New System.Drawing.Point(27, 282)
        Me.Label59.Name = "Label59"
        Me.Label59.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label59.Size = New System.Drawing.Size(105, 17)
        Me.Label59.TabIndex = 184
        Me.Label59.Text = "11 minus 23"
        '
        'txtSSPSMPFunding
        '
        Me.txtSSPSMPFunding.AcceptsReturn = True
        Me.txtSSPSMPFunding.BackColor = System.Drawing.SystemColors.Window
        Me.txtSSPSMPFunding.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSSPSMPFunding.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSSPSMPFunding.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSSPSMPFunding.Location = New System.Drawing.Point(211, 219)
        Me.txtSSPSMPFunding.MaxLength = 13
        Me.txtSSPSMPFunding.Name = "txtSSPSMPFunding"
        Me.txtSSPSMPFunding.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSSPSMPFunding.Size = New System.Drawing.Size(121, 20)
        Me.txtSSPSMPFunding.TabIndex = 162
        Me.txtSSPSMPFunding.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSAPCompensation
        '
        Me.txtSAPCompensation.AcceptsReturn = True
        Me.txtSAPCompensation.BackColor = System.Drawing.SystemColors.Window
        Me.txtSAPCompensation.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSAPCompensation.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSAPCompensation.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSAPCompensation.Location = New System.Drawing.Point(211, 167)
        Me.txtSAPCompensation.MaxLength = 13
        Me.txtSAPCompensation.Name = "txtSAPCompensation"
        Me.txtSAPCompensation.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSAPCompensation.Size = New System.Drawing.Size(121, 20)
        Me.txtSAPCompensation.TabIndex = 160
        Me.txtSAPCompensation.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSAPRecovered
        '
        Me.txtSAPRecovered.AcceptsReturn = True
        Me.txtSAPRecovered.BackColor = System.Drawing.SystemColors.Window
        Me.txtSAPRecovered.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSAPRecovered.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSAPRecovered.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSAPRecovered.Location = New System.Drawing.Point(211, 147)
        Me.txtSAPRecovered.MaxLength = 13
        Me.txtSAPRecovered.Name = "txtSAPRecovered"
        Me.txtSAPRecovered.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSAPRecovered.Size = New System.Drawing.Size(121, 20)
        Me.txtSAPRecovered.TabIndex = 159
        Me.txtSAPRecovered.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtOSPPCompensation
        '
        Me.txtOSPPCompensation.AcceptsReturn = True
        Me.txtOSPPCompensation.BackColor = System.Drawing.SystemColors.Window
        Me.txtOSPPCompensation.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtOSPPCompensation.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOSPPCompensation.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtOSPPCompensation.Location = New System.Drawing.Point(211, 89)
        Me.txtOSPPCompensation.MaxLength = 13
        Me.txtOSPPCompensation.Name = "txtOSPPCompensation"
        Me.txtOSPPCompensation.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtOSPPCompensation.Size = New System.Drawing.Size(121, 20)
        Me.txtOSPPCompensation.TabIndex = 156
        Me.txtOSPPCompensation.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSMPCompensation
        '
        Me.txtSMPCompensation.AcceptsReturn = True
        Me.txtSMPCompensation.BackColor = System.Drawing.SystemColors.Window
        Me.txtSMPCompensation.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSMPCompensation.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSMPCompensation.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSMPCompensation.Location = New System.Drawing.Point(211, 50)
        Me.txtSMPCompensation.MaxLength = 13
        Me.txtSMPCompensation.Name = "txtSMPCompensation"
        Me.txtSMPCompensation.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSMPCompensation.Size = New System.Drawing.Size(121, 20)
        Me.txtSMPCompensation.TabIndex = 154
        Me.txtSMPCompensation.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSSPRecovered
        '
        Me.txtSSPRecovered.AcceptsReturn = True
        Me.txtSSPRecovered.BackColor = System.Drawing.SystemColors.Window
        Me.txtSSPRecovered.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSSPRecovered.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSSPRecovered.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSSPRecovered.Location = New System.Drawing.Point(211, 12)
        Me.txtSSPRecovered.MaxLength = 13
        Me.txtSSPRecovered.Name = "txtSSPRecovered"
        Me.txtSSPRecovered.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSSPRecovered.Size = New System.Drawing.Size(121, 20)
        Me.txtSSPRecovered.TabIndex = 152
        Me.txtSSPRecovered.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSMPRecovered
        '
        Me.txtSMPRecovered.AcceptsReturn = True
        Me.txtSMPRecovered.BackColor = System.Drawing.SystemColors.Window
        Me.txtSMPRecovered.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSMPRecovered.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSMPRecovered.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSMPRecovered.Location = New System.Drawing.Point(211, 31)
        Me.txtSMPRecovered.MaxLength = 13
        Me.txtSMPRecovered.Name = "txtSMPRecovered"
        Me.txtSMPRecovered.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSMPRecovered.Size = New System.Drawing.Size(121, 20)
        Me.txtSMPRecovered.TabIndex = 153
        Me.txtSMPRecovered.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtOSPPRecovered
        '
        Me.txtOSPPRecovered.AcceptsReturn = True
        Me.txtOSPPRecovered.BackColor = System.Drawing.SystemColors.Window
        Me.txtOSPPRecovered.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtOSPPRecovered.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOSPPRecovered.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtOSPPRecovered.Location = New System.Drawing.Point(211, 70)
        Me.txtOSPPRecovered.MaxLength = 13
        Me.txtOSPPRecovered.Name = "txtOSPPRecovered"
        Me.txtOSPPRecovered.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtOSPPRecovered.Size = New System.Drawing.Size(121, 20)
        Me.txtOSPPRecovered.TabIndex = 155
        Me.txtOSPPRecovered.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtStatutoryPaymentsRec
        '
        Me.txtStatutoryPaymentsRec.AcceptsReturn = True
        Me.txtStatutoryPaymentsRec.BackColor = System.Drawing.SystemColors.Window
        Me.txtStatutoryPaymentsRec.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtStatutoryPaymentsRec.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStatutoryPaymentsRec.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtStatutoryPaymentsRec.Location = New System.Drawing.Point(211, 193)
        Me.txtStatutoryPaymentsRec.MaxLength = 0
        Me.txtStatutoryPaymentsRec.Name = "txtStatutoryPaymentsRec"
        Me.txtStatutoryPaymentsRec.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtStatutoryPaymentsRec.Size = New System.Drawing.Size(121, 20)
        Me.txtStatutoryPaymentsRec.TabIndex = 161
        Me.txtStatutoryPaymentsRec.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotalBox21
        '
        Me.txtTotalBox21.AcceptsReturn = True
        Me.txtTotalBox21.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtTotalBox21.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTotalBox21.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalBox21.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTotalBox21.Location = New System.Drawing.Point(211, 256)
        Me.txtTotalBox21.MaxLength = 0
        Me.txtTotalBox21.Name = "txtTotalBox21"
        Me.txtTotalBox21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTotalBox21.Size = New System.Drawing.Size(121, 20)
        Me.txtTotalBox21.TabIndex = 163
        Me.txtTotalBox21.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotalBox22
        '
        Me.txtTotalBox22.AcceptsReturn = True
        Me.txtTotalBox22.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtTotalBox22.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTotalBox22.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalBox22.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTotalBox22.Location = New System.Drawing.Point(211, 282)
        Me.txtTotalBox22.MaxLength = 0
        Me.txtTotalBox22.Name = "txtTotalBox22"
        Me.txtTotalBox22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTotalBox22.Size = New System.Drawing.Size(121, 20)
        Me.txtTotalBox22.TabIndex = 164
        Me.txtTotalBox22.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_tabP35_TabPage5
        '
        Me._tabP35_TabPage5.Controls.Add(Me.grpTotals)
        Me._tabP35_TabPage5.Location = New System.Drawing.Point(4, 22)
        Me._tabP35_TabPage5.Name = "_tabP35_TabPage5"
        Me._tabP35_TabPage5.Size = New System.Drawing.Size(525, 319)
        Me._tabP35_TabPage5.TabIndex = 5
        Me._tabP35_TabPage5.Text = "Totals"
        '
        'grpTotals
        '
        Me.grpTotals.Controls.Add(Me.lblTaxYear4)
        Me.grpTotals.Controls.Add(Me.txtSubContractors)
        Me.grpTotals.Controls.Add(Me.txtRevisedAmount)
        Me.grpTotals.Controls.Add(Me.txtNowPayable)
        Me.grpTotals.Controls.Add(Me.txtAmountPayableforYear)
        Me.grpTotals.Controls.Add(Me.txtTotalPaid)
        Me.grpTotals.Controls.Add(Me.txtIncentive)
        Me.grpTotals.Controls.Add(Me.txtCISDeductions)
        Me.grpTotals.Controls.Add(Me.Label38)
        Me.grpTotals.Controls.Add(Me.Label36)
        Me.grpTotals.Controls.Add(Me._Label4_1)
        Me.grpTotals.Controls.Add(Me.Label55)
        Me.grpTotals.Controls.Add(Me.Label53)
        Me.grpTotals.Controls.Add(Me.Label51)
        Me.grpTotals.Controls.Add(Me.Label50)
        Me.grpTotals.Controls.Add(Me.Label49)
        Me.grpTotals.Controls.Add(Me.Label48)
        Me.grpTotals.Controls.Add(Me.Label47)
        Me.grpTotals.Controls.Add(Me.Label46)
        Me.grpTotals.Controls.Add(Me.Label45)
        Me.grpTotals.Controls.Add(Me.Label44)
        Me.grpTotals.Controls.Add(Me.Label40)
        Me.grpTotals.Controls.Add(Me.Label39)
        Me.grpTotals.Controls.Add(Me.Label37)
        Me.grpTotals.Location = New System.Drawing.Point(5, 5)
        Me.grpTotals.Name = "grpTotals"
        Me.grpTotals.Size = New System.Drawing.Size(512, 313)
        Me.grpTotals.TabIndex = 0
        Me.grpTotals.TabStop = False
        '
        'lblTaxYear4
        '
        Me.lblTaxYear4.AutoSize = True
        Me.lblTaxYear4.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTaxYear4.Location = New System.Drawing.Point(403, 51)
        Me.lblTaxYear4.Name = "lblTaxYear4"
        Me.lblTaxYear4.Size = New System.Drawing.Size(93, 22)
        Me.lblTaxYear4.TabIndex = 183
        Me.lblTaxYear4.Text = "Tax Year"
        '
        'txtSubContractors
        '
        Me.txtSubContractors.AcceptsReturn = True
        Me.txtSubContractors.BackColor = System.Drawing.SystemColors.Window
        Me.txtSubContractors.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSubContractors.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSubContractors.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSubContractors.Location = New System.Drawing.Point(236, 24)
        Me.txtSubContractors.MaxLength = 13
        Me.txtSubContractors.Name = "txtSubContractors"
        Me.txtSubContractors.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSubContractors.Size = New System.Drawing.Size(121, 20)
        Me.txtSubContractors.TabIndex = 160
        Me.txtSubContractors.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtRevisedAmount
        '
        Me.txtRevisedAmount.AcceptsReturn = True
        Me.txtRevisedAmount.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtRevisedAmount.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRevisedAmount.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRevisedAmount.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRevisedAmount.Location = New System.Drawing.Point(236, 200)
        Me.txtRevisedAmount.MaxLength = 0
        Me.txtRevisedAmount.Name = "txtRevisedAmount"
        Me.txtRevisedAmount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRevisedAmount.Size = New System.Drawing.Size(121, 20)
        Me.txtRevisedAmount.TabIndex = 166
        Me.txtRevisedAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtNowPayable
        '
        Me.txtNowPayable.AcceptsReturn = True
        Me.txtNowPayable.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtNowPayable.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNowPayable.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNowPayable.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNowPayable.Location = New System.Drawing.Point(236, 136)
        Me.txtNowPayable.MaxLength = 0
        Me.txtNowPayable.Name = "txtNowPayable"
        Me.txtNowPayable.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNowPayable.Size = New System.Drawing.Size(121, 20)
        Me.txtNowPayable.TabIndex = 164
        Me.txtNowPayable.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtAmountPayableforYear
        '
        Me.txtAmountPayableforYear.AcceptsReturn = True
        Me.txtAmountPayableforYear.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtAmountPayableforYear.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAmountPayableforYear.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAmountPayableforYear.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAmountPayableforYear.Location = New System.Drawing.Point(236, 56)
        Me.txtAmountPayableforYear.MaxLength = 0
        Me.txtAmountPayableforYear.Name = "txtAmountPayableforYear"
        Me.txtAmountPayableforYear.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAmountPayableforYear.Size = New System.Drawing.Size(121, 20)
        Me.txtAmountPayableforYear.TabIndex = 161
        Me.txtAmountPayableforYear.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotalPaid
        '
        Me.txtTotalPaid.AcceptsReturn = True
        Me.txtTotalPaid.BackColor = System.Drawing.SystemColors.Window
        Me.txtTotalPaid.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTotalPaid.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalPaid.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTotalPaid.Location = New System.Drawing.Point(236, 88)
        Me.txtTotalPaid.MaxLength = 13
        Me.txtTotalPaid.Name = "txtTotalPaid"
        Me.txtTotalPaid.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTotalPaid.Size = New System.Drawing.Size(121, 20)
        Me.txtTotalPaid.TabIndex = 162
        Me.txtTotalPaid.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtIncentive
        '
        Me.txtIncentive.AcceptsReturn = True
        Me.txtIncentive.BackColor = System.Drawing.SystemColors.Window
        Me.txtIncentive.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtIncentive.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIncentive.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtIncentive.Location = New System.Drawing.Point(236, 112)
        Me.txtIncentive.MaxLength = 13
        Me.txtIncentive.Name = "txtIncentive"
        Me.txtIncentive.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtIncentive.Size = New System.Drawing.Size(121, 20)
        Me.txtIncentive.TabIndex = 163
        Me.txtIncentive.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCISDeductions
        '
        Me.txtCISDeductions.AcceptsReturn = True
        Me.txtCISDeductions.BackColor = System.Drawing.SystemColors.Window
        Me.txtCISDeductions.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCISDeductions.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCISDeductions.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCISDeductions.Location = New System.Drawing.Point(236, 176)
        Me.txtCISDeductions.MaxLength = 13
        Me.txtCISDeductions.Name = "txtCISDeductions"
        Me.txtCISDeductions.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCISDeductions.Size = New System.Drawing.Size(121, 20)
        Me.txtCISDeductions.TabIndex = 165
        Me.txtCISDeductions.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label38
        '
        Me.Label38.BackColor = System.Drawing.SystemColors.Control
        Me.Label38.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label38.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label38.Location = New System.Drawing.Point(44, 240)
        Me.Label38.Name = "Label38"
        Me.Label38.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label38.Size = New System.Drawing.Size(297, 49)
        Me.Label38.TabIndex = 182
        Me.Label38.Text = "Fill in box 30 only if you are a LIMITED COMPANY that has had CIS deductions made " & _
            "from payments received for work in the construction industry"
        '
        'Label36
        '
        Me.Label36.BackColor = System.Drawing.SystemColors.Control
        Me.Label36.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label36.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label36.Location = New System.Drawing.Point(44, 152)
        Me.Label36.Name = "Label36"
        Me.Label36.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label36.Size = New System.Drawing.Size(126, 24)
        Me.Label36.TabIndex = 181
        Me.Label36.Text = "26 minus (27+28)"
        '
        '_Label4_1
        '
        Me._Label4_1.BackColor = System.Drawing.SystemColors.Control
        Me._Label4_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label4_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label4_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label4_1.Location = New System.Drawing.Point(44, 24)
        Me._Label4_1.Name = "_Label4_1"
        Me._Label4_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label4_1.Size = New System.Drawing.Size(145, 32)
        Me._Label4_1.TabIndex = 180
        Me._Label4_1.Text = "Deductions made from subcontractors"
        '
        'Label55
        '
        Me.Label55.BackColor = System.Drawing.SystemColors.Control
        Me.Label55.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label55.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label55.Location = New System.Drawing.Point(44, 200)
        Me.Label55.Name = "Label55"
        Me.Label55.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label55.Size = New System.Drawing.Size(145, 33)
        Me.Label55.TabIndex = 179
        Me.Label55.Text = "Revised amount now payable (29 minus 30)"
        '
        'Label53
        '
        Me.Label53.BackColor = System.Drawing.SystemColors.Control
        Me.Label53.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label53.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label53.Location = New System.Drawing.Point(44, 176)
        Me.Label53.Name = "Label53"
        Me.Label53.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label53.Size = New System.Drawing.Size(137, 24)
        Me.Label53.TabIndex = 178
        Me.Label53.Text = "CIS Deductions suffered"
        '
        'Label51
        '
        Me.Label51.BackColor = System.Drawing.SystemColors.Control
        Me.Label51.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label51.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label51.Location = New System.Drawing.Point(44, 136)
        Me.Label51.Name = "Label51"
        Me.Label51.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label51.Size = New System.Drawing.Size(137, 17)
        Me.Label51.TabIndex = 177
        Me.Label51.Text = "NOW PAYABLE"
        '
        'Label50
        '
        Me.Label50.BackColor = System.Drawing.SystemColors.Control
        Me.Label50.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label50.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label50.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label50.Location = New System.Drawing.Point(196, 200)
        Me.Label50.Name = "Label50"
        Me.Label50.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label50.Size = New System.Drawing.Size(25, 17)
        Me.Label50.TabIndex = 176
        Me.Label50.Text = "31"
        '
        'Label49
        '
        Me.Label49.BackColor = System.Drawing.SystemColors.Control
        Me.Label49.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label49.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label49.Location = New System.Drawing.Point(44, 108)
        Me.Label49.Name = "Label49"
        Me.Label49.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label49.Size = New System.Drawing.Size(137, 27)
        Me.Label49.TabIndex = 175
        Me.Label49.Text = "Tax free Incentive payment Received during the year"
        '
        'Label48
        '
        Me.Label48.BackColor = System.Drawing.SystemColors.Control
        Me.Label48.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label48.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label48.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label48.Location = New System.Drawing.Point(196, 176)
        Me.Label48.Name = "Label48"
        Me.Label48.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label48.Size = New System.Drawing.Size(25, 17)
        Me.Label48.TabIndex = 174
        Me.Label48.Text = "30"
        '
        'Label47
        '
        Me.Label47.BackColor = System.Drawing.SystemColors.Control
        Me.Label47.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label47.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label47.Location = New System.Drawing.Point(44, 88)
        Me.Label47.Name = "Label47"
        Me.Label47.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label47.Size = New System.Drawing.Size(137, 20)
        Me.Label47.TabIndex = 173
        Me.Label47.Text = "NICs and Tax already paid"
        '
        'Label46
        '
        Me.Label46.BackColor = System.Drawing.SystemColors.Control
        Me.Label46.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label46.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label46.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label46.Location = New System.Drawing.Point(196, 136)
        Me.Label46.Name = "Label46"
        Me.Label46.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label46.Size = New System.Drawing.Size(25, 17)
        Me.Label46.TabIndex = 172
        Me.Label46.Text = "29"
        '
        'Label45
        '
        Me.Label45.BackColor = System.Drawing.SystemColors.Control
        Me.Label45.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label45.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label45.Location = New System.Drawing.Point(44, 56)
        Me.Label45.Name = "Label45"
        Me.Label45.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label45.Size = New System.Drawing.Size(145, 32)
        Me.Label45.TabIndex = 171
        Me.Label45.Text = "Amount payable for the year (24+25)"
        '
        'Label44
        '
        Me.Label44.BackColor = System.Drawing.SystemColors.Control
        Me.Label44.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label44.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label44.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label44.Location = New System.Drawing.Point(196, 112)
        Me.Label44.Name = "Label44"
        Me.Label44.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label44.Size = New System.Drawing.Size(25, 17)
        Me.Label44.TabIndex = 170
        Me.Label44.Text = "28"
        '
        'Label40
        '
        Me.Label40.BackColor = System.Drawing.SystemColors.Control
        Me.Label40.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label40.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label40.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label40.Location = New System.Drawing.Point(196, 88)
        Me.Label40.Name = "Label40"
        Me.Label40.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label40.Size = New System.Drawing.Size(25, 17)
        Me.Label40.TabIndex = 169
        Me.Label40.Text = "27"
        '
        'Label39
        '
        Me.Label39.BackColor = System.Drawing.SystemColors.Control
        Me.Label39.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label39.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label39.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label39.Location = New System.Drawing.Point(196, 56)
        Me.Label39.Name = "Label39"
        Me.Label39.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label39.Size = New System.Drawing.Size(25, 17)
        Me.Label39.TabIndex = 168
        Me.Label39.Text = "26"
        '
        'Label37
        '
        Me.Label37.BackColor = System.Drawing.SystemColors.Control
        Me.Label37.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label37.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label37.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label37.Location = New System.Drawing.Point(196, 24)
        Me.Label37.Name = "Label37"
        Me.Label37.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label37.Size = New System.Drawing.Size(25, 17)
        Me.Label37.TabIndex = 167
        Me.Label37.Text = "25"
        '
        'lblUniqueID
        '
        Me.lblUniqueID.BackColor = System.Drawing.SystemColors.Control
        Me.lblUniqueID.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblUniqueID.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUniqueID.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblUniqueID.Location = New System.Drawing.Point(200, 400)
        Me.lblUniqueID.Name = "lblUniqueID"
        Me.lblUniqueID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblUniqueID.Size = New System.Drawing.Size(65, 17)
        Me.lblUniqueID.TabIndex = 69
        Me.lblUniqueID.Text = "Unique ID"
        '
        'lblCompanyName
        '
        Me.lblCompanyName.BackColor = System.Drawing.SystemColors.Control
        Me.lblCompanyName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCompanyName.Font = New System.Drawing.Font("Arial", 13.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompanyName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCompanyName.Location = New System.Drawing.Point(192, 8)
        Me.lblCompanyName.Name = "lblCompanyName"
        Me.lblCompanyName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCompanyName.Size = New System.Drawing.Size(473, 25)
        Me.lblCompanyName.TabIndex = 67
        Me.lblCompanyName.Text = " "
        '
        'chkMultiSelect
        '
        Me.chkMultiSelect.BackColor = System.Drawing.SystemColors.Control
        Me.chkMultiSelect.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkMultiSelect.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkMultiSelect.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkMultiSelect.Location = New System.Drawing.Point(8, 428)
        Me.chkMultiSelect.Name = "chkMultiSelect"
        Me.chkMultiSelect.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkMultiSelect.Size = New System.Drawing.Size(240, 24)
        Me.chkMultiSelect.TabIndex = 157
        Me.chkMultiSelect.Text = "Enable Multi-Company Selection"
        Me.chkMultiSelect.UseVisualStyleBackColor = False
        '
        'frmFBIP35
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(740, 456)
        Me.ControlBox = False
        Me.Controls.Add(Me.chkMultiSelect)
        Me.Controls.Add(Me.chkTestInLive)
        Me.Controls.Add(Me.cmdScheduleSubmission)
        Me.Controls.Add(Me.cmdPrint)
        Me.Controls.Add(Me.cmdVSIPS)
        Me.Controls.Add(Me.fraCompany)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.txtUniqueID)
        Me.Controls.Add(Me.txtEmployeeCount)
        Me.Controls.Add(Me.cmdFilePreview)
        Me.Controls.Add(Me.cmdTPVS)
        Me.Controls.Add(Me.cmdTransmit)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.tabP35)
        Me.Controls.Add(Me.lblUniqueID)
        Me.Controls.Add(Me.lblEmployeeCount)
        Me.Controls.Add(Me.lblCompanyName)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(4, 23)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFBIP35"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "File By Internet P35 Declarations and Checklist"
        Me.fraCompany.ResumeLayout(False)
        Me.fraSection.ResumeLayout(False)
        Me.fraSection.PerformLayout()
        Me.tabP35.ResumeLayout(False)
        Me._tabP35_TabPage0.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.fraNoParts.ResumeLayout(False)
        Me.fraNoParts.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame8.ResumeLayout(False)
        Me.Frame6.ResumeLayout(False)
        Me._tabP35_TabPage1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.Frame7.ResumeLayout(False)
        Me.Frame5.ResumeLayout(False)
        Me.Frame3.ResumeLayout(False)
        Me._tabP35_TabPage2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.Frame4.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.Frame12.ResumeLayout(False)
        Me.Frame10.ResumeLayout(False)
        Me.Frame9.ResumeLayout(False)
        Me.Frame11.ResumeLayout(False)
        Me._tabP35_TabPage3.ResumeLayout(False)
        Me.grpTaxNI.ResumeLayout(False)
        Me.grpTaxNI.PerformLayout()
        Me._tabP35_TabPage4.ResumeLayout(False)
        Me.grpStatutory.ResumeLayout(False)
        Me.grpStatutory.PerformLayout()
        Me._tabP35_TabPage5.ResumeLayout(False)
        Me.grpTotals.ResumeLayout(False)
        Me.grpTotals.PerformLayout()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblTaxYear, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optEmpOutOfUK, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optEmpOutOfUKIsInc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optEmpPaidtoThirdParty, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optEmpPaidtoThirdPartyIsInc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optExpensesorBenefits, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optFormForEveryone, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optFreeOfTaxPayments, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optP11D, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optP14Enclosed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optP38ADue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optServicePayments, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optServicePaymentsIsInc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
