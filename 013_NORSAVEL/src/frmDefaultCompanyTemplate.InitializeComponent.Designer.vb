Partial Class frmDefaultCompanyTemplate
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.lstGLCategory = New System.Windows.Forms.ListBox()
        Me.cmdCopy = New System.Windows.Forms.Button()
        Me.cmdCopyAll = New System.Windows.Forms.Button()
        Me.cmdRemove = New System.Windows.Forms.Button()
        Me.cmdRemoveAll = New System.Windows.Forms.Button()
        Me.lstGLCodeFormat = New System.Windows.Forms.ListBox()
        Me.cmdMoveDown = New System.Windows.Forms.Button()
        Me.cmdMoveUp = New System.Windows.Forms.Button()
        Me.btnApplyToAllCompanies = New System.Windows.Forms.Button()
        Me.tabCompany = New System.Windows.Forms.TabControl()
        Me._tabCompany_TabPage0 = New System.Windows.Forms.TabPage()
        Me.fraGeneral = New System.Windows.Forms.Panel()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.cboPaidTaxMonth = New System.Windows.Forms.ComboBox()
        Me.optAnnual = New System.Windows.Forms.RadioButton()
        Me.optQuarterly = New System.Windows.Forms.RadioButton()
        Me.optMonthly = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.radXML = New System.Windows.Forms.RadioButton()
        Me.radCSV = New System.Windows.Forms.RadioButton()
        Me.grpBasicPayAdjustment = New System.Windows.Forms.GroupBox()
        Me.optBasicPayAdjustmentPayAsEntered = New System.Windows.Forms.RadioButton()
        Me.optBasicPayAdjustmentNoPay = New System.Windows.Forms.RadioButton()
        Me.optBasicPayAdjustmentStat = New System.Windows.Forms.RadioButton()
        Me.Frame6 = New System.Windows.Forms.GroupBox()
        Me.cboTaxDistrict2 = New System.Windows.Forms.ComboBox()
        Me.Frame4 = New System.Windows.Forms.GroupBox()
        Me.txtStaffNumberLength = New System.Windows.Forms.TextBox()
        Me.chkDisplayForenames = New System.Windows.Forms.CheckBox()
        Me._lblFormLabel_3 = New System.Windows.Forms.Label()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me._optSchemeType_2 = New System.Windows.Forms.RadioButton()
        Me._optSchemeType_1 = New System.Windows.Forms.RadioButton()
        Me._optSchemeType_0 = New System.Windows.Forms.RadioButton()
        Me.fraDefaultPayFrequency = New System.Windows.Forms.GroupBox()
        Me.chkExcludeOnHold = New System.Windows.Forms.CheckBox()
        Me.txtRounding = New System.Windows.Forms.TextBox()
        Me.chkPayEmpNoHours = New System.Windows.Forms.CheckBox()
        Me._lblFormLabel_17 = New System.Windows.Forms.Label()
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me.cboNIMethod = New System.Windows.Forms.ComboBox()
        Me.chkSmallEmployer = New System.Windows.Forms.CheckBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Frame9 = New System.Windows.Forms.GroupBox()
        Me.chkBACSListDates = New System.Windows.Forms.CheckBox()
        Me.chkChapsAdvice = New System.Windows.Forms.CheckBox()
        Me.cboBACSFileFormat = New System.Windows.Forms.ComboBox()
        Me.chkShowBACSHeader = New System.Windows.Forms.CheckBox()
        Me._lblFormLabel_27 = New System.Windows.Forms.Label()
        Me._lblFormLabel_31 = New System.Windows.Forms.Label()
        Me.Frame10 = New System.Windows.Forms.GroupBox()
        Me.cboAccountsOffice = New System.Windows.Forms.ComboBox()
        Me.Frame5 = New System.Windows.Forms.GroupBox()
        Me.cboTaxDistrict = New System.Windows.Forms.ComboBox()
        Me.cmdTaxDistrict = New System.Windows.Forms.Button()
        Me._lblFormLabel_4 = New System.Windows.Forms.Label()
        Me._tabCompany_TabPage1 = New System.Windows.Forms.TabPage()
        Me._fraCalendar_0 = New System.Windows.Forms.GroupBox()
        Me._optMonthRepeatedType_0 = New System.Windows.Forms.RadioButton()
        Me.txtDayNumber = New System.Windows.Forms.TextBox()
        Me._optMonthRepeatedType_1 = New System.Windows.Forms.RadioButton()
        Me.cboWeekNumber = New System.Windows.Forms.ComboBox()
        Me.cboDay = New System.Windows.Forms.ComboBox()
        Me.mecMonthPayPeriodEnd = New System.Windows.Forms.MaskedTextBox()
        Me.mecMonthPayslipDate = New System.Windows.Forms.MaskedTextBox()
        Me._lblFormLabel_6 = New System.Windows.Forms.Label()
        Me._lblFormLabel_24 = New System.Windows.Forms.Label()
        Me._lblFormLabel_23 = New System.Windows.Forms.Label()
        Me._lblFormLabel_30 = New System.Windows.Forms.Label()
        Me._lblFormLabel_29 = New System.Windows.Forms.Label()
        Me._lblFormLabel_26 = New System.Windows.Forms.Label()
        Me._fraCalendar_1 = New System.Windows.Forms.GroupBox()
        Me.mecWeekPayslipDate = New System.Windows.Forms.MaskedTextBox()
        Me.mecWeekPayPeriodEnd = New System.Windows.Forms.MaskedTextBox()
        Me.mecTwoWeekPayslipDate = New System.Windows.Forms.MaskedTextBox()
        Me.mecTwoWeekPayPeriodEnd = New System.Windows.Forms.MaskedTextBox()
        Me.mecFourWeekPayslipDate = New System.Windows.Forms.MaskedTextBox()
        Me.mecFourWeekPayPeriodEnd = New System.Windows.Forms.MaskedTextBox()
        Me._lblFormLabel_5 = New System.Windows.Forms.Label()
        Me._lblFormLabel_2 = New System.Windows.Forms.Label()
        Me._lblFormLabel_1 = New System.Windows.Forms.Label()
        Me._lblFormLabel_18 = New System.Windows.Forms.Label()
        Me._lblFormLabel_19 = New System.Windows.Forms.Label()
        Me._lblFormLabel_20 = New System.Windows.Forms.Label()
        Me._lblFormLabel_8 = New System.Windows.Forms.Label()
        Me._lblFormLabel_22 = New System.Windows.Forms.Label()
        Me._lblFormLabel_9 = New System.Windows.Forms.Label()
        Me._tabCompany_TabPage2 = New System.Windows.Forms.TabPage()
        Me.fraPayslip = New System.Windows.Forms.GroupBox()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.btnConfigureCompanyMessage = New System.Windows.Forms.Button()
        Me.btnEmailConfigureMessage = New System.Windows.Forms.Button()
        Me.chkEmailPayslip = New System.Windows.Forms.CheckBox()
        Me.chkShowERNI = New System.Windows.Forms.CheckBox()
        Me.chkWindowedOHPZ1 = New System.Windows.Forms.CheckBox()
        Me.chkPayslipBoxes = New System.Windows.Forms.CheckBox()
        Me.chkPrintZeroNetPay = New System.Windows.Forms.CheckBox()
        Me.chkShowPayMethod = New System.Windows.Forms.CheckBox()
        Me.chkSinglePayslip = New System.Windows.Forms.CheckBox()
        Me.chkPrintSalutation = New System.Windows.Forms.CheckBox()
        Me.chkShowHolidayPay = New System.Windows.Forms.CheckBox()
        Me.chkShowEmployersPension = New System.Windows.Forms.CheckBox()
        Me.chkForenamesOnPayslip = New System.Windows.Forms.CheckBox()
        Me.chkSuppressTitles = New System.Windows.Forms.CheckBox()
        Me.chkShowHolidayCredits = New System.Windows.Forms.CheckBox()
        Me.Frame7 = New System.Windows.Forms.GroupBox()
        Me.chkOnePageCalcAuditReport = New System.Windows.Forms.CheckBox()
        Me.chkPayDirect = New System.Windows.Forms.CheckBox()
        Me.chkThreePartP45 = New System.Windows.Forms.CheckBox()
        Me.chkYTDIRRem = New System.Windows.Forms.CheckBox()
        Me.chkPageThrowBetweenSections = New System.Windows.Forms.CheckBox()
        Me.chkSuppressSupercededP11 = New System.Windows.Forms.CheckBox()
        Me.chkShowAddressOnPayrollLabels = New System.Windows.Forms.CheckBox()
        Me.chkCalcAudit = New System.Windows.Forms.CheckBox()
        Me.chkSuppressTitleShading = New System.Windows.Forms.CheckBox()
        Me.cboPayslipType = New System.Windows.Forms.ComboBox()
        Me.chkERCostIRRem = New System.Windows.Forms.CheckBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me._tabCompany_TabPage3 = New System.Windows.Forms.TabPage()
        Me.fraGLCode = New System.Windows.Forms.GroupBox()
        Me.txtCompanyGLCode = New System.Windows.Forms.TextBox()
        Me.txtCategory = New System.Windows.Forms.TextBox()
        Me.txtCategoryLength = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblGLCodeForCompany = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.radEffectiveDateStartOfPayPeriod = New System.Windows.Forms.RadioButton()
        Me.radEffectiveDateDayBefore = New System.Windows.Forms.RadioButton()
        Me.radEffectiveDateStartDate = New System.Windows.Forms.RadioButton()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.cboNICodeLetter = New System.Windows.Forms.ComboBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.rad24to29 = New System.Windows.Forms.RadioButton()
        Me.chkIrregularPayments = New System.Windows.Forms.CheckBox()
        Me.radOther = New System.Windows.Forms.RadioButton()
        Me.rad30More = New System.Windows.Forms.RadioButton()
        Me.Rad16 = New System.Windows.Forms.RadioButton()
        Me.rad16to23 = New System.Windows.Forms.RadioButton()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me._lblFormLabel_87 = New System.Windows.Forms.Label()
        Me._lblFormLabel_86 = New System.Windows.Forms.Label()
        Me.txtRatePerHour = New System.Windows.Forms.TextBox()
        Me.txtStandardHours = New System.Windows.Forms.TextBox()
        Me.cboPayMethod = New System.Windows.Forms.ComboBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.chkSalaried = New System.Windows.Forms.CheckBox()
        Me.cboCoCalcMeth = New System.Windows.Forms.ComboBox()
        Me.cboCoPayFreq = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.chkHolidayHours = New System.Windows.Forms.CheckBox()
        Me.txtHolidayAllowance = New System.Windows.Forms.TextBox()
        Me._lblFormLabel_16 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.txtQuarterlyTaxTextNotPayDirect = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtQuarterlyTaxText = New System.Windows.Forms.TextBox()
        Me.lblQuarterlyTaxText = New System.Windows.Forms.Label()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.GroupBox18 = New System.Windows.Forms.GroupBox()
        Me.cboMonthly = New System.Windows.Forms.ComboBox()
        Me.cboFourWeeks = New System.Windows.Forms.ComboBox()
        Me.cboTwoWeeks = New System.Windows.Forms.ComboBox()
        Me.cboWeeks = New System.Windows.Forms.ComboBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.fraCalendar = New Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray(Me.components)
        Me.lblFormLabel = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.optMonthRepeatedType = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me.optSchemeType = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me.cboSection = New System.Windows.Forms.ComboBox()
        Me.lblSection = New System.Windows.Forms.Label()
        Me.radLastDayOfMonth = New System.Windows.Forms.RadioButton()
        Me.tabCompany.SuspendLayout()
        Me._tabCompany_TabPage0.SuspendLayout()
        Me.fraGeneral.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.grpBasicPayAdjustment.SuspendLayout()
        Me.Frame6.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.fraDefaultPayFrequency.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.Frame9.SuspendLayout()
        Me.Frame10.SuspendLayout()
        Me.Frame5.SuspendLayout()
        Me._tabCompany_TabPage1.SuspendLayout()
        Me._fraCalendar_0.SuspendLayout()
        Me._fraCalendar_1.SuspendLayout()
        Me._tabCompany_TabPage2.SuspendLayout()
        Me.fraPayslip.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.Frame7.SuspendLayout()
        Me._tabCompany_TabPage3.SuspendLayout()
        Me.fraGLCode.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.GroupBox18.SuspendLayout()
        CType(Me.fraCalendar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblFormLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optMonthRepeatedType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optSchemeType, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdSave
        '
        Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSave.Enabled = False
        Me.cmdSave.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSave.Location = New System.Drawing.Point(570, 419)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSave.Size = New System.Drawing.Size(100, 50)
        Me.cmdSave.TabIndex = 790
        Me.cmdSave.Text = "&Save"
        Me.ToolTip1.SetToolTip(Me.cmdSave, "Save all changes")
        Me.cmdSave.UseVisualStyleBackColor = False
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClose.CausesValidation = False
        Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClose.Location = New System.Drawing.Point(464, 419)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClose.Size = New System.Drawing.Size(100, 50)
        Me.cmdClose.TabIndex = 780
        Me.cmdClose.Text = "C&lose"
        Me.ToolTip1.SetToolTip(Me.cmdClose, "Close the form")
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'lstGLCategory
        '
        Me.lstGLCategory.BackColor = System.Drawing.SystemColors.Window
        Me.lstGLCategory.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstGLCategory.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstGLCategory.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstGLCategory.ItemHeight = 14
        Me.lstGLCategory.Location = New System.Drawing.Point(52, 72)
        Me.lstGLCategory.Name = "lstGLCategory"
        Me.lstGLCategory.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstGLCategory.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstGLCategory.Size = New System.Drawing.Size(149, 116)
        Me.lstGLCategory.TabIndex = 670
        Me.ToolTip1.SetToolTip(Me.lstGLCategory, "Select 1 or more categories using the standard window selection keys")
        '
        'cmdCopy
        '
        Me.cmdCopy.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCopy.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCopy.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCopy.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCopy.Location = New System.Drawing.Point(247, 72)
        Me.cmdCopy.Name = "cmdCopy"
        Me.cmdCopy.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCopy.Size = New System.Drawing.Size(37, 21)
        Me.cmdCopy.TabIndex = 680
        Me.cmdCopy.Text = "►"
        Me.ToolTip1.SetToolTip(Me.cmdCopy, "Copy selected GL categories to GL Code Format")
        Me.cmdCopy.UseVisualStyleBackColor = False
        '
        'cmdCopyAll
        '
        Me.cmdCopyAll.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCopyAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCopyAll.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCopyAll.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCopyAll.Location = New System.Drawing.Point(247, 100)
        Me.cmdCopyAll.Name = "cmdCopyAll"
        Me.cmdCopyAll.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCopyAll.Size = New System.Drawing.Size(37, 21)
        Me.cmdCopyAll.TabIndex = 690
        Me.cmdCopyAll.Text = "►►"
        Me.ToolTip1.SetToolTip(Me.cmdCopyAll, "Copy all GL categories to GL Code Format")
        Me.cmdCopyAll.UseVisualStyleBackColor = False
        '
        'cmdRemove
        '
        Me.cmdRemove.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRemove.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRemove.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRemove.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRemove.Location = New System.Drawing.Point(247, 144)
        Me.cmdRemove.Name = "cmdRemove"
        Me.cmdRemove.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdRemove.Size = New System.Drawing.Size(37, 21)
        Me.cmdRemove.TabIndex = 700
        Me.cmdRemove.Text = "◄"
        Me.ToolTip1.SetToolTip(Me.cmdRemove, "Remove selected GL categories from the GL Code Format")
        Me.cmdRemove.UseVisualStyleBackColor = False
        '
        'cmdRemoveAll
        '
        Me.cmdRemoveAll.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRemoveAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRemoveAll.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRemoveAll.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRemoveAll.Location = New System.Drawing.Point(247, 172)
        Me.cmdRemoveAll.Name = "cmdRemoveAll"
        Me.cmdRemoveAll.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdRemoveAll.Size = New System.Drawing.Size(37, 21)
        Me.cmdRemoveAll.TabIndex = 710
        Me.cmdRemoveAll.Text = "◄◄"
        Me.ToolTip1.SetToolTip(Me.cmdRemoveAll, "Remove all GL categories from GL Code Format")
        Me.cmdRemoveAll.UseVisualStyleBackColor = False
        '
        'lstGLCodeFormat
        '
        Me.lstGLCodeFormat.BackColor = System.Drawing.SystemColors.Window
        Me.lstGLCodeFormat.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstGLCodeFormat.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstGLCodeFormat.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstGLCodeFormat.ItemHeight = 14
        Me.lstGLCodeFormat.Location = New System.Drawing.Point(316, 72)
        Me.lstGLCodeFormat.Name = "lstGLCodeFormat"
        Me.lstGLCodeFormat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstGLCodeFormat.Size = New System.Drawing.Size(137, 116)
        Me.lstGLCodeFormat.TabIndex = 720
        Me.ToolTip1.SetToolTip(Me.lstGLCodeFormat, "The GL Code Format can be upto a maximum of 16 digits in length. Note: Press the " &
        "Delete key to remove the selected category")
        '
        'cmdMoveDown
        '
        Me.cmdMoveDown.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMoveDown.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdMoveDown.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMoveDown.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMoveDown.Location = New System.Drawing.Point(468, 100)
        Me.cmdMoveDown.Name = "cmdMoveDown"
        Me.cmdMoveDown.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdMoveDown.Size = New System.Drawing.Size(37, 21)
        Me.cmdMoveDown.TabIndex = 730
        Me.cmdMoveDown.Text = "▼"
        Me.cmdMoveDown.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmdMoveDown, "Move the selected category down the list.")
        Me.cmdMoveDown.UseVisualStyleBackColor = False
        '
        'cmdMoveUp
        '
        Me.cmdMoveUp.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMoveUp.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdMoveUp.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMoveUp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMoveUp.Location = New System.Drawing.Point(468, 144)
        Me.cmdMoveUp.Name = "cmdMoveUp"
        Me.cmdMoveUp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdMoveUp.Size = New System.Drawing.Size(37, 21)
        Me.cmdMoveUp.TabIndex = 740
        Me.cmdMoveUp.Text = "▲"
        Me.cmdMoveUp.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmdMoveUp, "Move the selected category up the list.")
        Me.cmdMoveUp.UseVisualStyleBackColor = False
        '
        'btnApplyToAllCompanies
        '
        Me.btnApplyToAllCompanies.BackColor = System.Drawing.SystemColors.Control
        Me.btnApplyToAllCompanies.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnApplyToAllCompanies.Enabled = False
        Me.btnApplyToAllCompanies.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnApplyToAllCompanies.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnApplyToAllCompanies.Location = New System.Drawing.Point(331, 419)
        Me.btnApplyToAllCompanies.Name = "btnApplyToAllCompanies"
        Me.btnApplyToAllCompanies.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnApplyToAllCompanies.Size = New System.Drawing.Size(127, 50)
        Me.btnApplyToAllCompanies.TabIndex = 792
        Me.btnApplyToAllCompanies.Text = "&Set all companies in this section"
        Me.ToolTip1.SetToolTip(Me.btnApplyToAllCompanies, "Save all changes")
        Me.btnApplyToAllCompanies.UseVisualStyleBackColor = False
        Me.btnApplyToAllCompanies.Visible = False
        '
        'tabCompany
        '
        Me.tabCompany.Controls.Add(Me._tabCompany_TabPage0)
        Me.tabCompany.Controls.Add(Me._tabCompany_TabPage1)
        Me.tabCompany.Controls.Add(Me._tabCompany_TabPage2)
        Me.tabCompany.Controls.Add(Me._tabCompany_TabPage3)
        Me.tabCompany.Controls.Add(Me.TabPage2)
        Me.tabCompany.Controls.Add(Me.TabPage3)
        Me.tabCompany.Controls.Add(Me.TabPage4)
        Me.tabCompany.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabCompany.ItemSize = New System.Drawing.Size(42, 18)
        Me.tabCompany.Location = New System.Drawing.Point(8, 8)
        Me.tabCompany.Name = "tabCompany"
        Me.tabCompany.SelectedIndex = 2
        Me.tabCompany.Size = New System.Drawing.Size(662, 405)
        Me.tabCompany.TabIndex = 0
        '
        '_tabCompany_TabPage0
        '
        Me._tabCompany_TabPage0.Controls.Add(Me.fraGeneral)
        Me._tabCompany_TabPage0.Controls.Add(Me.Frame5)
        Me._tabCompany_TabPage0.Location = New System.Drawing.Point(4, 22)
        Me._tabCompany_TabPage0.Name = "_tabCompany_TabPage0"
        Me._tabCompany_TabPage0.Size = New System.Drawing.Size(654, 379)
        Me._tabCompany_TabPage0.TabIndex = 0
        Me._tabCompany_TabPage0.Text = "General"
        Me._tabCompany_TabPage0.UseVisualStyleBackColor = True
        '
        'fraGeneral
        '
        Me.fraGeneral.BackColor = System.Drawing.SystemColors.Control
        Me.fraGeneral.Controls.Add(Me.GroupBox9)
        Me.fraGeneral.Controls.Add(Me.GroupBox1)
        Me.fraGeneral.Controls.Add(Me.grpBasicPayAdjustment)
        Me.fraGeneral.Controls.Add(Me.Frame6)
        Me.fraGeneral.Controls.Add(Me.Frame4)
        Me.fraGeneral.Controls.Add(Me.Frame2)
        Me.fraGeneral.Controls.Add(Me.fraDefaultPayFrequency)
        Me.fraGeneral.Controls.Add(Me.Frame3)
        Me.fraGeneral.Controls.Add(Me.Frame9)
        Me.fraGeneral.Controls.Add(Me.Frame10)
        Me.fraGeneral.Cursor = System.Windows.Forms.Cursors.Default
        Me.fraGeneral.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraGeneral.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraGeneral.Location = New System.Drawing.Point(8, 13)
        Me.fraGeneral.Name = "fraGeneral"
        Me.fraGeneral.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraGeneral.Size = New System.Drawing.Size(643, 363)
        Me.fraGeneral.TabIndex = 10
        Me.fraGeneral.Text = "Frame9"
        '
        'GroupBox9
        '
        Me.GroupBox9.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox9.Controls.Add(Me.cboPaidTaxMonth)
        Me.GroupBox9.Controls.Add(Me.optAnnual)
        Me.GroupBox9.Controls.Add(Me.optQuarterly)
        Me.GroupBox9.Controls.Add(Me.optMonthly)
        Me.GroupBox9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox9.Location = New System.Drawing.Point(0, 117)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox9.Size = New System.Drawing.Size(169, 106)
        Me.GroupBox9.TabIndex = 252
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "HMRC Payment"
        '
        'cboPaidTaxMonth
        '
        Me.cboPaidTaxMonth.BackColor = System.Drawing.SystemColors.Window
        Me.cboPaidTaxMonth.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboPaidTaxMonth.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPaidTaxMonth.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboPaidTaxMonth.Location = New System.Drawing.Point(103, 68)
        Me.cboPaidTaxMonth.MaxLength = 3
        Me.cboPaidTaxMonth.Name = "cboPaidTaxMonth"
        Me.cboPaidTaxMonth.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboPaidTaxMonth.Size = New System.Drawing.Size(52, 22)
        Me.cboPaidTaxMonth.TabIndex = 617
        '
        'optAnnual
        '
        Me.optAnnual.AutoSize = True
        Me.optAnnual.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optAnnual.Location = New System.Drawing.Point(8, 72)
        Me.optAnnual.Name = "optAnnual"
        Me.optAnnual.Size = New System.Drawing.Size(59, 18)
        Me.optAnnual.TabIndex = 616
        Me.optAnnual.TabStop = True
        Me.optAnnual.Text = "Annual"
        Me.optAnnual.UseVisualStyleBackColor = True
        '
        'optQuarterly
        '
        Me.optQuarterly.BackColor = System.Drawing.SystemColors.Control
        Me.optQuarterly.Cursor = System.Windows.Forms.Cursors.Default
        Me.optQuarterly.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optQuarterly.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optQuarterly.Location = New System.Drawing.Point(8, 40)
        Me.optQuarterly.Name = "optQuarterly"
        Me.optQuarterly.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optQuarterly.Size = New System.Drawing.Size(70, 26)
        Me.optQuarterly.TabIndex = 106
        Me.optQuarterly.TabStop = True
        Me.optQuarterly.Text = "Quarterly"
        Me.optQuarterly.UseVisualStyleBackColor = False
        '
        'optMonthly
        '
        Me.optMonthly.BackColor = System.Drawing.SystemColors.Control
        Me.optMonthly.Cursor = System.Windows.Forms.Cursors.Default
        Me.optMonthly.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optMonthly.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optMonthly.Location = New System.Drawing.Point(8, 19)
        Me.optMonthly.Name = "optMonthly"
        Me.optMonthly.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optMonthly.Size = New System.Drawing.Size(70, 17)
        Me.optMonthly.TabIndex = 103
        Me.optMonthly.TabStop = True
        Me.optMonthly.Text = "Monthly"
        Me.optMonthly.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox1.Controls.Add(Me.radXML)
        Me.GroupBox1.Controls.Add(Me.radCSV)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox1.Location = New System.Drawing.Point(354, 232)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox1.Size = New System.Drawing.Size(272, 122)
        Me.GroupBox1.TabIndex = 251
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "CMEC Export"
        '
        'radXML
        '
        Me.radXML.BackColor = System.Drawing.SystemColors.Control
        Me.radXML.Cursor = System.Windows.Forms.Cursors.Default
        Me.radXML.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radXML.ForeColor = System.Drawing.SystemColors.ControlText
        Me.radXML.Location = New System.Drawing.Point(6, 55)
        Me.radXML.Name = "radXML"
        Me.radXML.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.radXML.Size = New System.Drawing.Size(70, 26)
        Me.radXML.TabIndex = 106
        Me.radXML.TabStop = True
        Me.radXML.Text = "XML"
        Me.radXML.UseVisualStyleBackColor = False
        '
        'radCSV
        '
        Me.radCSV.BackColor = System.Drawing.SystemColors.Control
        Me.radCSV.Cursor = System.Windows.Forms.Cursors.Default
        Me.radCSV.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radCSV.ForeColor = System.Drawing.SystemColors.ControlText
        Me.radCSV.Location = New System.Drawing.Point(6, 26)
        Me.radCSV.Name = "radCSV"
        Me.radCSV.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.radCSV.Size = New System.Drawing.Size(70, 17)
        Me.radCSV.TabIndex = 103
        Me.radCSV.TabStop = True
        Me.radCSV.Text = "CSV"
        Me.radCSV.UseVisualStyleBackColor = False
        '
        'grpBasicPayAdjustment
        '
        Me.grpBasicPayAdjustment.BackColor = System.Drawing.SystemColors.Control
        Me.grpBasicPayAdjustment.Controls.Add(Me.optBasicPayAdjustmentPayAsEntered)
        Me.grpBasicPayAdjustment.Controls.Add(Me.optBasicPayAdjustmentNoPay)
        Me.grpBasicPayAdjustment.Controls.Add(Me.optBasicPayAdjustmentStat)
        Me.grpBasicPayAdjustment.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpBasicPayAdjustment.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grpBasicPayAdjustment.Location = New System.Drawing.Point(184, 232)
        Me.grpBasicPayAdjustment.Name = "grpBasicPayAdjustment"
        Me.grpBasicPayAdjustment.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.grpBasicPayAdjustment.Size = New System.Drawing.Size(164, 122)
        Me.grpBasicPayAdjustment.TabIndex = 210
        Me.grpBasicPayAdjustment.TabStop = False
        Me.grpBasicPayAdjustment.Text = "Basic Pay Adjustment"
        '
        'optBasicPayAdjustmentPayAsEntered
        '
        Me.optBasicPayAdjustmentPayAsEntered.BackColor = System.Drawing.SystemColors.Control
        Me.optBasicPayAdjustmentPayAsEntered.Cursor = System.Windows.Forms.Cursors.Default
        Me.optBasicPayAdjustmentPayAsEntered.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optBasicPayAdjustmentPayAsEntered.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optBasicPayAdjustmentPayAsEntered.Location = New System.Drawing.Point(8, 88)
        Me.optBasicPayAdjustmentPayAsEntered.Name = "optBasicPayAdjustmentPayAsEntered"
        Me.optBasicPayAdjustmentPayAsEntered.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optBasicPayAdjustmentPayAsEntered.Size = New System.Drawing.Size(150, 19)
        Me.optBasicPayAdjustmentPayAsEntered.TabIndex = 240
        Me.optBasicPayAdjustmentPayAsEntered.TabStop = True
        Me.optBasicPayAdjustmentPayAsEntered.Text = "Pay Basic Pay as entered"
        Me.optBasicPayAdjustmentPayAsEntered.UseVisualStyleBackColor = False
        '
        'optBasicPayAdjustmentNoPay
        '
        Me.optBasicPayAdjustmentNoPay.BackColor = System.Drawing.SystemColors.Control
        Me.optBasicPayAdjustmentNoPay.Cursor = System.Windows.Forms.Cursors.Default
        Me.optBasicPayAdjustmentNoPay.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optBasicPayAdjustmentNoPay.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optBasicPayAdjustmentNoPay.Location = New System.Drawing.Point(8, 57)
        Me.optBasicPayAdjustmentNoPay.Name = "optBasicPayAdjustmentNoPay"
        Me.optBasicPayAdjustmentNoPay.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optBasicPayAdjustmentNoPay.Size = New System.Drawing.Size(149, 18)
        Me.optBasicPayAdjustmentNoPay.TabIndex = 230
        Me.optBasicPayAdjustmentNoPay.TabStop = True
        Me.optBasicPayAdjustmentNoPay.Text = "Do not pay Basic Pay"
        Me.optBasicPayAdjustmentNoPay.UseVisualStyleBackColor = False
        '
        'optBasicPayAdjustmentStat
        '
        Me.optBasicPayAdjustmentStat.BackColor = System.Drawing.SystemColors.Control
        Me.optBasicPayAdjustmentStat.Cursor = System.Windows.Forms.Cursors.Default
        Me.optBasicPayAdjustmentStat.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optBasicPayAdjustmentStat.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optBasicPayAdjustmentStat.Location = New System.Drawing.Point(8, 19)
        Me.optBasicPayAdjustmentStat.Name = "optBasicPayAdjustmentStat"
        Me.optBasicPayAdjustmentStat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optBasicPayAdjustmentStat.Size = New System.Drawing.Size(149, 32)
        Me.optBasicPayAdjustmentStat.TabIndex = 220
        Me.optBasicPayAdjustmentStat.TabStop = True
        Me.optBasicPayAdjustmentStat.Text = "Reduce Standard Basic Pay by Statutory Pay"
        Me.optBasicPayAdjustmentStat.UseVisualStyleBackColor = False
        '
        'Frame6
        '
        Me.Frame6.BackColor = System.Drawing.SystemColors.Control
        Me.Frame6.Controls.Add(Me.cboTaxDistrict2)
        Me.Frame6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame6.Location = New System.Drawing.Point(0, 8)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame6.Size = New System.Drawing.Size(169, 49)
        Me.Frame6.TabIndex = 20
        Me.Frame6.TabStop = False
        Me.Frame6.Text = "Tax District"
        '
        'cboTaxDistrict2
        '
        Me.cboTaxDistrict2.FormattingEnabled = True
        Me.cboTaxDistrict2.Location = New System.Drawing.Point(13, 22)
        Me.cboTaxDistrict2.Name = "cboTaxDistrict2"
        Me.cboTaxDistrict2.Size = New System.Drawing.Size(139, 22)
        Me.cboTaxDistrict2.Sorted = True
        Me.cboTaxDistrict2.TabIndex = 30
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.txtStaffNumberLength)
        Me.Frame4.Controls.Add(Me.chkDisplayForenames)
        Me.Frame4.Controls.Add(Me._lblFormLabel_3)
        Me.Frame4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(184, 72)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame4.Size = New System.Drawing.Size(442, 38)
        Me.Frame4.TabIndex = 140
        Me.Frame4.TabStop = False
        Me.Frame4.Text = "Display Options"
        '
        'txtStaffNumberLength
        '
        Me.txtStaffNumberLength.AcceptsReturn = True
        Me.txtStaffNumberLength.BackColor = System.Drawing.SystemColors.Window
        Me.txtStaffNumberLength.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtStaffNumberLength.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStaffNumberLength.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtStaffNumberLength.Location = New System.Drawing.Point(335, 15)
        Me.txtStaffNumberLength.MaxLength = 2
        Me.txtStaffNumberLength.Name = "txtStaffNumberLength"
        Me.txtStaffNumberLength.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtStaffNumberLength.Size = New System.Drawing.Size(33, 20)
        Me.txtStaffNumberLength.TabIndex = 160
        Me.txtStaffNumberLength.Tag = "StaffNoLength|0"
        Me.txtStaffNumberLength.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'chkDisplayForenames
        '
        Me.chkDisplayForenames.BackColor = System.Drawing.SystemColors.Control
        Me.chkDisplayForenames.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkDisplayForenames.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkDisplayForenames.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDisplayForenames.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDisplayForenames.Location = New System.Drawing.Point(6, 16)
        Me.chkDisplayForenames.Name = "chkDisplayForenames"
        Me.chkDisplayForenames.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkDisplayForenames.Size = New System.Drawing.Size(121, 17)
        Me.chkDisplayForenames.TabIndex = 150
        Me.chkDisplayForenames.Text = "Display Forenames"
        Me.chkDisplayForenames.UseVisualStyleBackColor = False
        '
        '_lblFormLabel_3
        '
        Me._lblFormLabel_3.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_3, CType(3, Short))
        Me._lblFormLabel_3.Location = New System.Drawing.Point(141, 16)
        Me._lblFormLabel_3.Name = "_lblFormLabel_3"
        Me._lblFormLabel_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_3.Size = New System.Drawing.Size(193, 18)
        Me._lblFormLabel_3.TabIndex = 36
        Me._lblFormLabel_3.Text = "Number of Characters in Staff Number"
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me._optSchemeType_2)
        Me.Frame2.Controls.Add(Me._optSchemeType_1)
        Me.Frame2.Controls.Add(Me._optSchemeType_0)
        Me.Frame2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(184, 118)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(164, 105)
        Me.Frame2.TabIndex = 170
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Scheme Type"
        '
        '_optSchemeType_2
        '
        Me._optSchemeType_2.BackColor = System.Drawing.SystemColors.Control
        Me._optSchemeType_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._optSchemeType_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optSchemeType_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optSchemeType.SetIndex(Me._optSchemeType_2, CType(2, Short))
        Me._optSchemeType_2.Location = New System.Drawing.Point(8, 72)
        Me._optSchemeType_2.Name = "_optSchemeType_2"
        Me._optSchemeType_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optSchemeType_2.Size = New System.Drawing.Size(128, 32)
        Me._optSchemeType_2.TabIndex = 200
        Me._optSchemeType_2.TabStop = True
        Me._optSchemeType_2.Text = "Pension only scheme"
        Me._optSchemeType_2.UseVisualStyleBackColor = False
        '
        '_optSchemeType_1
        '
        Me._optSchemeType_1.BackColor = System.Drawing.SystemColors.Control
        Me._optSchemeType_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optSchemeType_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optSchemeType_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optSchemeType.SetIndex(Me._optSchemeType_1, CType(1, Short))
        Me._optSchemeType_1.Location = New System.Drawing.Point(8, 40)
        Me._optSchemeType_1.Name = "_optSchemeType_1"
        Me._optSchemeType_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optSchemeType_1.Size = New System.Drawing.Size(150, 33)
        Me._optSchemeType_1.TabIndex = 190
        Me._optSchemeType_1.TabStop = True
        Me._optSchemeType_1.Text = "Employee (Primary NI Cont's only)"
        Me._optSchemeType_1.UseVisualStyleBackColor = False
        '
        '_optSchemeType_0
        '
        Me._optSchemeType_0.BackColor = System.Drawing.SystemColors.Control
        Me._optSchemeType_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optSchemeType_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optSchemeType_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optSchemeType.SetIndex(Me._optSchemeType_0, CType(0, Short))
        Me._optSchemeType_0.Location = New System.Drawing.Point(8, 19)
        Me._optSchemeType_0.Name = "_optSchemeType_0"
        Me._optSchemeType_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optSchemeType_0.Size = New System.Drawing.Size(121, 17)
        Me._optSchemeType_0.TabIndex = 180
        Me._optSchemeType_0.TabStop = True
        Me._optSchemeType_0.Text = "Normal"
        Me._optSchemeType_0.UseVisualStyleBackColor = False
        '
        'fraDefaultPayFrequency
        '
        Me.fraDefaultPayFrequency.BackColor = System.Drawing.SystemColors.Control
        Me.fraDefaultPayFrequency.Controls.Add(Me.chkExcludeOnHold)
        Me.fraDefaultPayFrequency.Controls.Add(Me.txtRounding)
        Me.fraDefaultPayFrequency.Controls.Add(Me.chkPayEmpNoHours)
        Me.fraDefaultPayFrequency.Controls.Add(Me._lblFormLabel_17)
        Me.fraDefaultPayFrequency.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraDefaultPayFrequency.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraDefaultPayFrequency.Location = New System.Drawing.Point(354, 118)
        Me.fraDefaultPayFrequency.Name = "fraDefaultPayFrequency"
        Me.fraDefaultPayFrequency.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraDefaultPayFrequency.Size = New System.Drawing.Size(272, 105)
        Me.fraDefaultPayFrequency.TabIndex = 250
        Me.fraDefaultPayFrequency.TabStop = False
        Me.fraDefaultPayFrequency.Text = "Default Pay Details"
        '
        'chkExcludeOnHold
        '
        Me.chkExcludeOnHold.BackColor = System.Drawing.SystemColors.Control
        Me.chkExcludeOnHold.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkExcludeOnHold.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkExcludeOnHold.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkExcludeOnHold.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkExcludeOnHold.Location = New System.Drawing.Point(9, 78)
        Me.chkExcludeOnHold.Name = "chkExcludeOnHold"
        Me.chkExcludeOnHold.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkExcludeOnHold.Size = New System.Drawing.Size(203, 22)
        Me.chkExcludeOnHold.TabIndex = 291
        Me.chkExcludeOnHold.Text = "Exclude On-Hold from error reports"
        Me.chkExcludeOnHold.UseVisualStyleBackColor = False
        '
        'txtRounding
        '
        Me.txtRounding.AcceptsReturn = True
        Me.txtRounding.BackColor = System.Drawing.SystemColors.Window
        Me.txtRounding.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRounding.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRounding.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRounding.Location = New System.Drawing.Point(134, 28)
        Me.txtRounding.MaxLength = 4
        Me.txtRounding.Multiline = True
        Me.txtRounding.Name = "txtRounding"
        Me.txtRounding.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRounding.Size = New System.Drawing.Size(57, 19)
        Me.txtRounding.TabIndex = 280
        Me.txtRounding.Tag = "Rounding|2"
        Me.txtRounding.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'chkPayEmpNoHours
        '
        Me.chkPayEmpNoHours.BackColor = System.Drawing.SystemColors.Control
        Me.chkPayEmpNoHours.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkPayEmpNoHours.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkPayEmpNoHours.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPayEmpNoHours.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPayEmpNoHours.Location = New System.Drawing.Point(9, 56)
        Me.chkPayEmpNoHours.Name = "chkPayEmpNoHours"
        Me.chkPayEmpNoHours.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkPayEmpNoHours.Size = New System.Drawing.Size(203, 21)
        Me.chkPayEmpNoHours.TabIndex = 290
        Me.chkPayEmpNoHours.Text = "Pay Employees if no Hours"
        Me.chkPayEmpNoHours.UseVisualStyleBackColor = False
        '
        '_lblFormLabel_17
        '
        Me._lblFormLabel_17.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_17.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_17.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_17, CType(17, Short))
        Me._lblFormLabel_17.Location = New System.Drawing.Point(6, 28)
        Me._lblFormLabel_17.Name = "_lblFormLabel_17"
        Me._lblFormLabel_17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_17.Size = New System.Drawing.Size(113, 25)
        Me._lblFormLabel_17.TabIndex = 26
        Me._lblFormLabel_17.Text = "Cash Net Pay Round down to ..."
        Me._lblFormLabel_17.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.cboNIMethod)
        Me.Frame3.Controls.Add(Me.chkSmallEmployer)
        Me.Frame3.Controls.Add(Me.Label13)
        Me.Frame3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(184, 8)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(442, 60)
        Me.Frame3.TabIndex = 110
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "NIC Options"
        '
        'cboNIMethod
        '
        Me.cboNIMethod.BackColor = System.Drawing.SystemColors.Window
        Me.cboNIMethod.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboNIMethod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboNIMethod.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboNIMethod.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboNIMethod.Items.AddRange(New Object() {"Exact", "Table"})
        Me.cboNIMethod.Location = New System.Drawing.Point(16, 32)
        Me.cboNIMethod.Name = "cboNIMethod"
        Me.cboNIMethod.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboNIMethod.Size = New System.Drawing.Size(97, 22)
        Me.cboNIMethod.TabIndex = 120
        '
        'chkSmallEmployer
        '
        Me.chkSmallEmployer.BackColor = System.Drawing.SystemColors.Control
        Me.chkSmallEmployer.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSmallEmployer.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSmallEmployer.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSmallEmployer.Location = New System.Drawing.Point(144, 17)
        Me.chkSmallEmployer.Name = "chkSmallEmployer"
        Me.chkSmallEmployer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSmallEmployer.Size = New System.Drawing.Size(227, 33)
        Me.chkSmallEmployer.TabIndex = 130
        Me.chkSmallEmployer.Text = "Calculate small employer relief on SMP SAP SPP payments"
        Me.chkSmallEmployer.UseVisualStyleBackColor = False
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(16, 16)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(113, 17)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "Default NI Method"
        '
        'Frame9
        '
        Me.Frame9.BackColor = System.Drawing.SystemColors.Control
        Me.Frame9.Controls.Add(Me.chkBACSListDates)
        Me.Frame9.Controls.Add(Me.chkChapsAdvice)
        Me.Frame9.Controls.Add(Me.cboBACSFileFormat)
        Me.Frame9.Controls.Add(Me.chkShowBACSHeader)
        Me.Frame9.Controls.Add(Me._lblFormLabel_27)
        Me.Frame9.Controls.Add(Me._lblFormLabel_31)
        Me.Frame9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame9.Location = New System.Drawing.Point(0, 232)
        Me.Frame9.Name = "Frame9"
        Me.Frame9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame9.Size = New System.Drawing.Size(169, 124)
        Me.Frame9.TabIndex = 60
        Me.Frame9.TabStop = False
        Me.Frame9.Text = "Electronic Payments"
        '
        'chkBACSListDates
        '
        Me.chkBACSListDates.BackColor = System.Drawing.SystemColors.Control
        Me.chkBACSListDates.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkBACSListDates.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkBACSListDates.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkBACSListDates.Location = New System.Drawing.Point(13, 102)
        Me.chkBACSListDates.Name = "chkBACSListDates"
        Me.chkBACSListDates.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkBACSListDates.Size = New System.Drawing.Size(132, 16)
        Me.chkBACSListDates.TabIndex = 100
        Me.chkBACSListDates.Text = "BACS List Dates"
        Me.chkBACSListDates.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkBACSListDates.UseVisualStyleBackColor = False
        '
        'chkChapsAdvice
        '
        Me.chkChapsAdvice.BackColor = System.Drawing.SystemColors.Control
        Me.chkChapsAdvice.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkChapsAdvice.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkChapsAdvice.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkChapsAdvice.Location = New System.Drawing.Point(13, 80)
        Me.chkChapsAdvice.Name = "chkChapsAdvice"
        Me.chkChapsAdvice.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkChapsAdvice.Size = New System.Drawing.Size(137, 16)
        Me.chkChapsAdvice.TabIndex = 90
        Me.chkChapsAdvice.Text = "CHAPS Advice Indicator"
        Me.chkChapsAdvice.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkChapsAdvice.UseVisualStyleBackColor = False
        '
        'cboBACSFileFormat
        '
        Me.cboBACSFileFormat.BackColor = System.Drawing.SystemColors.Window
        Me.cboBACSFileFormat.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboBACSFileFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBACSFileFormat.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboBACSFileFormat.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboBACSFileFormat.Location = New System.Drawing.Point(11, 33)
        Me.cboBACSFileFormat.Name = "cboBACSFileFormat"
        Me.cboBACSFileFormat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboBACSFileFormat.Size = New System.Drawing.Size(129, 22)
        Me.cboBACSFileFormat.TabIndex = 70
        '
        'chkShowBACSHeader
        '
        Me.chkShowBACSHeader.BackColor = System.Drawing.SystemColors.Control
        Me.chkShowBACSHeader.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkShowBACSHeader.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkShowBACSHeader.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkShowBACSHeader.Location = New System.Drawing.Point(13, 62)
        Me.chkShowBACSHeader.Name = "chkShowBACSHeader"
        Me.chkShowBACSHeader.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkShowBACSHeader.Size = New System.Drawing.Size(17, 13)
        Me.chkShowBACSHeader.TabIndex = 40
        Me.chkShowBACSHeader.UseVisualStyleBackColor = False
        '
        '_lblFormLabel_27
        '
        Me._lblFormLabel_27.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_27.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_27.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_27, CType(27, Short))
        Me._lblFormLabel_27.Location = New System.Drawing.Point(10, 16)
        Me._lblFormLabel_27.Name = "_lblFormLabel_27"
        Me._lblFormLabel_27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_27.Size = New System.Drawing.Size(140, 19)
        Me._lblFormLabel_27.TabIndex = 16
        Me._lblFormLabel_27.Text = "BACS File Format"
        '
        '_lblFormLabel_31
        '
        Me._lblFormLabel_31.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_31.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_31.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_31, CType(31, Short))
        Me._lblFormLabel_31.Location = New System.Drawing.Point(32, 60)
        Me._lblFormLabel_31.Name = "_lblFormLabel_31"
        Me._lblFormLabel_31.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_31.Size = New System.Drawing.Size(113, 17)
        Me._lblFormLabel_31.TabIndex = 80
        Me._lblFormLabel_31.Text = "Show BACS Header"
        '
        'Frame10
        '
        Me.Frame10.BackColor = System.Drawing.SystemColors.Control
        Me.Frame10.Controls.Add(Me.cboAccountsOffice)
        Me.Frame10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame10.Location = New System.Drawing.Point(0, 63)
        Me.Frame10.Name = "Frame10"
        Me.Frame10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame10.Size = New System.Drawing.Size(169, 49)
        Me.Frame10.TabIndex = 40
        Me.Frame10.TabStop = False
        Me.Frame10.Text = "Accounts Office"
        '
        'cboAccountsOffice
        '
        Me.cboAccountsOffice.BackColor = System.Drawing.SystemColors.Window
        Me.cboAccountsOffice.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboAccountsOffice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAccountsOffice.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboAccountsOffice.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboAccountsOffice.Items.AddRange(New Object() {"Exact", "Table"})
        Me.cboAccountsOffice.Location = New System.Drawing.Point(8, 16)
        Me.cboAccountsOffice.Name = "cboAccountsOffice"
        Me.cboAccountsOffice.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboAccountsOffice.Size = New System.Drawing.Size(129, 22)
        Me.cboAccountsOffice.TabIndex = 50
        '
        'Frame5
        '
        Me.Frame5.BackColor = System.Drawing.SystemColors.Control
        Me.Frame5.Controls.Add(Me.cboTaxDistrict)
        Me.Frame5.Controls.Add(Me.cmdTaxDistrict)
        Me.Frame5.Controls.Add(Me._lblFormLabel_4)
        Me.Frame5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame5.Location = New System.Drawing.Point(8, 32)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame5.Size = New System.Drawing.Size(177, 57)
        Me.Frame5.TabIndex = 4
        Me.Frame5.TabStop = False
        Me.Frame5.Text = "Tax District"
        '
        'cboTaxDistrict
        '
        Me.cboTaxDistrict.BackColor = System.Drawing.SystemColors.Window
        Me.cboTaxDistrict.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboTaxDistrict.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTaxDistrict.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTaxDistrict.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboTaxDistrict.Location = New System.Drawing.Point(48, 24)
        Me.cboTaxDistrict.Name = "cboTaxDistrict"
        Me.cboTaxDistrict.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboTaxDistrict.Size = New System.Drawing.Size(73, 22)
        Me.cboTaxDistrict.Sorted = True
        Me.cboTaxDistrict.TabIndex = 6
        '
        'cmdTaxDistrict
        '
        Me.cmdTaxDistrict.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTaxDistrict.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdTaxDistrict.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTaxDistrict.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTaxDistrict.Location = New System.Drawing.Point(128, 24)
        Me.cmdTaxDistrict.Name = "cmdTaxDistrict"
        Me.cmdTaxDistrict.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdTaxDistrict.Size = New System.Drawing.Size(25, 17)
        Me.cmdTaxDistrict.TabIndex = 5
        Me.cmdTaxDistrict.Text = "..."
        Me.cmdTaxDistrict.UseVisualStyleBackColor = False
        '
        '_lblFormLabel_4
        '
        Me._lblFormLabel_4.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_4, CType(4, Short))
        Me._lblFormLabel_4.Location = New System.Drawing.Point(8, 25)
        Me._lblFormLabel_4.Name = "_lblFormLabel_4"
        Me._lblFormLabel_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_4.Size = New System.Drawing.Size(41, 20)
        Me._lblFormLabel_4.TabIndex = 7
        Me._lblFormLabel_4.Text = "Number"
        '
        '_tabCompany_TabPage1
        '
        Me._tabCompany_TabPage1.Controls.Add(Me._fraCalendar_0)
        Me._tabCompany_TabPage1.Controls.Add(Me._fraCalendar_1)
        Me._tabCompany_TabPage1.Location = New System.Drawing.Point(4, 22)
        Me._tabCompany_TabPage1.Name = "_tabCompany_TabPage1"
        Me._tabCompany_TabPage1.Size = New System.Drawing.Size(654, 379)
        Me._tabCompany_TabPage1.TabIndex = 1
        Me._tabCompany_TabPage1.Text = "Calendar"
        Me._tabCompany_TabPage1.UseVisualStyleBackColor = True
        '
        '_fraCalendar_0
        '
        Me._fraCalendar_0.BackColor = System.Drawing.SystemColors.Control
        Me._fraCalendar_0.Controls.Add(Me.radLastDayOfMonth)
        Me._fraCalendar_0.Controls.Add(Me._optMonthRepeatedType_0)
        Me._fraCalendar_0.Controls.Add(Me.txtDayNumber)
        Me._fraCalendar_0.Controls.Add(Me._optMonthRepeatedType_1)
        Me._fraCalendar_0.Controls.Add(Me.cboWeekNumber)
        Me._fraCalendar_0.Controls.Add(Me.cboDay)
        Me._fraCalendar_0.Controls.Add(Me.mecMonthPayPeriodEnd)
        Me._fraCalendar_0.Controls.Add(Me.mecMonthPayslipDate)
        Me._fraCalendar_0.Controls.Add(Me._lblFormLabel_6)
        Me._fraCalendar_0.Controls.Add(Me._lblFormLabel_24)
        Me._fraCalendar_0.Controls.Add(Me._lblFormLabel_23)
        Me._fraCalendar_0.Controls.Add(Me._lblFormLabel_30)
        Me._fraCalendar_0.Controls.Add(Me._lblFormLabel_29)
        Me._fraCalendar_0.Controls.Add(Me._lblFormLabel_26)
        Me._fraCalendar_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._fraCalendar_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraCalendar.SetIndex(Me._fraCalendar_0, CType(0, Short))
        Me._fraCalendar_0.Location = New System.Drawing.Point(24, 160)
        Me._fraCalendar_0.Name = "_fraCalendar_0"
        Me._fraCalendar_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._fraCalendar_0.Size = New System.Drawing.Size(497, 182)
        Me._fraCalendar_0.TabIndex = 365
        Me._fraCalendar_0.TabStop = False
        '
        '_optMonthRepeatedType_0
        '
        Me._optMonthRepeatedType_0.BackColor = System.Drawing.SystemColors.Control
        Me._optMonthRepeatedType_0.Checked = True
        Me._optMonthRepeatedType_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optMonthRepeatedType_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optMonthRepeatedType_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optMonthRepeatedType.SetIndex(Me._optMonthRepeatedType_0, CType(0, Short))
        Me._optMonthRepeatedType_0.Location = New System.Drawing.Point(29, 123)
        Me._optMonthRepeatedType_0.Name = "_optMonthRepeatedType_0"
        Me._optMonthRepeatedType_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optMonthRepeatedType_0.Size = New System.Drawing.Size(50, 17)
        Me._optMonthRepeatedType_0.TabIndex = 390
        Me._optMonthRepeatedType_0.TabStop = True
        Me._optMonthRepeatedType_0.Text = "Day"
        Me._optMonthRepeatedType_0.UseVisualStyleBackColor = False
        '
        'txtDayNumber
        '
        Me.txtDayNumber.AcceptsReturn = True
        Me.txtDayNumber.BackColor = System.Drawing.SystemColors.Window
        Me.txtDayNumber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDayNumber.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDayNumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDayNumber.Location = New System.Drawing.Point(85, 121)
        Me.txtDayNumber.MaxLength = 2
        Me.txtDayNumber.Name = "txtDayNumber"
        Me.txtDayNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDayNumber.Size = New System.Drawing.Size(25, 20)
        Me.txtDayNumber.TabIndex = 400
        Me.txtDayNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_optMonthRepeatedType_1
        '
        Me._optMonthRepeatedType_1.BackColor = System.Drawing.SystemColors.Control
        Me._optMonthRepeatedType_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optMonthRepeatedType_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optMonthRepeatedType_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optMonthRepeatedType.SetIndex(Me._optMonthRepeatedType_1, CType(1, Short))
        Me._optMonthRepeatedType_1.Location = New System.Drawing.Point(29, 147)
        Me._optMonthRepeatedType_1.Name = "_optMonthRepeatedType_1"
        Me._optMonthRepeatedType_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optMonthRepeatedType_1.Size = New System.Drawing.Size(51, 19)
        Me._optMonthRepeatedType_1.TabIndex = 410
        Me._optMonthRepeatedType_1.TabStop = True
        Me._optMonthRepeatedType_1.Text = "The"
        Me._optMonthRepeatedType_1.UseVisualStyleBackColor = False
        '
        'cboWeekNumber
        '
        Me.cboWeekNumber.BackColor = System.Drawing.SystemColors.Window
        Me.cboWeekNumber.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboWeekNumber.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboWeekNumber.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboWeekNumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboWeekNumber.Location = New System.Drawing.Point(86, 147)
        Me.cboWeekNumber.Name = "cboWeekNumber"
        Me.cboWeekNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboWeekNumber.Size = New System.Drawing.Size(73, 22)
        Me.cboWeekNumber.TabIndex = 420
        '
        'cboDay
        '
        Me.cboDay.BackColor = System.Drawing.SystemColors.Window
        Me.cboDay.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboDay.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDay.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDay.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboDay.Location = New System.Drawing.Point(173, 147)
        Me.cboDay.Name = "cboDay"
        Me.cboDay.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboDay.Size = New System.Drawing.Size(89, 22)
        Me.cboDay.TabIndex = 430
        '
        'mecMonthPayPeriodEnd
        '
        Me.mecMonthPayPeriodEnd.AllowPromptAsInput = False
        Me.mecMonthPayPeriodEnd.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mecMonthPayPeriodEnd.Location = New System.Drawing.Point(208, 62)
        Me.mecMonthPayPeriodEnd.Mask = mstr_DATE_MASK
        Me.mecMonthPayPeriodEnd.Name = "mecMonthPayPeriodEnd"
        Me.mecMonthPayPeriodEnd.Size = New System.Drawing.Size(73, 20)
        Me.mecMonthPayPeriodEnd.TabIndex = 380
        '
        'mecMonthPayslipDate
        '
        Me.mecMonthPayslipDate.AllowPromptAsInput = False
        Me.mecMonthPayslipDate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mecMonthPayslipDate.Location = New System.Drawing.Point(128, 62)
        Me.mecMonthPayslipDate.Mask = mstr_DATE_MASK
        Me.mecMonthPayslipDate.Name = "mecMonthPayslipDate"
        Me.mecMonthPayslipDate.Size = New System.Drawing.Size(73, 20)
        Me.mecMonthPayslipDate.TabIndex = 370
        '
        '_lblFormLabel_6
        '
        Me._lblFormLabel_6.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_6, CType(6, Short))
        Me._lblFormLabel_6.Location = New System.Drawing.Point(72, 62)
        Me._lblFormLabel_6.Name = "_lblFormLabel_6"
        Me._lblFormLabel_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_6.Size = New System.Drawing.Size(41, 17)
        Me._lblFormLabel_6.TabIndex = 111
        Me._lblFormLabel_6.Text = "1"
        Me._lblFormLabel_6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lblFormLabel_24
        '
        Me._lblFormLabel_24.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_24.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_24.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_24, CType(24, Short))
        Me._lblFormLabel_24.Location = New System.Drawing.Point(125, 121)
        Me._lblFormLabel_24.Name = "_lblFormLabel_24"
        Me._lblFormLabel_24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_24.Size = New System.Drawing.Size(113, 17)
        Me._lblFormLabel_24.TabIndex = 51
        Me._lblFormLabel_24.Text = "of each month"
        '
        '_lblFormLabel_23
        '
        Me._lblFormLabel_23.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_23.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_23.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_23, CType(23, Short))
        Me._lblFormLabel_23.Location = New System.Drawing.Point(268, 152)
        Me._lblFormLabel_23.Name = "_lblFormLabel_23"
        Me._lblFormLabel_23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_23.Size = New System.Drawing.Size(81, 17)
        Me._lblFormLabel_23.TabIndex = 50
        Me._lblFormLabel_23.Text = "of each month"
        '
        '_lblFormLabel_30
        '
        Me._lblFormLabel_30.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_30.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_30.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_30, CType(30, Short))
        Me._lblFormLabel_30.Location = New System.Drawing.Point(72, 24)
        Me._lblFormLabel_30.Name = "_lblFormLabel_30"
        Me._lblFormLabel_30.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_30.Size = New System.Drawing.Size(49, 25)
        Me._lblFormLabel_30.TabIndex = 49
        Me._lblFormLabel_30.Text = "Tax Month"
        Me._lblFormLabel_30.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lblFormLabel_29
        '
        Me._lblFormLabel_29.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_29.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_29.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_29, CType(29, Short))
        Me._lblFormLabel_29.Location = New System.Drawing.Point(128, 24)
        Me._lblFormLabel_29.Name = "_lblFormLabel_29"
        Me._lblFormLabel_29.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_29.Size = New System.Drawing.Size(73, 17)
        Me._lblFormLabel_29.TabIndex = 48
        Me._lblFormLabel_29.Text = "Payslip Date"
        Me._lblFormLabel_29.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lblFormLabel_26
        '
        Me._lblFormLabel_26.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_26.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_26.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_26, CType(26, Short))
        Me._lblFormLabel_26.Location = New System.Drawing.Point(216, 16)
        Me._lblFormLabel_26.Name = "_lblFormLabel_26"
        Me._lblFormLabel_26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_26.Size = New System.Drawing.Size(57, 43)
        Me._lblFormLabel_26.TabIndex = 47
        Me._lblFormLabel_26.Text = "Pay Period End Date"
        Me._lblFormLabel_26.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_fraCalendar_1
        '
        Me._fraCalendar_1.BackColor = System.Drawing.SystemColors.Control
        Me._fraCalendar_1.Controls.Add(Me.mecWeekPayslipDate)
        Me._fraCalendar_1.Controls.Add(Me.mecWeekPayPeriodEnd)
        Me._fraCalendar_1.Controls.Add(Me.mecTwoWeekPayslipDate)
        Me._fraCalendar_1.Controls.Add(Me.mecTwoWeekPayPeriodEnd)
        Me._fraCalendar_1.Controls.Add(Me.mecFourWeekPayslipDate)
        Me._fraCalendar_1.Controls.Add(Me.mecFourWeekPayPeriodEnd)
        Me._fraCalendar_1.Controls.Add(Me._lblFormLabel_5)
        Me._fraCalendar_1.Controls.Add(Me._lblFormLabel_2)
        Me._fraCalendar_1.Controls.Add(Me._lblFormLabel_1)
        Me._fraCalendar_1.Controls.Add(Me._lblFormLabel_18)
        Me._fraCalendar_1.Controls.Add(Me._lblFormLabel_19)
        Me._fraCalendar_1.Controls.Add(Me._lblFormLabel_20)
        Me._fraCalendar_1.Controls.Add(Me._lblFormLabel_8)
        Me._fraCalendar_1.Controls.Add(Me._lblFormLabel_22)
        Me._fraCalendar_1.Controls.Add(Me._lblFormLabel_9)
        Me._fraCalendar_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._fraCalendar_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraCalendar.SetIndex(Me._fraCalendar_1, CType(1, Short))
        Me._fraCalendar_1.Location = New System.Drawing.Point(24, 32)
        Me._fraCalendar_1.Name = "_fraCalendar_1"
        Me._fraCalendar_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._fraCalendar_1.Size = New System.Drawing.Size(497, 129)
        Me._fraCalendar_1.TabIndex = 300
        Me._fraCalendar_1.TabStop = False
        '
        'mecWeekPayslipDate
        '
        Me.mecWeekPayslipDate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mecWeekPayslipDate.Location = New System.Drawing.Point(128, 48)
        Me.mecWeekPayslipDate.Mask = mstr_DATE_MASK
        Me.mecWeekPayslipDate.Name = "mecWeekPayslipDate"
        Me.mecWeekPayslipDate.Size = New System.Drawing.Size(73, 20)
        Me.mecWeekPayslipDate.TabIndex = 310
        Me.mecWeekPayslipDate.Tag = "DOB|0"
        '
        'mecWeekPayPeriodEnd
        '
        Me.mecWeekPayPeriodEnd.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mecWeekPayPeriodEnd.Location = New System.Drawing.Point(208, 48)
        Me.mecWeekPayPeriodEnd.Mask = mstr_DATE_MASK
        Me.mecWeekPayPeriodEnd.Name = "mecWeekPayPeriodEnd"
        Me.mecWeekPayPeriodEnd.Size = New System.Drawing.Size(73, 20)
        Me.mecWeekPayPeriodEnd.TabIndex = 320
        Me.mecWeekPayPeriodEnd.Tag = "DOB|0"
        '
        'mecTwoWeekPayslipDate
        '
        Me.mecTwoWeekPayslipDate.AllowPromptAsInput = False
        Me.mecTwoWeekPayslipDate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mecTwoWeekPayslipDate.Location = New System.Drawing.Point(128, 72)
        Me.mecTwoWeekPayslipDate.Mask = mstr_DATE_MASK
        Me.mecTwoWeekPayslipDate.Name = "mecTwoWeekPayslipDate"
        Me.mecTwoWeekPayslipDate.Size = New System.Drawing.Size(73, 20)
        Me.mecTwoWeekPayslipDate.TabIndex = 330
        '
        'mecTwoWeekPayPeriodEnd
        '
        Me.mecTwoWeekPayPeriodEnd.AllowPromptAsInput = False
        Me.mecTwoWeekPayPeriodEnd.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mecTwoWeekPayPeriodEnd.Location = New System.Drawing.Point(208, 72)
        Me.mecTwoWeekPayPeriodEnd.Mask = mstr_DATE_MASK
        Me.mecTwoWeekPayPeriodEnd.Name = "mecTwoWeekPayPeriodEnd"
        Me.mecTwoWeekPayPeriodEnd.Size = New System.Drawing.Size(73, 20)
        Me.mecTwoWeekPayPeriodEnd.TabIndex = 340
        '
        'mecFourWeekPayslipDate
        '
        Me.mecFourWeekPayslipDate.AllowPromptAsInput = False
        Me.mecFourWeekPayslipDate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mecFourWeekPayslipDate.Location = New System.Drawing.Point(128, 96)
        Me.mecFourWeekPayslipDate.Mask = mstr_DATE_MASK
        Me.mecFourWeekPayslipDate.Name = "mecFourWeekPayslipDate"
        Me.mecFourWeekPayslipDate.Size = New System.Drawing.Size(73, 20)
        Me.mecFourWeekPayslipDate.TabIndex = 350
        '
        'mecFourWeekPayPeriodEnd
        '
        Me.mecFourWeekPayPeriodEnd.AllowPromptAsInput = False
        Me.mecFourWeekPayPeriodEnd.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mecFourWeekPayPeriodEnd.Location = New System.Drawing.Point(208, 96)
        Me.mecFourWeekPayPeriodEnd.Mask = mstr_DATE_MASK
        Me.mecFourWeekPayPeriodEnd.Name = "mecFourWeekPayPeriodEnd"
        Me.mecFourWeekPayPeriodEnd.Size = New System.Drawing.Size(73, 20)
        Me.mecFourWeekPayPeriodEnd.TabIndex = 360
        '
        '_lblFormLabel_5
        '
        Me._lblFormLabel_5.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_5, CType(5, Short))
        Me._lblFormLabel_5.Location = New System.Drawing.Point(72, 96)
        Me._lblFormLabel_5.Name = "_lblFormLabel_5"
        Me._lblFormLabel_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_5.Size = New System.Drawing.Size(41, 17)
        Me._lblFormLabel_5.TabIndex = 110
        Me._lblFormLabel_5.Text = "4"
        Me._lblFormLabel_5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lblFormLabel_2
        '
        Me._lblFormLabel_2.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_2, CType(2, Short))
        Me._lblFormLabel_2.Location = New System.Drawing.Point(72, 72)
        Me._lblFormLabel_2.Name = "_lblFormLabel_2"
        Me._lblFormLabel_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_2.Size = New System.Drawing.Size(41, 17)
        Me._lblFormLabel_2.TabIndex = 109
        Me._lblFormLabel_2.Text = "2"
        Me._lblFormLabel_2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lblFormLabel_1
        '
        Me._lblFormLabel_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_1, CType(1, Short))
        Me._lblFormLabel_1.Location = New System.Drawing.Point(72, 48)
        Me._lblFormLabel_1.Name = "_lblFormLabel_1"
        Me._lblFormLabel_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_1.Size = New System.Drawing.Size(41, 17)
        Me._lblFormLabel_1.TabIndex = 108
        Me._lblFormLabel_1.Text = "1"
        Me._lblFormLabel_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lblFormLabel_18
        '
        Me._lblFormLabel_18.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_18.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_18.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_18, CType(18, Short))
        Me._lblFormLabel_18.Location = New System.Drawing.Point(72, 16)
        Me._lblFormLabel_18.Name = "_lblFormLabel_18"
        Me._lblFormLabel_18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_18.Size = New System.Drawing.Size(49, 25)
        Me._lblFormLabel_18.TabIndex = 64
        Me._lblFormLabel_18.Text = "Tax Week"
        Me._lblFormLabel_18.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lblFormLabel_19
        '
        Me._lblFormLabel_19.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_19.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_19.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_19, CType(19, Short))
        Me._lblFormLabel_19.Location = New System.Drawing.Point(128, 24)
        Me._lblFormLabel_19.Name = "_lblFormLabel_19"
        Me._lblFormLabel_19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_19.Size = New System.Drawing.Size(73, 17)
        Me._lblFormLabel_19.TabIndex = 63
        Me._lblFormLabel_19.Text = "Payslip Date"
        Me._lblFormLabel_19.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lblFormLabel_20
        '
        Me._lblFormLabel_20.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_20.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_20.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_20, CType(20, Short))
        Me._lblFormLabel_20.Location = New System.Drawing.Point(207, 16)
        Me._lblFormLabel_20.Name = "_lblFormLabel_20"
        Me._lblFormLabel_20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_20.Size = New System.Drawing.Size(77, 33)
        Me._lblFormLabel_20.TabIndex = 62
        Me._lblFormLabel_20.Text = "Pay Period End Date"
        Me._lblFormLabel_20.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lblFormLabel_8
        '
        Me._lblFormLabel_8.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_8, CType(8, Short))
        Me._lblFormLabel_8.Location = New System.Drawing.Point(8, 48)
        Me._lblFormLabel_8.Name = "_lblFormLabel_8"
        Me._lblFormLabel_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_8.Size = New System.Drawing.Size(58, 17)
        Me._lblFormLabel_8.TabIndex = 61
        Me._lblFormLabel_8.Text = "Weekly"
        '
        '_lblFormLabel_22
        '
        Me._lblFormLabel_22.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_22.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_22.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_22, CType(22, Short))
        Me._lblFormLabel_22.Location = New System.Drawing.Point(8, 96)
        Me._lblFormLabel_22.Name = "_lblFormLabel_22"
        Me._lblFormLabel_22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_22.Size = New System.Drawing.Size(58, 25)
        Me._lblFormLabel_22.TabIndex = 60
        Me._lblFormLabel_22.Text = "4-Weekly"
        '
        '_lblFormLabel_9
        '
        Me._lblFormLabel_9.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_9, CType(9, Short))
        Me._lblFormLabel_9.Location = New System.Drawing.Point(8, 72)
        Me._lblFormLabel_9.Name = "_lblFormLabel_9"
        Me._lblFormLabel_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_9.Size = New System.Drawing.Size(57, 17)
        Me._lblFormLabel_9.TabIndex = 59
        Me._lblFormLabel_9.Text = "2-Weekly"
        '
        '_tabCompany_TabPage2
        '
        Me._tabCompany_TabPage2.Controls.Add(Me.fraPayslip)
        Me._tabCompany_TabPage2.Location = New System.Drawing.Point(4, 22)
        Me._tabCompany_TabPage2.Name = "_tabCompany_TabPage2"
        Me._tabCompany_TabPage2.Size = New System.Drawing.Size(654, 379)
        Me._tabCompany_TabPage2.TabIndex = 2
        Me._tabCompany_TabPage2.Text = "Reports"
        Me._tabCompany_TabPage2.UseVisualStyleBackColor = True
        '
        'fraPayslip
        '
        Me.fraPayslip.BackColor = System.Drawing.SystemColors.Control
        Me.fraPayslip.Controls.Add(Me.Frame1)
        Me.fraPayslip.Controls.Add(Me.Frame7)
        Me.fraPayslip.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraPayslip.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraPayslip.Location = New System.Drawing.Point(0, 24)
        Me.fraPayslip.Name = "fraPayslip"
        Me.fraPayslip.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPayslip.Size = New System.Drawing.Size(545, 318)
        Me.fraPayslip.TabIndex = 65
        Me.fraPayslip.TabStop = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.btnConfigureCompanyMessage)
        Me.Frame1.Controls.Add(Me.btnEmailConfigureMessage)
        Me.Frame1.Controls.Add(Me.chkEmailPayslip)
        Me.Frame1.Controls.Add(Me.chkShowERNI)
        Me.Frame1.Controls.Add(Me.chkWindowedOHPZ1)
        Me.Frame1.Controls.Add(Me.chkPayslipBoxes)
        Me.Frame1.Controls.Add(Me.chkPrintZeroNetPay)
        Me.Frame1.Controls.Add(Me.chkShowPayMethod)
        Me.Frame1.Controls.Add(Me.chkSinglePayslip)
        Me.Frame1.Controls.Add(Me.chkPrintSalutation)
        Me.Frame1.Controls.Add(Me.chkShowHolidayPay)
        Me.Frame1.Controls.Add(Me.chkShowEmployersPension)
        Me.Frame1.Controls.Add(Me.chkForenamesOnPayslip)
        Me.Frame1.Controls.Add(Me.chkSuppressTitles)
        Me.Frame1.Controls.Add(Me.chkShowHolidayCredits)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(12, 8)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(521, 144)
        Me.Frame1.TabIndex = 440
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Payslip Options"
        '
        'btnConfigureCompanyMessage
        '
        Me.btnConfigureCompanyMessage.Location = New System.Drawing.Point(16, 114)
        Me.btnConfigureCompanyMessage.Name = "btnConfigureCompanyMessage"
        Me.btnConfigureCompanyMessage.Size = New System.Drawing.Size(161, 23)
        Me.btnConfigureCompanyMessage.TabIndex = 1252
        Me.btnConfigureCompanyMessage.Text = "Configure Company Message"
        Me.btnConfigureCompanyMessage.UseVisualStyleBackColor = True
        '
        'btnEmailConfigureMessage
        '
        Me.btnEmailConfigureMessage.Location = New System.Drawing.Point(183, 114)
        Me.btnEmailConfigureMessage.Name = "btnEmailConfigureMessage"
        Me.btnEmailConfigureMessage.Size = New System.Drawing.Size(138, 23)
        Me.btnEmailConfigureMessage.TabIndex = 1251
        Me.btnEmailConfigureMessage.Text = "Configure Emp Message"
        Me.btnEmailConfigureMessage.UseVisualStyleBackColor = True
        '
        'chkEmailPayslip
        '
        Me.chkEmailPayslip.BackColor = System.Drawing.SystemColors.Control
        Me.chkEmailPayslip.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkEmailPayslip.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkEmailPayslip.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEmailPayslip.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkEmailPayslip.Location = New System.Drawing.Point(327, 111)
        Me.chkEmailPayslip.Name = "chkEmailPayslip"
        Me.chkEmailPayslip.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkEmailPayslip.Size = New System.Drawing.Size(186, 18)
        Me.chkEmailPayslip.TabIndex = 1248
        Me.chkEmailPayslip.Text = "Email payslips to employees"
        Me.chkEmailPayslip.UseVisualStyleBackColor = False
        '
        'chkShowERNI
        '
        Me.chkShowERNI.BackColor = System.Drawing.SystemColors.Control
        Me.chkShowERNI.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkShowERNI.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkShowERNI.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkShowERNI.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkShowERNI.Location = New System.Drawing.Point(327, 64)
        Me.chkShowERNI.Name = "chkShowERNI"
        Me.chkShowERNI.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkShowERNI.Size = New System.Drawing.Size(186, 16)
        Me.chkShowERNI.TabIndex = 540
        Me.chkShowERNI.Text = "Show Employers NI"
        Me.chkShowERNI.UseVisualStyleBackColor = False
        '
        'chkWindowedOHPZ1
        '
        Me.chkWindowedOHPZ1.BackColor = System.Drawing.SystemColors.Control
        Me.chkWindowedOHPZ1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkWindowedOHPZ1.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWindowedOHPZ1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkWindowedOHPZ1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWindowedOHPZ1.Location = New System.Drawing.Point(16, 95)
        Me.chkWindowedOHPZ1.Name = "chkWindowedOHPZ1"
        Me.chkWindowedOHPZ1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWindowedOHPZ1.Size = New System.Drawing.Size(197, 16)
        Me.chkWindowedOHPZ1.TabIndex = 500
        Me.chkWindowedOHPZ1.Text = "Windowed OHPZ1"
        Me.chkWindowedOHPZ1.UseVisualStyleBackColor = False
        '
        'chkPayslipBoxes
        '
        Me.chkPayslipBoxes.BackColor = System.Drawing.SystemColors.Control
        Me.chkPayslipBoxes.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkPayslipBoxes.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkPayslipBoxes.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPayslipBoxes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPayslipBoxes.Location = New System.Drawing.Point(16, 80)
        Me.chkPayslipBoxes.Name = "chkPayslipBoxes"
        Me.chkPayslipBoxes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkPayslipBoxes.Size = New System.Drawing.Size(197, 16)
        Me.chkPayslipBoxes.TabIndex = 490
        Me.chkPayslipBoxes.Text = "Display Boxes on Security Payslips"
        Me.chkPayslipBoxes.UseVisualStyleBackColor = False
        '
        'chkPrintZeroNetPay
        '
        Me.chkPrintZeroNetPay.BackColor = System.Drawing.SystemColors.Control
        Me.chkPrintZeroNetPay.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkPrintZeroNetPay.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkPrintZeroNetPay.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPrintZeroNetPay.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPrintZeroNetPay.Location = New System.Drawing.Point(16, 64)
        Me.chkPrintZeroNetPay.Name = "chkPrintZeroNetPay"
        Me.chkPrintZeroNetPay.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkPrintZeroNetPay.Size = New System.Drawing.Size(197, 16)
        Me.chkPrintZeroNetPay.TabIndex = 480
        Me.chkPrintZeroNetPay.Text = "Print Zero Net Pay"
        Me.chkPrintZeroNetPay.UseVisualStyleBackColor = False
        '
        'chkShowPayMethod
        '
        Me.chkShowPayMethod.BackColor = System.Drawing.SystemColors.Control
        Me.chkShowPayMethod.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkShowPayMethod.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkShowPayMethod.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkShowPayMethod.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkShowPayMethod.Location = New System.Drawing.Point(16, 48)
        Me.chkShowPayMethod.Name = "chkShowPayMethod"
        Me.chkShowPayMethod.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkShowPayMethod.Size = New System.Drawing.Size(197, 16)
        Me.chkShowPayMethod.TabIndex = 470
        Me.chkShowPayMethod.Text = "Show Pay Method"
        Me.chkShowPayMethod.UseVisualStyleBackColor = False
        '
        'chkSinglePayslip
        '
        Me.chkSinglePayslip.BackColor = System.Drawing.SystemColors.Control
        Me.chkSinglePayslip.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkSinglePayslip.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSinglePayslip.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSinglePayslip.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSinglePayslip.Location = New System.Drawing.Point(16, 16)
        Me.chkSinglePayslip.Name = "chkSinglePayslip"
        Me.chkSinglePayslip.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSinglePayslip.Size = New System.Drawing.Size(197, 17)
        Me.chkSinglePayslip.TabIndex = 450
        Me.chkSinglePayslip.Text = "Single Payslip Per Page"
        Me.chkSinglePayslip.UseVisualStyleBackColor = False
        '
        'chkPrintSalutation
        '
        Me.chkPrintSalutation.BackColor = System.Drawing.SystemColors.Control
        Me.chkPrintSalutation.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkPrintSalutation.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkPrintSalutation.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPrintSalutation.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPrintSalutation.Location = New System.Drawing.Point(327, 16)
        Me.chkPrintSalutation.Name = "chkPrintSalutation"
        Me.chkPrintSalutation.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkPrintSalutation.Size = New System.Drawing.Size(186, 17)
        Me.chkPrintSalutation.TabIndex = 510
        Me.chkPrintSalutation.Text = "Print Salutation"
        Me.chkPrintSalutation.UseVisualStyleBackColor = False
        '
        'chkShowHolidayPay
        '
        Me.chkShowHolidayPay.BackColor = System.Drawing.SystemColors.Control
        Me.chkShowHolidayPay.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkShowHolidayPay.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkShowHolidayPay.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkShowHolidayPay.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkShowHolidayPay.Location = New System.Drawing.Point(327, 48)
        Me.chkShowHolidayPay.Name = "chkShowHolidayPay"
        Me.chkShowHolidayPay.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkShowHolidayPay.Size = New System.Drawing.Size(186, 16)
        Me.chkShowHolidayPay.TabIndex = 530
        Me.chkShowHolidayPay.Text = "Show Holiday Entitlement"
        Me.chkShowHolidayPay.UseVisualStyleBackColor = False
        '
        'chkShowEmployersPension
        '
        Me.chkShowEmployersPension.BackColor = System.Drawing.SystemColors.Control
        Me.chkShowEmployersPension.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkShowEmployersPension.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkShowEmployersPension.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkShowEmployersPension.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkShowEmployersPension.Location = New System.Drawing.Point(327, 95)
        Me.chkShowEmployersPension.Name = "chkShowEmployersPension"
        Me.chkShowEmployersPension.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkShowEmployersPension.Size = New System.Drawing.Size(186, 16)
        Me.chkShowEmployersPension.TabIndex = 560
        Me.chkShowEmployersPension.Text = "Show Employers Pension"
        Me.chkShowEmployersPension.UseVisualStyleBackColor = False
        '
        'chkForenamesOnPayslip
        '
        Me.chkForenamesOnPayslip.BackColor = System.Drawing.SystemColors.Control
        Me.chkForenamesOnPayslip.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkForenamesOnPayslip.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkForenamesOnPayslip.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkForenamesOnPayslip.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkForenamesOnPayslip.Location = New System.Drawing.Point(16, 32)
        Me.chkForenamesOnPayslip.Name = "chkForenamesOnPayslip"
        Me.chkForenamesOnPayslip.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkForenamesOnPayslip.Size = New System.Drawing.Size(197, 17)
        Me.chkForenamesOnPayslip.TabIndex = 460
        Me.chkForenamesOnPayslip.Text = "Print Forename on Payslip"
        Me.chkForenamesOnPayslip.UseVisualStyleBackColor = False
        '
        'chkSuppressTitles
        '
        Me.chkSuppressTitles.BackColor = System.Drawing.SystemColors.Control
        Me.chkSuppressTitles.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkSuppressTitles.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSuppressTitles.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSuppressTitles.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSuppressTitles.Location = New System.Drawing.Point(327, 32)
        Me.chkSuppressTitles.Name = "chkSuppressTitles"
        Me.chkSuppressTitles.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSuppressTitles.Size = New System.Drawing.Size(186, 17)
        Me.chkSuppressTitles.TabIndex = 520
        Me.chkSuppressTitles.Text = "Suppress Titles"
        Me.chkSuppressTitles.UseVisualStyleBackColor = False
        '
        'chkShowHolidayCredits
        '
        Me.chkShowHolidayCredits.BackColor = System.Drawing.SystemColors.Control
        Me.chkShowHolidayCredits.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkShowHolidayCredits.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkShowHolidayCredits.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkShowHolidayCredits.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkShowHolidayCredits.Location = New System.Drawing.Point(327, 80)
        Me.chkShowHolidayCredits.Name = "chkShowHolidayCredits"
        Me.chkShowHolidayCredits.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkShowHolidayCredits.Size = New System.Drawing.Size(186, 16)
        Me.chkShowHolidayCredits.TabIndex = 550
        Me.chkShowHolidayCredits.Text = "Show Holiday Credits"
        Me.chkShowHolidayCredits.UseVisualStyleBackColor = False
        '
        'Frame7
        '
        Me.Frame7.BackColor = System.Drawing.SystemColors.Control
        Me.Frame7.Controls.Add(Me.chkOnePageCalcAuditReport)
        Me.Frame7.Controls.Add(Me.chkPayDirect)
        Me.Frame7.Controls.Add(Me.chkThreePartP45)
        Me.Frame7.Controls.Add(Me.chkYTDIRRem)
        Me.Frame7.Controls.Add(Me.chkPageThrowBetweenSections)
        Me.Frame7.Controls.Add(Me.chkSuppressSupercededP11)
        Me.Frame7.Controls.Add(Me.chkShowAddressOnPayrollLabels)
        Me.Frame7.Controls.Add(Me.chkCalcAudit)
        Me.Frame7.Controls.Add(Me.chkSuppressTitleShading)
        Me.Frame7.Controls.Add(Me.cboPayslipType)
        Me.Frame7.Controls.Add(Me.chkERCostIRRem)
        Me.Frame7.Controls.Add(Me.Label10)
        Me.Frame7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame7.Location = New System.Drawing.Point(12, 158)
        Me.Frame7.Name = "Frame7"
        Me.Frame7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame7.Size = New System.Drawing.Size(521, 141)
        Me.Frame7.TabIndex = 570
        Me.Frame7.TabStop = False
        Me.Frame7.Text = "Other Reports"
        '
        'chkOnePageCalcAuditReport
        '
        Me.chkOnePageCalcAuditReport.BackColor = System.Drawing.SystemColors.Control
        Me.chkOnePageCalcAuditReport.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkOnePageCalcAuditReport.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkOnePageCalcAuditReport.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkOnePageCalcAuditReport.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOnePageCalcAuditReport.Location = New System.Drawing.Point(248, 70)
        Me.chkOnePageCalcAuditReport.Name = "chkOnePageCalcAuditReport"
        Me.chkOnePageCalcAuditReport.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkOnePageCalcAuditReport.Size = New System.Drawing.Size(267, 19)
        Me.chkOnePageCalcAuditReport.TabIndex = 1364
        Me.chkOnePageCalcAuditReport.Text = "One Page Calc Audit Report"
        Me.chkOnePageCalcAuditReport.UseVisualStyleBackColor = False
        '
        'chkPayDirect
        '
        Me.chkPayDirect.BackColor = System.Drawing.SystemColors.Control
        Me.chkPayDirect.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkPayDirect.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkPayDirect.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPayDirect.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPayDirect.Location = New System.Drawing.Point(248, 52)
        Me.chkPayDirect.Name = "chkPayDirect"
        Me.chkPayDirect.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkPayDirect.Size = New System.Drawing.Size(267, 17)
        Me.chkPayDirect.TabIndex = 1363
        Me.chkPayDirect.Text = "Pay Direct"
        Me.chkPayDirect.UseVisualStyleBackColor = False
        '
        'chkThreePartP45
        '
        Me.chkThreePartP45.BackColor = System.Drawing.SystemColors.Control
        Me.chkThreePartP45.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkThreePartP45.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkThreePartP45.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkThreePartP45.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkThreePartP45.Location = New System.Drawing.Point(8, 110)
        Me.chkThreePartP45.Name = "chkThreePartP45"
        Me.chkThreePartP45.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkThreePartP45.Size = New System.Drawing.Size(225, 15)
        Me.chkThreePartP45.TabIndex = 1362
        Me.chkThreePartP45.Text = "3-Part P45"
        Me.chkThreePartP45.UseVisualStyleBackColor = False
        '
        'chkYTDIRRem
        '
        Me.chkYTDIRRem.BackColor = System.Drawing.SystemColors.Control
        Me.chkYTDIRRem.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkYTDIRRem.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkYTDIRRem.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkYTDIRRem.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkYTDIRRem.Location = New System.Drawing.Point(8, 88)
        Me.chkYTDIRRem.Name = "chkYTDIRRem"
        Me.chkYTDIRRem.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkYTDIRRem.Size = New System.Drawing.Size(225, 16)
        Me.chkYTDIRRem.TabIndex = 620
        Me.chkYTDIRRem.Text = "Show Year to Date on IR Remittance"
        Me.chkYTDIRRem.UseVisualStyleBackColor = False
        '
        'chkPageThrowBetweenSections
        '
        Me.chkPageThrowBetweenSections.BackColor = System.Drawing.SystemColors.Control
        Me.chkPageThrowBetweenSections.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkPageThrowBetweenSections.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkPageThrowBetweenSections.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPageThrowBetweenSections.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPageThrowBetweenSections.Location = New System.Drawing.Point(8, 16)
        Me.chkPageThrowBetweenSections.Name = "chkPageThrowBetweenSections"
        Me.chkPageThrowBetweenSections.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkPageThrowBetweenSections.Size = New System.Drawing.Size(225, 17)
        Me.chkPageThrowBetweenSections.TabIndex = 580
        Me.chkPageThrowBetweenSections.Text = "Page Throw Between Sections"
        Me.chkPageThrowBetweenSections.UseVisualStyleBackColor = False
        '
        'chkSuppressSupercededP11
        '
        Me.chkSuppressSupercededP11.BackColor = System.Drawing.SystemColors.Control
        Me.chkSuppressSupercededP11.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkSuppressSupercededP11.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSuppressSupercededP11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSuppressSupercededP11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSuppressSupercededP11.Location = New System.Drawing.Point(8, 34)
        Me.chkSuppressSupercededP11.Name = "chkSuppressSupercededP11"
        Me.chkSuppressSupercededP11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSuppressSupercededP11.Size = New System.Drawing.Size(225, 17)
        Me.chkSuppressSupercededP11.TabIndex = 590
        Me.chkSuppressSupercededP11.Text = "Suppress Superceded Records on P11"
        Me.chkSuppressSupercededP11.UseVisualStyleBackColor = False
        '
        'chkShowAddressOnPayrollLabels
        '
        Me.chkShowAddressOnPayrollLabels.BackColor = System.Drawing.SystemColors.Control
        Me.chkShowAddressOnPayrollLabels.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkShowAddressOnPayrollLabels.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkShowAddressOnPayrollLabels.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkShowAddressOnPayrollLabels.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkShowAddressOnPayrollLabels.Location = New System.Drawing.Point(248, 16)
        Me.chkShowAddressOnPayrollLabels.Name = "chkShowAddressOnPayrollLabels"
        Me.chkShowAddressOnPayrollLabels.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkShowAddressOnPayrollLabels.Size = New System.Drawing.Size(267, 15)
        Me.chkShowAddressOnPayrollLabels.TabIndex = 630
        Me.chkShowAddressOnPayrollLabels.Text = "Show Address on Payroll Labels"
        Me.chkShowAddressOnPayrollLabels.UseVisualStyleBackColor = False
        '
        'chkCalcAudit
        '
        Me.chkCalcAudit.BackColor = System.Drawing.SystemColors.Control
        Me.chkCalcAudit.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkCalcAudit.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCalcAudit.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCalcAudit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCalcAudit.Location = New System.Drawing.Point(248, 32)
        Me.chkCalcAudit.Name = "chkCalcAudit"
        Me.chkCalcAudit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCalcAudit.Size = New System.Drawing.Size(267, 21)
        Me.chkCalcAudit.TabIndex = 640
        Me.chkCalcAudit.Text = "Show Calculation Audit Report NI Net of Rebate"
        Me.chkCalcAudit.UseVisualStyleBackColor = False
        '
        'chkSuppressTitleShading
        '
        Me.chkSuppressTitleShading.BackColor = System.Drawing.SystemColors.Control
        Me.chkSuppressTitleShading.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkSuppressTitleShading.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSuppressTitleShading.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSuppressTitleShading.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSuppressTitleShading.Location = New System.Drawing.Point(8, 52)
        Me.chkSuppressTitleShading.Name = "chkSuppressTitleShading"
        Me.chkSuppressTitleShading.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSuppressTitleShading.Size = New System.Drawing.Size(225, 17)
        Me.chkSuppressTitleShading.TabIndex = 600
        Me.chkSuppressTitleShading.Text = "Suppress Title Shading"
        Me.chkSuppressTitleShading.UseVisualStyleBackColor = False
        '
        'cboPayslipType
        '
        Me.cboPayslipType.BackColor = System.Drawing.SystemColors.Window
        Me.cboPayslipType.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboPayslipType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPayslipType.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPayslipType.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboPayslipType.Location = New System.Drawing.Point(248, 103)
        Me.cboPayslipType.Name = "cboPayslipType"
        Me.cboPayslipType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboPayslipType.Size = New System.Drawing.Size(225, 22)
        Me.cboPayslipType.TabIndex = 650
        '
        'chkERCostIRRem
        '
        Me.chkERCostIRRem.BackColor = System.Drawing.SystemColors.Control
        Me.chkERCostIRRem.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkERCostIRRem.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkERCostIRRem.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkERCostIRRem.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkERCostIRRem.Location = New System.Drawing.Point(8, 70)
        Me.chkERCostIRRem.Name = "chkERCostIRRem"
        Me.chkERCostIRRem.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkERCostIRRem.Size = New System.Drawing.Size(225, 16)
        Me.chkERCostIRRem.TabIndex = 610
        Me.chkERCostIRRem.Text = "Show Employers Cost on IR Remittance"
        Me.chkERCostIRRem.UseVisualStyleBackColor = False
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(248, 87)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(113, 17)
        Me.Label10.TabIndex = 87
        Me.Label10.Text = "Default Payslip type"
        '
        '_tabCompany_TabPage3
        '
        Me._tabCompany_TabPage3.Controls.Add(Me.fraGLCode)
        Me._tabCompany_TabPage3.Location = New System.Drawing.Point(4, 22)
        Me._tabCompany_TabPage3.Name = "_tabCompany_TabPage3"
        Me._tabCompany_TabPage3.Size = New System.Drawing.Size(654, 379)
        Me._tabCompany_TabPage3.TabIndex = 3
        Me._tabCompany_TabPage3.Text = "GL Codes"
        Me._tabCompany_TabPage3.UseVisualStyleBackColor = True
        '
        'fraGLCode
        '
        Me.fraGLCode.BackColor = System.Drawing.SystemColors.Control
        Me.fraGLCode.Controls.Add(Me.lstGLCategory)
        Me.fraGLCode.Controls.Add(Me.cmdCopy)
        Me.fraGLCode.Controls.Add(Me.cmdCopyAll)
        Me.fraGLCode.Controls.Add(Me.cmdRemove)
        Me.fraGLCode.Controls.Add(Me.cmdRemoveAll)
        Me.fraGLCode.Controls.Add(Me.lstGLCodeFormat)
        Me.fraGLCode.Controls.Add(Me.txtCompanyGLCode)
        Me.fraGLCode.Controls.Add(Me.txtCategory)
        Me.fraGLCode.Controls.Add(Me.txtCategoryLength)
        Me.fraGLCode.Controls.Add(Me.cmdMoveDown)
        Me.fraGLCode.Controls.Add(Me.cmdMoveUp)
        Me.fraGLCode.Controls.Add(Me.Label1)
        Me.fraGLCode.Controls.Add(Me.lblGLCodeForCompany)
        Me.fraGLCode.Controls.Add(Me.Label4)
        Me.fraGLCode.Controls.Add(Me.Label5)
        Me.fraGLCode.Controls.Add(Me.Label6)
        Me.fraGLCode.Controls.Add(Me.Label7)
        Me.fraGLCode.Controls.Add(Me.Label8)
        Me.fraGLCode.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraGLCode.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraGLCode.Location = New System.Drawing.Point(8, 32)
        Me.fraGLCode.Name = "fraGLCode"
        Me.fraGLCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraGLCode.Size = New System.Drawing.Size(537, 289)
        Me.fraGLCode.TabIndex = 660
        Me.fraGLCode.TabStop = False
        Me.fraGLCode.Text = "GL Code Definition"
        '
        'txtCompanyGLCode
        '
        Me.txtCompanyGLCode.AcceptsReturn = True
        Me.txtCompanyGLCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtCompanyGLCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCompanyGLCode.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCompanyGLCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCompanyGLCode.Location = New System.Drawing.Point(52, 240)
        Me.txtCompanyGLCode.MaxLength = 0
        Me.txtCompanyGLCode.Name = "txtCompanyGLCode"
        Me.txtCompanyGLCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCompanyGLCode.Size = New System.Drawing.Size(149, 20)
        Me.txtCompanyGLCode.TabIndex = 750
        '
        'txtCategory
        '
        Me.txtCategory.AcceptsReturn = True
        Me.txtCategory.BackColor = System.Drawing.SystemColors.Window
        Me.txtCategory.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCategory.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCategory.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCategory.Location = New System.Drawing.Point(316, 240)
        Me.txtCategory.MaxLength = 0
        Me.txtCategory.Name = "txtCategory"
        Me.txtCategory.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCategory.Size = New System.Drawing.Size(81, 20)
        Me.txtCategory.TabIndex = 760
        '
        'txtCategoryLength
        '
        Me.txtCategoryLength.AcceptsReturn = True
        Me.txtCategoryLength.BackColor = System.Drawing.SystemColors.Window
        Me.txtCategoryLength.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCategoryLength.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCategoryLength.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCategoryLength.Location = New System.Drawing.Point(416, 240)
        Me.txtCategoryLength.MaxLength = 2
        Me.txtCategoryLength.Name = "txtCategoryLength"
        Me.txtCategoryLength.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCategoryLength.Size = New System.Drawing.Size(37, 20)
        Me.txtCategoryLength.TabIndex = 770
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(52, 56)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(137, 17)
        Me.Label1.TabIndex = 107
        Me.Label1.Text = "Select GL Category"
        '
        'lblGLCodeForCompany
        '
        Me.lblGLCodeForCompany.BackColor = System.Drawing.SystemColors.Control
        Me.lblGLCodeForCompany.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblGLCodeForCompany.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGLCodeForCompany.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblGLCodeForCompany.Location = New System.Drawing.Point(52, 220)
        Me.lblGLCodeForCompany.Name = "lblGLCodeForCompany"
        Me.lblGLCodeForCompany.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblGLCodeForCompany.Size = New System.Drawing.Size(153, 17)
        Me.lblGLCodeForCompany.TabIndex = 106
        Me.lblGLCodeForCompany.Text = "GL Code For Company"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(316, 36)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(167, 21)
        Me.Label4.TabIndex = 105
        Me.Label4.Text = "GL Code Format (16 Digits Max.)"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(316, 220)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(54, 17)
        Me.Label5.TabIndex = 104
        Me.Label5.Text = "Category"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(416, 220)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(49, 17)
        Me.Label6.TabIndex = 103
        Me.Label6.Text = "Length"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(316, 56)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(55, 17)
        Me.Label7.TabIndex = 102
        Me.Label7.Text = "Category"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(416, 56)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(49, 17)
        Me.Label8.TabIndex = 101
        Me.Label8.Text = "Length"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Panel1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(654, 379)
        Me.TabPage2.TabIndex = 5
        Me.TabPage2.Text = "Employee"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.Controls.Add(Me.GroupBox12)
        Me.Panel1.Controls.Add(Me.GroupBox11)
        Me.Panel1.Controls.Add(Me.GroupBox8)
        Me.Panel1.Controls.Add(Me.GroupBox7)
        Me.Panel1.Controls.Add(Me.GroupBox10)
        Me.Panel1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel1.Size = New System.Drawing.Size(646, 322)
        Me.Panel1.TabIndex = 1094
        '
        'GroupBox12
        '
        Me.GroupBox12.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox12.Controls.Add(Me.radEffectiveDateStartOfPayPeriod)
        Me.GroupBox12.Controls.Add(Me.radEffectiveDateDayBefore)
        Me.GroupBox12.Controls.Add(Me.radEffectiveDateStartDate)
        Me.GroupBox12.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox12.Location = New System.Drawing.Point(11, 196)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox12.Size = New System.Drawing.Size(293, 101)
        Me.GroupBox12.TabIndex = 4027
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Effective date"
        '
        'radEffectiveDateStartOfPayPeriod
        '
        Me.radEffectiveDateStartOfPayPeriod.BackColor = System.Drawing.SystemColors.Control
        Me.radEffectiveDateStartOfPayPeriod.Cursor = System.Windows.Forms.Cursors.Default
        Me.radEffectiveDateStartOfPayPeriod.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radEffectiveDateStartOfPayPeriod.ForeColor = System.Drawing.SystemColors.ControlText
        Me.radEffectiveDateStartOfPayPeriod.Location = New System.Drawing.Point(6, 17)
        Me.radEffectiveDateStartOfPayPeriod.Name = "radEffectiveDateStartOfPayPeriod"
        Me.radEffectiveDateStartOfPayPeriod.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.radEffectiveDateStartOfPayPeriod.Size = New System.Drawing.Size(277, 26)
        Me.radEffectiveDateStartOfPayPeriod.TabIndex = 102
        Me.radEffectiveDateStartOfPayPeriod.TabStop = True
        Me.radEffectiveDateStartOfPayPeriod.Text = "Use start of pay period"
        Me.radEffectiveDateStartOfPayPeriod.UseVisualStyleBackColor = False
        '
        'radEffectiveDateDayBefore
        '
        Me.radEffectiveDateDayBefore.BackColor = System.Drawing.SystemColors.Control
        Me.radEffectiveDateDayBefore.Cursor = System.Windows.Forms.Cursors.Default
        Me.radEffectiveDateDayBefore.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radEffectiveDateDayBefore.ForeColor = System.Drawing.SystemColors.ControlText
        Me.radEffectiveDateDayBefore.Location = New System.Drawing.Point(6, 64)
        Me.radEffectiveDateDayBefore.Name = "radEffectiveDateDayBefore"
        Me.radEffectiveDateDayBefore.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.radEffectiveDateDayBefore.Size = New System.Drawing.Size(277, 31)
        Me.radEffectiveDateDayBefore.TabIndex = 104
        Me.radEffectiveDateDayBefore.TabStop = True
        Me.radEffectiveDateDayBefore.Text = "Use day before first pay period in tax year"
        Me.radEffectiveDateDayBefore.UseVisualStyleBackColor = False
        '
        'radEffectiveDateStartDate
        '
        Me.radEffectiveDateStartDate.BackColor = System.Drawing.SystemColors.Control
        Me.radEffectiveDateStartDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.radEffectiveDateStartDate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radEffectiveDateStartDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.radEffectiveDateStartDate.Location = New System.Drawing.Point(6, 41)
        Me.radEffectiveDateStartDate.Name = "radEffectiveDateStartDate"
        Me.radEffectiveDateStartDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.radEffectiveDateStartDate.Size = New System.Drawing.Size(277, 29)
        Me.radEffectiveDateStartDate.TabIndex = 103
        Me.radEffectiveDateStartDate.TabStop = True
        Me.radEffectiveDateStartDate.Text = "Use employee start date "
        Me.radEffectiveDateStartDate.UseVisualStyleBackColor = False
        '
        'GroupBox11
        '
        Me.GroupBox11.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox11.Controls.Add(Me.cboNICodeLetter)
        Me.GroupBox11.Controls.Add(Me.Label27)
        Me.GroupBox11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox11.Location = New System.Drawing.Point(310, 196)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox11.Size = New System.Drawing.Size(326, 55)
        Me.GroupBox11.TabIndex = 4026
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "NI"
        '
        'cboNICodeLetter
        '
        Me.cboNICodeLetter.BackColor = System.Drawing.SystemColors.Window
        Me.cboNICodeLetter.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboNICodeLetter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboNICodeLetter.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboNICodeLetter.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboNICodeLetter.Location = New System.Drawing.Point(103, 20)
        Me.cboNICodeLetter.Name = "cboNICodeLetter"
        Me.cboNICodeLetter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboNICodeLetter.Size = New System.Drawing.Size(210, 22)
        Me.cboNICodeLetter.TabIndex = 2670
        Me.cboNICodeLetter.Tag = "FKLUNICode|2"
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.SystemColors.Control
        Me.Label27.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label27.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.Location = New System.Drawing.Point(20, 19)
        Me.Label27.Name = "Label27"
        Me.Label27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label27.Size = New System.Drawing.Size(105, 17)
        Me.Label27.TabIndex = 4026
        Me.Label27.Text = "NI Code Letter"
        '
        'GroupBox8
        '
        Me.GroupBox8.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox8.Controls.Add(Me.rad24to29)
        Me.GroupBox8.Controls.Add(Me.chkIrregularPayments)
        Me.GroupBox8.Controls.Add(Me.radOther)
        Me.GroupBox8.Controls.Add(Me.rad30More)
        Me.GroupBox8.Controls.Add(Me.Rad16)
        Me.GroupBox8.Controls.Add(Me.rad16to23)
        Me.GroupBox8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox8.Location = New System.Drawing.Point(310, 8)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox8.Size = New System.Drawing.Size(178, 182)
        Me.GroupBox8.TabIndex = 1553
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Normal Hours Worked"
        '
        'rad24to29
        '
        Me.rad24to29.BackColor = System.Drawing.SystemColors.Control
        Me.rad24to29.Cursor = System.Windows.Forms.Cursors.Default
        Me.rad24to29.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rad24to29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rad24to29.Location = New System.Drawing.Point(20, 61)
        Me.rad24to29.Name = "rad24to29"
        Me.rad24to29.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rad24to29.Size = New System.Drawing.Size(139, 18)
        Me.rad24to29.TabIndex = 2641
        Me.rad24to29.TabStop = True
        Me.rad24to29.Text = "C: 24 to 29.99 hours"
        Me.rad24to29.UseVisualStyleBackColor = False
        '
        'chkIrregularPayments
        '
        Me.chkIrregularPayments.BackColor = System.Drawing.SystemColors.Control
        Me.chkIrregularPayments.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkIrregularPayments.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkIrregularPayments.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIrregularPayments.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkIrregularPayments.Location = New System.Drawing.Point(20, 124)
        Me.chkIrregularPayments.Name = "chkIrregularPayments"
        Me.chkIrregularPayments.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkIrregularPayments.Size = New System.Drawing.Size(136, 17)
        Me.chkIrregularPayments.TabIndex = 2640
        Me.chkIrregularPayments.Text = "Irregular payment"
        Me.chkIrregularPayments.UseVisualStyleBackColor = False
        '
        'radOther
        '
        Me.radOther.BackColor = System.Drawing.SystemColors.Control
        Me.radOther.Cursor = System.Windows.Forms.Cursors.Default
        Me.radOther.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radOther.ForeColor = System.Drawing.SystemColors.ControlText
        Me.radOther.Location = New System.Drawing.Point(20, 99)
        Me.radOther.Name = "radOther"
        Me.radOther.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.radOther.Size = New System.Drawing.Size(139, 18)
        Me.radOther.TabIndex = 2630
        Me.radOther.Text = "E: Other"
        Me.radOther.UseVisualStyleBackColor = False
        '
        'rad30More
        '
        Me.rad30More.BackColor = System.Drawing.SystemColors.Control
        Me.rad30More.Checked = True
        Me.rad30More.Cursor = System.Windows.Forms.Cursors.Default
        Me.rad30More.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rad30More.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rad30More.Location = New System.Drawing.Point(20, 80)
        Me.rad30More.Name = "rad30More"
        Me.rad30More.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rad30More.Size = New System.Drawing.Size(139, 18)
        Me.rad30More.TabIndex = 2620
        Me.rad30More.TabStop = True
        Me.rad30More.Text = "D: 30 hours or more"
        Me.rad30More.UseVisualStyleBackColor = False
        '
        'Rad16
        '
        Me.Rad16.BackColor = System.Drawing.SystemColors.Control
        Me.Rad16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Rad16.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Rad16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Rad16.Location = New System.Drawing.Point(20, 23)
        Me.Rad16.Name = "Rad16"
        Me.Rad16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Rad16.Size = New System.Drawing.Size(139, 18)
        Me.Rad16.TabIndex = 2600
        Me.Rad16.TabStop = True
        Me.Rad16.Text = "A: Up to 15.99 hours"
        Me.Rad16.UseVisualStyleBackColor = False
        '
        'rad16to23
        '
        Me.rad16to23.BackColor = System.Drawing.SystemColors.Control
        Me.rad16to23.Cursor = System.Windows.Forms.Cursors.Default
        Me.rad16to23.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rad16to23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rad16to23.Location = New System.Drawing.Point(20, 42)
        Me.rad16to23.Name = "rad16to23"
        Me.rad16to23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rad16to23.Size = New System.Drawing.Size(139, 18)
        Me.rad16to23.TabIndex = 2610
        Me.rad16to23.TabStop = True
        Me.rad16to23.Text = "B: 16 to 23.99 hours"
        Me.rad16to23.UseVisualStyleBackColor = False
        '
        'GroupBox7
        '
        Me.GroupBox7.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox7.Controls.Add(Me._lblFormLabel_87)
        Me.GroupBox7.Controls.Add(Me._lblFormLabel_86)
        Me.GroupBox7.Controls.Add(Me.txtRatePerHour)
        Me.GroupBox7.Controls.Add(Me.txtStandardHours)
        Me.GroupBox7.Controls.Add(Me.cboPayMethod)
        Me.GroupBox7.Controls.Add(Me.Label24)
        Me.GroupBox7.Controls.Add(Me.chkSalaried)
        Me.GroupBox7.Controls.Add(Me.cboCoCalcMeth)
        Me.GroupBox7.Controls.Add(Me.cboCoPayFreq)
        Me.GroupBox7.Controls.Add(Me.Label2)
        Me.GroupBox7.Controls.Add(Me.Label3)
        Me.GroupBox7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox7.Location = New System.Drawing.Point(11, 8)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox7.Size = New System.Drawing.Size(293, 182)
        Me.GroupBox7.TabIndex = 761
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Default Pay Details"
        '
        '_lblFormLabel_87
        '
        Me._lblFormLabel_87.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_87.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_87.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_87.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblFormLabel_87.Location = New System.Drawing.Point(13, 155)
        Me._lblFormLabel_87.Name = "_lblFormLabel_87"
        Me._lblFormLabel_87.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_87.Size = New System.Drawing.Size(74, 20)
        Me._lblFormLabel_87.TabIndex = 4030
        Me._lblFormLabel_87.Text = "Rate Per Hour"
        '
        '_lblFormLabel_86
        '
        Me._lblFormLabel_86.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_86.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_86.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_86.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblFormLabel_86.Location = New System.Drawing.Point(13, 132)
        Me._lblFormLabel_86.Name = "_lblFormLabel_86"
        Me._lblFormLabel_86.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_86.Size = New System.Drawing.Size(62, 17)
        Me._lblFormLabel_86.TabIndex = 4029
        Me._lblFormLabel_86.Text = "Std Hours"
        '
        'txtRatePerHour
        '
        Me.txtRatePerHour.AcceptsReturn = True
        Me.txtRatePerHour.BackColor = System.Drawing.SystemColors.Window
        Me.txtRatePerHour.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRatePerHour.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRatePerHour.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRatePerHour.Location = New System.Drawing.Point(213, 155)
        Me.txtRatePerHour.MaxLength = 11
        Me.txtRatePerHour.Name = "txtRatePerHour"
        Me.txtRatePerHour.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRatePerHour.Size = New System.Drawing.Size(72, 20)
        Me.txtRatePerHour.TabIndex = 2590
        Me.txtRatePerHour.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtStandardHours
        '
        Me.txtStandardHours.AcceptsReturn = True
        Me.txtStandardHours.BackColor = System.Drawing.SystemColors.Window
        Me.txtStandardHours.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtStandardHours.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStandardHours.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtStandardHours.Location = New System.Drawing.Point(213, 129)
        Me.txtStandardHours.MaxLength = 7
        Me.txtStandardHours.Name = "txtStandardHours"
        Me.txtStandardHours.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtStandardHours.Size = New System.Drawing.Size(72, 20)
        Me.txtStandardHours.TabIndex = 2580
        Me.txtStandardHours.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cboPayMethod
        '
        Me.cboPayMethod.BackColor = System.Drawing.SystemColors.Window
        Me.cboPayMethod.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboPayMethod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPayMethod.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPayMethod.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboPayMethod.Location = New System.Drawing.Point(122, 72)
        Me.cboPayMethod.Name = "cboPayMethod"
        Me.cboPayMethod.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboPayMethod.Size = New System.Drawing.Size(165, 22)
        Me.cboPayMethod.TabIndex = 1122
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.SystemColors.Control
        Me.Label24.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label24.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label24.Location = New System.Drawing.Point(13, 71)
        Me.Label24.Name = "Label24"
        Me.Label24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label24.Size = New System.Drawing.Size(100, 18)
        Me.Label24.TabIndex = 1121
        Me.Label24.Text = "Pay Method"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkSalaried
        '
        Me.chkSalaried.BackColor = System.Drawing.SystemColors.Control
        Me.chkSalaried.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkSalaried.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSalaried.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSalaried.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSalaried.Location = New System.Drawing.Point(12, 108)
        Me.chkSalaried.Name = "chkSalaried"
        Me.chkSalaried.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSalaried.Size = New System.Drawing.Size(215, 18)
        Me.chkSalaried.TabIndex = 2570
        Me.chkSalaried.Text = "Salaried"
        Me.chkSalaried.UseVisualStyleBackColor = False
        '
        'cboCoCalcMeth
        '
        Me.cboCoCalcMeth.BackColor = System.Drawing.SystemColors.Window
        Me.cboCoCalcMeth.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboCoCalcMeth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCoCalcMeth.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCoCalcMeth.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboCoCalcMeth.Location = New System.Drawing.Point(122, 16)
        Me.cboCoCalcMeth.Name = "cboCoCalcMeth"
        Me.cboCoCalcMeth.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboCoCalcMeth.Size = New System.Drawing.Size(165, 22)
        Me.cboCoCalcMeth.TabIndex = 2550
        '
        'cboCoPayFreq
        '
        Me.cboCoPayFreq.BackColor = System.Drawing.SystemColors.Window
        Me.cboCoPayFreq.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboCoPayFreq.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCoPayFreq.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCoPayFreq.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboCoPayFreq.Location = New System.Drawing.Point(122, 44)
        Me.cboCoPayFreq.Name = "cboCoPayFreq"
        Me.cboCoPayFreq.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboCoPayFreq.Size = New System.Drawing.Size(165, 22)
        Me.cboCoPayFreq.TabIndex = 2560
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(13, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(103, 18)
        Me.Label2.TabIndex = 207
        Me.Label2.Text = "Calculation Method"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(13, 42)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(113, 17)
        Me.Label3.TabIndex = 206
        Me.Label3.Text = "Pay Frequency"
        '
        'GroupBox10
        '
        Me.GroupBox10.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox10.Controls.Add(Me.chkHolidayHours)
        Me.GroupBox10.Controls.Add(Me.txtHolidayAllowance)
        Me.GroupBox10.Controls.Add(Me._lblFormLabel_16)
        Me.GroupBox10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox10.Location = New System.Drawing.Point(494, 8)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox10.Size = New System.Drawing.Size(142, 182)
        Me.GroupBox10.TabIndex = 621
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Holidays"
        '
        'chkHolidayHours
        '
        Me.chkHolidayHours.BackColor = System.Drawing.SystemColors.Control
        Me.chkHolidayHours.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkHolidayHours.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkHolidayHours.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkHolidayHours.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkHolidayHours.Location = New System.Drawing.Point(4, 19)
        Me.chkHolidayHours.Name = "chkHolidayHours"
        Me.chkHolidayHours.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkHolidayHours.Size = New System.Drawing.Size(108, 23)
        Me.chkHolidayHours.TabIndex = 2650
        Me.chkHolidayHours.Text = "Holiday Hours?   "
        Me.chkHolidayHours.UseVisualStyleBackColor = False
        '
        'txtHolidayAllowance
        '
        Me.txtHolidayAllowance.AcceptsReturn = True
        Me.txtHolidayAllowance.BackColor = System.Drawing.SystemColors.Window
        Me.txtHolidayAllowance.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtHolidayAllowance.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHolidayAllowance.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtHolidayAllowance.Location = New System.Drawing.Point(6, 74)
        Me.txtHolidayAllowance.MaxLength = 6
        Me.txtHolidayAllowance.Name = "txtHolidayAllowance"
        Me.txtHolidayAllowance.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtHolidayAllowance.Size = New System.Drawing.Size(56, 20)
        Me.txtHolidayAllowance.TabIndex = 2660
        Me.txtHolidayAllowance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_lblFormLabel_16
        '
        Me._lblFormLabel_16.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_16.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_16.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_16.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblFormLabel_16.Location = New System.Drawing.Point(6, 49)
        Me._lblFormLabel_16.Name = "_lblFormLabel_16"
        Me._lblFormLabel_16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_16.Size = New System.Drawing.Size(106, 17)
        Me._lblFormLabel_16.TabIndex = 294
        Me._lblFormLabel_16.Text = "Holiday Allowance"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Panel2)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(654, 379)
        Me.TabPage3.TabIndex = 6
        Me.TabPage3.Text = "Quarterly Tax Report Text"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.Panel2.Controls.Add(Me.txtQuarterlyTaxTextNotPayDirect)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.txtQuarterlyTaxText)
        Me.Panel2.Controls.Add(Me.lblQuarterlyTaxText)
        Me.Panel2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Panel2.Location = New System.Drawing.Point(4, 28)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel2.Size = New System.Drawing.Size(646, 322)
        Me.Panel2.TabIndex = 1095
        '
        'txtQuarterlyTaxTextNotPayDirect
        '
        Me.txtQuarterlyTaxTextNotPayDirect.Location = New System.Drawing.Point(336, 23)
        Me.txtQuarterlyTaxTextNotPayDirect.Multiline = True
        Me.txtQuarterlyTaxTextNotPayDirect.Name = "txtQuarterlyTaxTextNotPayDirect"
        Me.txtQuarterlyTaxTextNotPayDirect.Size = New System.Drawing.Size(283, 258)
        Me.txtQuarterlyTaxTextNotPayDirect.TabIndex = 1249
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(339, 9)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(256, 17)
        Me.Label9.TabIndex = 1248
        Me.Label9.Text = "Quarterly Tax Report Text NOT Pay Direct"
        '
        'txtQuarterlyTaxText
        '
        Me.txtQuarterlyTaxText.Location = New System.Drawing.Point(9, 23)
        Me.txtQuarterlyTaxText.Multiline = True
        Me.txtQuarterlyTaxText.Name = "txtQuarterlyTaxText"
        Me.txtQuarterlyTaxText.Size = New System.Drawing.Size(297, 258)
        Me.txtQuarterlyTaxText.TabIndex = 1247
        '
        'lblQuarterlyTaxText
        '
        Me.lblQuarterlyTaxText.BackColor = System.Drawing.SystemColors.Control
        Me.lblQuarterlyTaxText.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblQuarterlyTaxText.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQuarterlyTaxText.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblQuarterlyTaxText.Location = New System.Drawing.Point(12, 9)
        Me.lblQuarterlyTaxText.Name = "lblQuarterlyTaxText"
        Me.lblQuarterlyTaxText.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblQuarterlyTaxText.Size = New System.Drawing.Size(200, 17)
        Me.lblQuarterlyTaxText.TabIndex = 1246
        Me.lblQuarterlyTaxText.Text = "Quarterly Tax Report Text Pay Direct"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Panel3)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(654, 379)
        Me.TabPage4.TabIndex = 7
        Me.TabPage4.Text = "Pension"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.SystemColors.Control
        Me.Panel3.Controls.Add(Me.GroupBox18)
        Me.Panel3.Location = New System.Drawing.Point(8, 7)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(645, 371)
        Me.Panel3.TabIndex = 0
        '
        'GroupBox18
        '
        Me.GroupBox18.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox18.Controls.Add(Me.cboMonthly)
        Me.GroupBox18.Controls.Add(Me.cboFourWeeks)
        Me.GroupBox18.Controls.Add(Me.cboTwoWeeks)
        Me.GroupBox18.Controls.Add(Me.cboWeeks)
        Me.GroupBox18.Controls.Add(Me.Label33)
        Me.GroupBox18.Controls.Add(Me.Label32)
        Me.GroupBox18.Controls.Add(Me.Label31)
        Me.GroupBox18.Controls.Add(Me.Label29)
        Me.GroupBox18.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox18.Location = New System.Drawing.Point(14, 12)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox18.Size = New System.Drawing.Size(393, 145)
        Me.GroupBox18.TabIndex = 1559
        Me.GroupBox18.TabStop = False
        Me.GroupBox18.Text = " Number of Pay Periods To Postpone Enrolment "
        '
        'cboMonthly
        '
        Me.cboMonthly.BackColor = System.Drawing.SystemColors.Window
        Me.cboMonthly.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboMonthly.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMonthly.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboMonthly.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboMonthly.Items.AddRange(New Object() {"1", "2"})
        Me.cboMonthly.Location = New System.Drawing.Point(96, 117)
        Me.cboMonthly.Name = "cboMonthly"
        Me.cboMonthly.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboMonthly.Size = New System.Drawing.Size(152, 22)
        Me.cboMonthly.TabIndex = 614
        '
        'cboFourWeeks
        '
        Me.cboFourWeeks.BackColor = System.Drawing.SystemColors.Window
        Me.cboFourWeeks.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboFourWeeks.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFourWeeks.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboFourWeeks.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboFourWeeks.Items.AddRange(New Object() {"4", "8"})
        Me.cboFourWeeks.Location = New System.Drawing.Point(96, 87)
        Me.cboFourWeeks.Name = "cboFourWeeks"
        Me.cboFourWeeks.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboFourWeeks.Size = New System.Drawing.Size(152, 22)
        Me.cboFourWeeks.TabIndex = 613
        '
        'cboTwoWeeks
        '
        Me.cboTwoWeeks.BackColor = System.Drawing.SystemColors.Window
        Me.cboTwoWeeks.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboTwoWeeks.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTwoWeeks.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTwoWeeks.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboTwoWeeks.Items.AddRange(New Object() {"2", "4", "6", "8", "10"})
        Me.cboTwoWeeks.Location = New System.Drawing.Point(96, 54)
        Me.cboTwoWeeks.Name = "cboTwoWeeks"
        Me.cboTwoWeeks.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboTwoWeeks.Size = New System.Drawing.Size(152, 22)
        Me.cboTwoWeeks.TabIndex = 612
        '
        'cboWeeks
        '
        Me.cboWeeks.BackColor = System.Drawing.SystemColors.Window
        Me.cboWeeks.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboWeeks.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboWeeks.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboWeeks.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboWeeks.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11"})
        Me.cboWeeks.Location = New System.Drawing.Point(96, 26)
        Me.cboWeeks.Name = "cboWeeks"
        Me.cboWeeks.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboWeeks.Size = New System.Drawing.Size(152, 22)
        Me.cboWeeks.TabIndex = 611
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.SystemColors.Control
        Me.Label33.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label33.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label33.Location = New System.Drawing.Point(6, 117)
        Me.Label33.Name = "Label33"
        Me.Label33.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label33.Size = New System.Drawing.Size(80, 19)
        Me.Label33.TabIndex = 997
        Me.Label33.Text = "Monthly"
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.SystemColors.Control
        Me.Label32.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label32.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label32.Location = New System.Drawing.Point(6, 87)
        Me.Label32.Name = "Label32"
        Me.Label32.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label32.Size = New System.Drawing.Size(80, 19)
        Me.Label32.TabIndex = 996
        Me.Label32.Text = "Four Weekly"
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.SystemColors.Control
        Me.Label31.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label31.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label31.Location = New System.Drawing.Point(6, 54)
        Me.Label31.Name = "Label31"
        Me.Label31.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label31.Size = New System.Drawing.Size(80, 19)
        Me.Label31.TabIndex = 995
        Me.Label31.Text = "Two Weekly"
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.SystemColors.Control
        Me.Label29.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label29.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label29.Location = New System.Drawing.Point(6, 29)
        Me.Label29.Name = "Label29"
        Me.Label29.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label29.Size = New System.Drawing.Size(48, 19)
        Me.Label29.TabIndex = 994
        Me.Label29.Text = "Weekly"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(328, 176)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(81, 33)
        Me.Label11.TabIndex = 2
        Me.Label11.Text = "Label11"
        '
        'cboSection
        '
        Me.cboSection.BackColor = System.Drawing.SystemColors.Window
        Me.cboSection.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboSection.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSection.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboSection.Location = New System.Drawing.Point(123, 434)
        Me.cboSection.Name = "cboSection"
        Me.cboSection.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboSection.Size = New System.Drawing.Size(97, 22)
        Me.cboSection.TabIndex = 793
        Me.cboSection.Text = "cboSection"
        '
        'lblSection
        '
        Me.lblSection.BackColor = System.Drawing.SystemColors.Control
        Me.lblSection.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSection.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSection.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSection.Location = New System.Drawing.Point(51, 434)
        Me.lblSection.Name = "lblSection"
        Me.lblSection.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSection.Size = New System.Drawing.Size(73, 17)
        Me.lblSection.TabIndex = 794
        Me.lblSection.Text = "Section"
        '
        'radLastDayOfMonth
        '
        Me.radLastDayOfMonth.AutoSize = True
        Me.radLastDayOfMonth.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radLastDayOfMonth.Location = New System.Drawing.Point(29, 97)
        Me.radLastDayOfMonth.Name = "radLastDayOfMonth"
        Me.radLastDayOfMonth.Size = New System.Drawing.Size(115, 18)
        Me.radLastDayOfMonth.TabIndex = 389
        Me.radLastDayOfMonth.TabStop = True
        Me.radLastDayOfMonth.Text = "Last Day Of Month"
        Me.radLastDayOfMonth.UseVisualStyleBackColor = True
        '
        'frmDefaultCompanyTemplate
        '
        Me.AcceptButton = Me.cmdSave
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdClose
        Me.ClientSize = New System.Drawing.Size(682, 477)
        Me.Controls.Add(Me.cboSection)
        Me.Controls.Add(Me.lblSection)
        Me.Controls.Add(Me.btnApplyToAllCompanies)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.tabCompany)
        Me.Controls.Add(Me.Label11)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(11, 37)
        Me.Name = "frmDefaultCompanyTemplate"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Default Company"
        Me.tabCompany.ResumeLayout(False)
        Me._tabCompany_TabPage0.ResumeLayout(False)
        Me.fraGeneral.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.grpBasicPayAdjustment.ResumeLayout(False)
        Me.Frame6.ResumeLayout(False)
        Me.Frame4.ResumeLayout(False)
        Me.Frame4.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.fraDefaultPayFrequency.ResumeLayout(False)
        Me.fraDefaultPayFrequency.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.Frame9.ResumeLayout(False)
        Me.Frame10.ResumeLayout(False)
        Me.Frame5.ResumeLayout(False)
        Me._tabCompany_TabPage1.ResumeLayout(False)
        Me._fraCalendar_0.ResumeLayout(False)
        Me._fraCalendar_0.PerformLayout()
        Me._fraCalendar_1.ResumeLayout(False)
        Me._fraCalendar_1.PerformLayout()
        Me._tabCompany_TabPage2.ResumeLayout(False)
        Me.fraPayslip.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.Frame7.ResumeLayout(False)
        Me._tabCompany_TabPage3.ResumeLayout(False)
        Me.fraGLCode.ResumeLayout(False)
        Me.fraGLCode.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.GroupBox18.ResumeLayout(False)
        CType(Me.fraCalendar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblFormLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optMonthRepeatedType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optSchemeType, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
