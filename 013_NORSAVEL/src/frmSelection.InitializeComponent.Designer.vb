Partial Class frmSelection
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSelection))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdInverseSelection = New System.Windows.Forms.Button
        Me.cmdSelectAll = New System.Windows.Forms.Button
        Me.fraTaxPeriods = New System.Windows.Forms.GroupBox
        Me.cboStart = New System.Windows.Forms.ComboBox
        Me.cboEnd = New System.Windows.Forms.ComboBox
        Me._lblTaxPeriod_0 = New System.Windows.Forms.Label
        Me._lblTaxPeriod_1 = New System.Windows.Forms.Label
        Me.fraCTtaxcode = New System.Windows.Forms.GroupBox
        Me._optCTCode_0 = New System.Windows.Forms.RadioButton
        Me._optCTCode_1 = New System.Windows.Forms.RadioButton
        Me._optCTCode_2 = New System.Windows.Forms.RadioButton
        Me.fraCompany = New System.Windows.Forms.GroupBox
        Me.fraCompanySel = New System.Windows.Forms.GroupBox
        Me.cmdDeselectAll = New System.Windows.Forms.Button
        Me.lstCompany = New System.Windows.Forms.ListBox
        Me.fraReportControls = New System.Windows.Forms.GroupBox
        Me._fraControls_1 = New System.Windows.Forms.GroupBox
        Me.grpFileLocation = New System.Windows.Forms.GroupBox
        Me.cmdSearch = New System.Windows.Forms.Button
        Me.lblDestination = New System.Windows.Forms.Label
        Me.chkSeparatePagePerCompany = New System.Windows.Forms.CheckBox
        Me.chkPopulatePaidToHMRCAutomatically = New System.Windows.Forms.CheckBox
        Me.fraCoEmp = New System.Windows.Forms.GroupBox
        Me.optEmailCo = New System.Windows.Forms.RadioButton
        Me.optEmailEmp = New System.Windows.Forms.RadioButton
        Me.Frame1 = New System.Windows.Forms.Panel
        Me.optEmail = New System.Windows.Forms.RadioButton
        Me.optNoEmail = New System.Windows.Forms.RadioButton
        Me.txtDescription = New System.Windows.Forms.TextBox
        Me.cboSection = New System.Windows.Forms.ComboBox
        Me.chkIncAlreadyPrinted = New System.Windows.Forms.CheckBox
        Me._cmdCancel_1 = New System.Windows.Forms.Button
        Me._cmdPrintPreview_1 = New System.Windows.Forms.Button
        Me._cmdTestPrint_1 = New System.Windows.Forms.Button
        Me._cmdPrinterAlignment_1 = New System.Windows.Forms.Button
        Me._cmdPrint_1 = New System.Windows.Forms.Button
        Me.grpP45Part1Global = New System.Windows.Forms.GroupBox
        Me.opt4PageGlobal = New System.Windows.Forms.RadioButton
        Me.opt3PageGlobal = New System.Windows.Forms.RadioButton
        Me.opt1PageGlobal = New System.Windows.Forms.RadioButton
        Me._cmdPrinterSetup_1 = New System.Windows.Forms.Button
        Me._chkIncLeavers_1 = New System.Windows.Forms.CheckBox
        Me._chkAllPayFreq_1 = New System.Windows.Forms.CheckBox
        Me._chkExport_1 = New System.Windows.Forms.CheckBox
        Me.chkCreateRTIFPSGlobalPayslip = New System.Windows.Forms.CheckBox
        Me.chkCreateRTIEPSAfterP32Report = New System.Windows.Forms.CheckBox
        Me.fraDivDeptLoc = New System.Windows.Forms.GroupBox
        Me.cboDeptFrom = New System.Windows.Forms.ComboBox
        Me.cboDeptTo = New System.Windows.Forms.ComboBox
        Me.cboDivFrom = New System.Windows.Forms.ComboBox
        Me.cboLocFrom = New System.Windows.Forms.ComboBox
        Me.cboDivTo = New System.Windows.Forms.ComboBox
        Me.cboLocTo = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me._chkSuperceded_1 = New System.Windows.Forms.CheckBox
        Me._chkSuppressEmp_1 = New System.Windows.Forms.CheckBox
        Me.lblSection = New System.Windows.Forms.Label
        Me.lblDueDate = New System.Windows.Forms.Label
        Me.chkOverrideDate = New System.Windows.Forms.CheckBox
        Me.mecDueDate = New System.Windows.Forms.MaskedTextBox
        Me.txtP45Msg1 = New System.Windows.Forms.TextBox
        Me.txtP45Msg2 = New System.Windows.Forms.TextBox
        Me.cmdPagesetupGlobal = New System.Windows.Forms.Button
        Me.fraNiCode = New System.Windows.Forms.GroupBox
        Me.cboNiCodeLetter = New System.Windows.Forms.ComboBox
        Me.fraPayLimit = New System.Windows.Forms.GroupBox
        Me.txtPayAmount = New System.Windows.Forms.TextBox
        Me._optCalcType_0 = New System.Windows.Forms.RadioButton
        Me._optCalcType_1 = New System.Windows.Forms.RadioButton
        Me.Label8 = New System.Windows.Forms.Label
        Me.fraPayException = New System.Windows.Forms.GroupBox
        Me.txtPayExceptionAmount = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtChequeNumber = New System.Windows.Forms.TextBox
        Me.fraStatus = New System.Windows.Forms.GroupBox
        Me._optStatus_4 = New System.Windows.Forms.RadioButton
        Me._optStatus_3 = New System.Windows.Forms.RadioButton
        Me._optStatus_2 = New System.Windows.Forms.RadioButton
        Me._optStatus_1 = New System.Windows.Forms.RadioButton
        Me._optStatus_0 = New System.Windows.Forms.RadioButton
        Me.fraJoinDate = New System.Windows.Forms.GroupBox
        Me.mecJoinFrom = New System.Windows.Forms.MaskedTextBox
        Me.MecJoinTo = New System.Windows.Forms.MaskedTextBox
        Me.lblDateTo = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.fraSelectionDate = New System.Windows.Forms.GroupBox
        Me.mecSelectionDate = New System.Windows.Forms.MaskedTextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.fraselection = New System.Windows.Forms.GroupBox
        Me.cboGroupbylvl1 = New System.Windows.Forms.ComboBox
        Me.cboGroupbylvl2 = New System.Windows.Forms.ComboBox
        Me.cboGroupbylvl3 = New System.Windows.Forms.ComboBox
        Me._lblGroupBylvl_0 = New System.Windows.Forms.Label
        Me._lblGroupBylvl_1 = New System.Windows.Forms.Label
        Me._lblGroupBylvl_2 = New System.Windows.Forms.Label
        Me.fraPayFrequency = New System.Windows.Forms.GroupBox
        Me._optPayFrequency_1 = New System.Windows.Forms.RadioButton
        Me._optPayFrequency_2 = New System.Windows.Forms.RadioButton
        Me._optPayFrequency_3 = New System.Windows.Forms.RadioButton
        Me._optPayFrequency_4 = New System.Windows.Forms.RadioButton
        Me.fraFontSize = New System.Windows.Forms.GroupBox
        Me.chkSummary = New System.Windows.Forms.CheckBox
        Me.cboFontSize = New System.Windows.Forms.ComboBox
        Me.lblSummary = New System.Windows.Forms.Label
        Me._fraControls_0 = New System.Windows.Forms.GroupBox
        Me.chkActive = New System.Windows.Forms.CheckBox
        Me.grpRTI = New System.Windows.Forms.GroupBox
        Me.chkVSIPS = New System.Windows.Forms.CheckBox
        Me.optRTISubmitXML = New System.Windows.Forms.RadioButton
        Me.optRTICreateXML = New System.Windows.Forms.RadioButton
        Me.optRTINoAction = New System.Windows.Forms.RadioButton
        Me.chkSubmitRTI = New System.Windows.Forms.CheckBox
        Me.grpP45Part1 = New System.Windows.Forms.GroupBox
        Me.opt4Page = New System.Windows.Forms.RadioButton
        Me.opt3Page = New System.Windows.Forms.RadioButton
        Me.opt1Page = New System.Windows.Forms.RadioButton
        Me.cmdPageSetup = New System.Windows.Forms.Button
        Me.chkShowAddresses = New System.Windows.Forms.CheckBox
        Me.fraAverageHours = New System.Windows.Forms.GroupBox
        Me._optAverageHours_3 = New System.Windows.Forms.RadioButton
        Me._optAverageHours_0 = New System.Windows.Forms.RadioButton
        Me._optAverageHours_1 = New System.Windows.Forms.RadioButton
        Me._optAverageHours_2 = New System.Windows.Forms.RadioButton
        Me._chkExcludeEmails_0 = New System.Windows.Forms.CheckBox
        Me._chkSuppressEmp_0 = New System.Windows.Forms.CheckBox
        Me._chkSuperceded_0 = New System.Windows.Forms.CheckBox
        Me._chkAllPayFreq_0 = New System.Windows.Forms.CheckBox
        Me._chkIncLeavers_0 = New System.Windows.Forms.CheckBox
        Me._cmdPrinterSetup_0 = New System.Windows.Forms.Button
        Me._cmdPrint_0 = New System.Windows.Forms.Button
        Me._cmdPrinterAlignment_0 = New System.Windows.Forms.Button
        Me._cmdTestPrint_0 = New System.Windows.Forms.Button
        Me._cmdPrintPreview_0 = New System.Windows.Forms.Button
        Me._cmdCancel_0 = New System.Windows.Forms.Button
        Me.lblFirstChequeNumber = New System.Windows.Forms.Label
        Me.chkAllPayFreq = New Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray(Me.components)
        Me.chkExcludeEmails = New Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray(Me.components)
        Me.chkExport = New Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray(Me.components)
        Me.chkIncLeavers = New Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray(Me.components)
        Me.chkSuperceded = New Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray(Me.components)
        Me.chkSuppressEmp = New Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray(Me.components)
        Me.cmdCancel = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.cmdPrint = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.cmdPrintPreview = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.cmdPrinterAlignment = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.cmdPrinterSetup = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.cmdTestPrint = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.fraControls = New Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray(Me.components)
        Me.lblAuditPayslip = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.lblGroupBylvl = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.lblTaxPeriod = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.optAverageHours = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me.optCTCode = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me.optCalcType = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me.optPayFrequency = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me.optStatus = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me.txtNINo = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.PageSetupDialog1 = New System.Windows.Forms.PageSetupDialog
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog
        Me.fraPayslipOptions = New System.Windows.Forms.GroupBox
        Me.txtStaffNumber = New System.Windows.Forms.TextBox
        Me.txtPayslipMsg = New System.Windows.Forms.TextBox
        Me.optPayslip = New System.Windows.Forms.RadioButton
        Me.optAudit = New System.Windows.Forms.RadioButton
        Me.txtCoName = New System.Windows.Forms.TextBox
        Me.txtEmpName = New System.Windows.Forms.TextBox
        Me._txtNINo_0 = New System.Windows.Forms.TextBox
        Me._txtNINo_1 = New System.Windows.Forms.TextBox
        Me._txtNINo_2 = New System.Windows.Forms.TextBox
        Me._txtNINo_3 = New System.Windows.Forms.TextBox
        Me._txtNINo_4 = New System.Windows.Forms.TextBox
        Me._lblAuditPayslip_4 = New System.Windows.Forms.Label
        Me._lblAuditPayslip_0 = New System.Windows.Forms.Label
        Me._lblAuditPayslip_1 = New System.Windows.Forms.Label
        Me._lblAuditPayslip_2 = New System.Windows.Forms.Label
        Me._lblAuditPayslip_3 = New System.Windows.Forms.Label
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.txtP45Msg3 = New System.Windows.Forms.TextBox
        Me.txtP45Msg4 = New System.Windows.Forms.TextBox
        Me.fraEmailMessage = New System.Windows.Forms.GroupBox
        Me.cmdAddEmailMessage = New System.Windows.Forms.Button
        Me.cboEmailMessage = New System.Windows.Forms.ComboBox
        Me.fraTaxPeriods.SuspendLayout()
        Me.fraCTtaxcode.SuspendLayout()
        Me.fraCompany.SuspendLayout()
        Me.fraCompanySel.SuspendLayout()
        Me.fraReportControls.SuspendLayout()
        Me._fraControls_1.SuspendLayout()
        Me.grpFileLocation.SuspendLayout()
        Me.fraCoEmp.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.grpP45Part1Global.SuspendLayout()
        Me.fraDivDeptLoc.SuspendLayout()
        Me.fraNiCode.SuspendLayout()
        Me.fraPayLimit.SuspendLayout()
        Me.fraPayException.SuspendLayout()
        Me.fraStatus.SuspendLayout()
        Me.fraJoinDate.SuspendLayout()
        Me.fraSelectionDate.SuspendLayout()
        Me.fraselection.SuspendLayout()
        Me.fraPayFrequency.SuspendLayout()
        Me.fraFontSize.SuspendLayout()
        Me._fraControls_0.SuspendLayout()
        Me.grpRTI.SuspendLayout()
        Me.grpP45Part1.SuspendLayout()
        Me.fraAverageHours.SuspendLayout()
        CType(Me.chkAllPayFreq, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkExcludeEmails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkExport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIncLeavers, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkSuperceded, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkSuppressEmp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdCancel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdPrint, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdPrintPreview, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdPrinterAlignment, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdPrinterSetup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdTestPrint, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fraControls, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblAuditPayslip, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblGroupBylvl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblTaxPeriod, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optAverageHours, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optCTCode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optCalcType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optPayFrequency, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNINo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraPayslipOptions.SuspendLayout()
        Me.fraEmailMessage.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdInverseSelection
        '
        Me.cmdInverseSelection.BackColor = System.Drawing.SystemColors.Control
        Me.cmdInverseSelection.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdInverseSelection.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdInverseSelection.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdInverseSelection.Location = New System.Drawing.Point(152, 32)
        Me.cmdInverseSelection.Name = "cmdInverseSelection"
        Me.cmdInverseSelection.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdInverseSelection.Size = New System.Drawing.Size(67, 45)
        Me.cmdInverseSelection.TabIndex = 6
        Me.cmdInverseSelection.Text = "&Inverse Selection"
        Me.ToolTip1.SetToolTip(Me.cmdInverseSelection, "Click to exit without making any changes")
        Me.cmdInverseSelection.UseVisualStyleBackColor = False
        '
        'cmdSelectAll
        '
        Me.cmdSelectAll.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSelectAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSelectAll.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSelectAll.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSelectAll.Location = New System.Drawing.Point(8, 32)
        Me.cmdSelectAll.Name = "cmdSelectAll"
        Me.cmdSelectAll.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSelectAll.Size = New System.Drawing.Size(67, 45)
        Me.cmdSelectAll.TabIndex = 4
        Me.cmdSelectAll.Text = "&SelectAll"
        Me.ToolTip1.SetToolTip(Me.cmdSelectAll, "Click to exit without making any changes")
        Me.cmdSelectAll.UseVisualStyleBackColor = False
        '
        'fraTaxPeriods
        '
        Me.fraTaxPeriods.BackColor = System.Drawing.SystemColors.Control
        Me.fraTaxPeriods.Controls.Add(Me.cboStart)
        Me.fraTaxPeriods.Controls.Add(Me.cboEnd)
        Me.fraTaxPeriods.Controls.Add(Me._lblTaxPeriod_0)
        Me.fraTaxPeriods.Controls.Add(Me._lblTaxPeriod_1)
        Me.fraTaxPeriods.Enabled = False
        Me.fraTaxPeriods.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraTaxPeriods.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraTaxPeriods.Location = New System.Drawing.Point(112, 136)
        Me.fraTaxPeriods.Name = "fraTaxPeriods"
        Me.fraTaxPeriods.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraTaxPeriods.Size = New System.Drawing.Size(97, 105)
        Me.fraTaxPeriods.TabIndex = 73
        Me.fraTaxPeriods.TabStop = False
        Me.fraTaxPeriods.Text = "Pay Periods"
        Me.ToolTip1.SetToolTip(Me.fraTaxPeriods, "Range of tax periods to be included")
        '
        'cboStart
        '
        Me.cboStart.BackColor = System.Drawing.SystemColors.Window
        Me.cboStart.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboStart.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStart.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboStart.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboStart.Location = New System.Drawing.Point(48, 32)
        Me.cboStart.Name = "cboStart"
        Me.cboStart.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboStart.Size = New System.Drawing.Size(42, 22)
        Me.cboStart.TabIndex = 76
        '
        'cboEnd
        '
        Me.cboEnd.BackColor = System.Drawing.SystemColors.Window
        Me.cboEnd.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboEnd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEnd.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboEnd.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboEnd.Location = New System.Drawing.Point(48, 64)
        Me.cboEnd.Name = "cboEnd"
        Me.cboEnd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboEnd.Size = New System.Drawing.Size(42, 22)
        Me.cboEnd.TabIndex = 74
        '
        '_lblTaxPeriod_0
        '
        Me._lblTaxPeriod_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblTaxPeriod_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblTaxPeriod_0.Enabled = False
        Me._lblTaxPeriod_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblTaxPeriod_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTaxPeriod.SetIndex(Me._lblTaxPeriod_0, CType(0, Short))
        Me._lblTaxPeriod_0.Location = New System.Drawing.Point(8, 32)
        Me._lblTaxPeriod_0.Name = "_lblTaxPeriod_0"
        Me._lblTaxPeriod_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblTaxPeriod_0.Size = New System.Drawing.Size(33, 17)
        Me._lblTaxPeriod_0.TabIndex = 78
        Me._lblTaxPeriod_0.Text = "Start"
        '
        '_lblTaxPeriod_1
        '
        Me._lblTaxPeriod_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblTaxPeriod_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblTaxPeriod_1.Enabled = False
        Me._lblTaxPeriod_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblTaxPeriod_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTaxPeriod.SetIndex(Me._lblTaxPeriod_1, CType(1, Short))
        Me._lblTaxPeriod_1.Location = New System.Drawing.Point(8, 64)
        Me._lblTaxPeriod_1.Name = "_lblTaxPeriod_1"
        Me._lblTaxPeriod_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblTaxPeriod_1.Size = New System.Drawing.Size(33, 17)
        Me._lblTaxPeriod_1.TabIndex = 77
        Me._lblTaxPeriod_1.Text = "End"
        '
        'fraCTtaxcode
        '
        Me.fraCTtaxcode.BackColor = System.Drawing.SystemColors.Control
        Me.fraCTtaxcode.Controls.Add(Me._optCTCode_0)
        Me.fraCTtaxcode.Controls.Add(Me._optCTCode_1)
        Me.fraCTtaxcode.Controls.Add(Me._optCTCode_2)
        Me.fraCTtaxcode.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraCTtaxcode.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraCTtaxcode.Location = New System.Drawing.Point(8, 248)
        Me.fraCTtaxcode.Name = "fraCTtaxcode"
        Me.fraCTtaxcode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraCTtaxcode.Size = New System.Drawing.Size(449, 57)
        Me.fraCTtaxcode.TabIndex = 108
        Me.fraCTtaxcode.TabStop = False
        Me.fraCTtaxcode.Text = "Tax Code Selection"
        '
        '_optCTCode_0
        '
        Me._optCTCode_0.BackColor = System.Drawing.SystemColors.Control
        Me._optCTCode_0.Checked = True
        Me._optCTCode_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optCTCode_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optCTCode_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optCTCode.SetIndex(Me._optCTCode_0, CType(0, Short))
        Me._optCTCode_0.Location = New System.Drawing.Point(16, 16)
        Me._optCTCode_0.Name = "_optCTCode_0"
        Me._optCTCode_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optCTCode_0.Size = New System.Drawing.Size(65, 33)
        Me._optCTCode_0.TabIndex = 111
        Me._optCTCode_0.TabStop = True
        Me._optCTCode_0.Text = "All"
        Me._optCTCode_0.UseVisualStyleBackColor = False
        '
        '_optCTCode_1
        '
        Me._optCTCode_1.BackColor = System.Drawing.SystemColors.Control
        Me._optCTCode_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optCTCode_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optCTCode_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optCTCode.SetIndex(Me._optCTCode_1, CType(1, Short))
        Me._optCTCode_1.Location = New System.Drawing.Point(128, 16)
        Me._optCTCode_1.Name = "_optCTCode_1"
        Me._optCTCode_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optCTCode_1.Size = New System.Drawing.Size(113, 33)
        Me._optCTCode_1.TabIndex = 110
        Me._optCTCode_1.TabStop = True
        Me._optCTCode_1.Text = "PAYE Only"
        Me._optCTCode_1.UseVisualStyleBackColor = False
        '
        '_optCTCode_2
        '
        Me._optCTCode_2.BackColor = System.Drawing.SystemColors.Control
        Me._optCTCode_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._optCTCode_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optCTCode_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optCTCode.SetIndex(Me._optCTCode_2, CType(2, Short))
        Me._optCTCode_2.Location = New System.Drawing.Point(248, 16)
        Me._optCTCode_2.Name = "_optCTCode_2"
        Me._optCTCode_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optCTCode_2.Size = New System.Drawing.Size(185, 33)
        Me._optCTCode_2.TabIndex = 109
        Me._optCTCode_2.TabStop = True
        Me._optCTCode_2.Text = "CIS Tax codes only"
        Me._optCTCode_2.UseVisualStyleBackColor = False
        '
        'fraCompany
        '
        Me.fraCompany.BackColor = System.Drawing.SystemColors.Control
        Me.fraCompany.Controls.Add(Me.fraCompanySel)
        Me.fraCompany.Controls.Add(Me.lstCompany)
        Me.fraCompany.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraCompany.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraCompany.Location = New System.Drawing.Point(8, 0)
        Me.fraCompany.Name = "fraCompany"
        Me.fraCompany.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraCompany.Size = New System.Drawing.Size(294, 449)
        Me.fraCompany.TabIndex = 84
        Me.fraCompany.TabStop = False
        '
        'fraCompanySel
        '
        Me.fraCompanySel.BackColor = System.Drawing.SystemColors.Control
        Me.fraCompanySel.Controls.Add(Me.cmdDeselectAll)
        Me.fraCompanySel.Controls.Add(Me.cmdInverseSelection)
        Me.fraCompanySel.Controls.Add(Me.cmdSelectAll)
        Me.fraCompanySel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraCompanySel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraCompanySel.Location = New System.Drawing.Point(8, 352)
        Me.fraCompanySel.Name = "fraCompanySel"
        Me.fraCompanySel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraCompanySel.Size = New System.Drawing.Size(233, 89)
        Me.fraCompanySel.TabIndex = 85
        Me.fraCompanySel.TabStop = False
        '
        'cmdDeselectAll
        '
        Me.cmdDeselectAll.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDeselectAll.Location = New System.Drawing.Point(81, 32)
        Me.cmdDeselectAll.Name = "cmdDeselectAll"
        Me.cmdDeselectAll.Size = New System.Drawing.Size(67, 45)
        Me.cmdDeselectAll.TabIndex = 7
        Me.cmdDeselectAll.Text = "&Deselect All"
        Me.cmdDeselectAll.UseVisualStyleBackColor = False
        '
        'lstCompany
        '
        Me.lstCompany.BackColor = System.Drawing.SystemColors.Window
        Me.lstCompany.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstCompany.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstCompany.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstCompany.ItemHeight = 14
        Me.lstCompany.Location = New System.Drawing.Point(8, 16)
        Me.lstCompany.Name = "lstCompany"
        Me.lstCompany.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstCompany.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstCompany.Size = New System.Drawing.Size(280, 326)
        Me.lstCompany.TabIndex = 0
        '
        'fraReportControls
        '
        Me.fraReportControls.BackColor = System.Drawing.SystemColors.Control
        Me.fraReportControls.Controls.Add(Me._fraControls_1)
        Me.fraReportControls.Controls.Add(Me.lblDueDate)
        Me.fraReportControls.Controls.Add(Me.chkOverrideDate)
        Me.fraReportControls.Controls.Add(Me.mecDueDate)
        Me.fraReportControls.Controls.Add(Me.txtP45Msg1)
        Me.fraReportControls.Controls.Add(Me.txtP45Msg2)
        Me.fraReportControls.Controls.Add(Me.cmdPagesetupGlobal)
        Me.fraReportControls.Controls.Add(Me.fraNiCode)
        Me.fraReportControls.Controls.Add(Me.fraPayLimit)
        Me.fraReportControls.Controls.Add(Me.fraPayException)
        Me.fraReportControls.Controls.Add(Me.txtChequeNumber)
        Me.fraReportControls.Controls.Add(Me.fraStatus)
        Me.fraReportControls.Controls.Add(Me.fraJoinDate)
        Me.fraReportControls.Controls.Add(Me.fraSelectionDate)
        Me.fraReportControls.Controls.Add(Me.fraselection)
        Me.fraReportControls.Controls.Add(Me.fraPayFrequency)
        Me.fraReportControls.Controls.Add(Me.fraTaxPeriods)
        Me.fraReportControls.Controls.Add(Me.fraFontSize)
        Me.fraReportControls.Controls.Add(Me._fraControls_0)
        Me.fraReportControls.Controls.Add(Me.lblFirstChequeNumber)
        Me.fraReportControls.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraReportControls.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraReportControls.Location = New System.Drawing.Point(308, 0)
        Me.fraReportControls.Name = "fraReportControls"
        Me.fraReportControls.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraReportControls.Size = New System.Drawing.Size(539, 449)
        Me.fraReportControls.TabIndex = 37
        Me.fraReportControls.TabStop = False
        '
        '_fraControls_1
        '
        Me._fraControls_1.BackColor = System.Drawing.SystemColors.Control
        Me._fraControls_1.Controls.Add(Me.grpFileLocation)
        Me._fraControls_1.Controls.Add(Me.chkSeparatePagePerCompany)
        Me._fraControls_1.Controls.Add(Me.chkPopulatePaidToHMRCAutomatically)
        Me._fraControls_1.Controls.Add(Me.fraCoEmp)
        Me._fraControls_1.Controls.Add(Me.txtDescription)
        Me._fraControls_1.Controls.Add(Me.cboSection)
        Me._fraControls_1.Controls.Add(Me.chkIncAlreadyPrinted)
        Me._fraControls_1.Controls.Add(Me._cmdCancel_1)
        Me._fraControls_1.Controls.Add(Me._cmdPrintPreview_1)
        Me._fraControls_1.Controls.Add(Me._cmdTestPrint_1)
        Me._fraControls_1.Controls.Add(Me._cmdPrinterAlignment_1)
        Me._fraControls_1.Controls.Add(Me._cmdPrint_1)
        Me._fraControls_1.Controls.Add(Me.grpP45Part1Global)
        Me._fraControls_1.Controls.Add(Me._cmdPrinterSetup_1)
        Me._fraControls_1.Controls.Add(Me._chkIncLeavers_1)
        Me._fraControls_1.Controls.Add(Me._chkAllPayFreq_1)
        Me._fraControls_1.Controls.Add(Me._chkExport_1)
        Me._fraControls_1.Controls.Add(Me.chkCreateRTIFPSGlobalPayslip)
        Me._fraControls_1.Controls.Add(Me.chkCreateRTIEPSAfterP32Report)
        Me._fraControls_1.Controls.Add(Me.fraDivDeptLoc)
        Me._fraControls_1.Controls.Add(Me._chkSuperceded_1)
        Me._fraControls_1.Controls.Add(Me._chkSuppressEmp_1)
        Me._fraControls_1.Controls.Add(Me.lblSection)
        Me._fraControls_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._fraControls_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraControls.SetIndex(Me._fraControls_1, CType(1, Short))
        Me._fraControls_1.Location = New System.Drawing.Point(8, 240)
        Me._fraControls_1.Name = "_fraControls_1"
        Me._fraControls_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._fraControls_1.Size = New System.Drawing.Size(444, 201)
        Me._fraControls_1.TabIndex = 87
        Me._fraControls_1.TabStop = False
        '
        'grpFileLocation
        '
        Me.grpFileLocation.BackColor = System.Drawing.SystemColors.Control
        Me.grpFileLocation.Controls.Add(Me.cmdSearch)
        Me.grpFileLocation.Controls.Add(Me.lblDestination)
        Me.grpFileLocation.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpFileLocation.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grpFileLocation.Location = New System.Drawing.Point(0, 0)
        Me.grpFileLocation.Name = "grpFileLocation"
        Me.grpFileLocation.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.grpFileLocation.Size = New System.Drawing.Size(346, 66)
        Me.grpFileLocation.TabIndex = 140
        Me.grpFileLocation.TabStop = False
        Me.grpFileLocation.Text = "Select Folder Location"
        Me.grpFileLocation.Visible = False
        '
        'cmdSearch
        '
        Me.cmdSearch.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSearch.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSearch.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSearch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSearch.Location = New System.Drawing.Point(308, 24)
        Me.cmdSearch.Name = "cmdSearch"
        Me.cmdSearch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSearch.Size = New System.Drawing.Size(27, 20)
        Me.cmdSearch.TabIndex = 7
        Me.cmdSearch.Text = "..."
        Me.cmdSearch.UseVisualStyleBackColor = False
        '
        'lblDestination
        '
        Me.lblDestination.BackColor = System.Drawing.SystemColors.HighlightText
        Me.lblDestination.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDestination.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDestination.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDestination.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDestination.Location = New System.Drawing.Point(8, 24)
        Me.lblDestination.Name = "lblDestination"
        Me.lblDestination.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDestination.Size = New System.Drawing.Size(294, 33)
        Me.lblDestination.TabIndex = 8
        '
        'chkSeparatePagePerCompany
        '
        Me.chkSeparatePagePerCompany.BackColor = System.Drawing.SystemColors.Control
        Me.chkSeparatePagePerCompany.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSeparatePagePerCompany.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSeparatePagePerCompany.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSeparatePagePerCompany.Location = New System.Drawing.Point(141, 91)
        Me.chkSeparatePagePerCompany.Name = "chkSeparatePagePerCompany"
        Me.chkSeparatePagePerCompany.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSeparatePagePerCompany.Size = New System.Drawing.Size(163, 18)
        Me.chkSeparatePagePerCompany.TabIndex = 138
        Me.chkSeparatePagePerCompany.Text = "&Separate page per company"
        Me.chkSeparatePagePerCompany.UseVisualStyleBackColor = False
        Me.chkSeparatePagePerCompany.Visible = False
        '
        'chkPopulatePaidToHMRCAutomatically
        '
        Me.chkPopulatePaidToHMRCAutomatically.AutoSize = True
        Me.chkPopulatePaidToHMRCAutomatically.Location = New System.Drawing.Point(0, 0)
        Me.chkPopulatePaidToHMRCAutomatically.Name = "chkPopulatePaidToHMRCAutomatically"
        Me.chkPopulatePaidToHMRCAutomatically.Size = New System.Drawing.Size(200, 18)
        Me.chkPopulatePaidToHMRCAutomatically.TabIndex = 143
        Me.chkPopulatePaidToHMRCAutomatically.Text = "Populate Paid to HMRC Automatically"
        Me.chkPopulatePaidToHMRCAutomatically.UseVisualStyleBackColor = True
        '
        'fraCoEmp
        '
        Me.fraCoEmp.BackColor = System.Drawing.SystemColors.Control
        Me.fraCoEmp.Controls.Add(Me.optEmailCo)
        Me.fraCoEmp.Controls.Add(Me.optEmailEmp)
        Me.fraCoEmp.Controls.Add(Me.Frame1)
        Me.fraCoEmp.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraCoEmp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraCoEmp.Location = New System.Drawing.Point(128, 40)
        Me.fraCoEmp.Name = "fraCoEmp"
        Me.fraCoEmp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraCoEmp.Size = New System.Drawing.Size(137, 57)
        Me.fraCoEmp.TabIndex = 125
        Me.fraCoEmp.TabStop = False
        Me.fraCoEmp.Text = "Print or Email"
        '
        'optEmailCo
        '
        Me.optEmailCo.BackColor = System.Drawing.SystemColors.Control
        Me.optEmailCo.Cursor = System.Windows.Forms.Cursors.Default
        Me.optEmailCo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optEmailCo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optEmailCo.Location = New System.Drawing.Point(8, 16)
        Me.optEmailCo.Name = "optEmailCo"
        Me.optEmailCo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optEmailCo.Size = New System.Drawing.Size(57, 17)
        Me.optEmailCo.TabIndex = 130
        Me.optEmailCo.TabStop = True
        Me.optEmailCo.Text = "Co"
        Me.optEmailCo.UseVisualStyleBackColor = False
        '
        'optEmailEmp
        '
        Me.optEmailEmp.BackColor = System.Drawing.SystemColors.Control
        Me.optEmailEmp.Cursor = System.Windows.Forms.Cursors.Default
        Me.optEmailEmp.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optEmailEmp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optEmailEmp.Location = New System.Drawing.Point(8, 32)
        Me.optEmailEmp.Name = "optEmailEmp"
        Me.optEmailEmp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optEmailEmp.Size = New System.Drawing.Size(57, 17)
        Me.optEmailEmp.TabIndex = 129
        Me.optEmailEmp.TabStop = True
        Me.optEmailEmp.Text = "Emp"
        Me.optEmailEmp.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.optEmail)
        Me.Frame1.Controls.Add(Me.optNoEmail)
        Me.Frame1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(74, 8)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(60, 40)
        Me.Frame1.TabIndex = 126
        '
        'optEmail
        '
        Me.optEmail.BackColor = System.Drawing.SystemColors.Control
        Me.optEmail.Cursor = System.Windows.Forms.Cursors.Default
        Me.optEmail.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optEmail.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optEmail.Location = New System.Drawing.Point(0, 8)
        Me.optEmail.Name = "optEmail"
        Me.optEmail.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optEmail.Size = New System.Drawing.Size(57, 17)
        Me.optEmail.TabIndex = 128
        Me.optEmail.TabStop = True
        Me.optEmail.Text = "Email"
        Me.optEmail.UseVisualStyleBackColor = False
        '
        'optNoEmail
        '
        Me.optNoEmail.BackColor = System.Drawing.SystemColors.Control
        Me.optNoEmail.Cursor = System.Windows.Forms.Cursors.Default
        Me.optNoEmail.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optNoEmail.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optNoEmail.Location = New System.Drawing.Point(0, 24)
        Me.optNoEmail.Name = "optNoEmail"
        Me.optNoEmail.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optNoEmail.Size = New System.Drawing.Size(65, 17)
        Me.optNoEmail.TabIndex = 127
        Me.optNoEmail.TabStop = True
        Me.optNoEmail.Text = "No Email"
        Me.optNoEmail.UseVisualStyleBackColor = False
        '
        'txtDescription
        '
        Me.txtDescription.AcceptsReturn = True
        Me.txtDescription.BackColor = System.Drawing.SystemColors.Window
        Me.txtDescription.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDescription.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescription.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDescription.Location = New System.Drawing.Point(72, 112)
        Me.txtDescription.MaxLength = 35
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDescription.Size = New System.Drawing.Size(169, 20)
        Me.txtDescription.TabIndex = 22
        '
        'cboSection
        '
        Me.cboSection.BackColor = System.Drawing.SystemColors.Window
        Me.cboSection.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboSection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSection.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSection.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboSection.Location = New System.Drawing.Point(8, 112)
        Me.cboSection.Name = "cboSection"
        Me.cboSection.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboSection.Size = New System.Drawing.Size(65, 22)
        Me.cboSection.TabIndex = 21
        '
        'chkIncAlreadyPrinted
        '
        Me.chkIncAlreadyPrinted.BackColor = System.Drawing.SystemColors.Control
        Me.chkIncAlreadyPrinted.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkIncAlreadyPrinted.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIncAlreadyPrinted.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkIncAlreadyPrinted.Location = New System.Drawing.Point(16, 56)
        Me.chkIncAlreadyPrinted.Name = "chkIncAlreadyPrinted"
        Me.chkIncAlreadyPrinted.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkIncAlreadyPrinted.Size = New System.Drawing.Size(106, 33)
        Me.chkIncAlreadyPrinted.TabIndex = 20
        Me.chkIncAlreadyPrinted.Text = "Include Already &Printed"
        Me.chkIncAlreadyPrinted.UseVisualStyleBackColor = False
        '
        '_cmdCancel_1
        '
        Me._cmdCancel_1.BackColor = System.Drawing.SystemColors.Control
        Me._cmdCancel_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdCancel_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdCancel_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.SetIndex(Me._cmdCancel_1, CType(1, Short))
        Me._cmdCancel_1.Location = New System.Drawing.Point(181, 167)
        Me._cmdCancel_1.Name = "_cmdCancel_1"
        Me._cmdCancel_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdCancel_1.Size = New System.Drawing.Size(81, 25)
        Me._cmdCancel_1.TabIndex = 28
        Me._cmdCancel_1.Text = "Cancel"
        Me._cmdCancel_1.UseVisualStyleBackColor = False
        '
        '_cmdPrintPreview_1
        '
        Me._cmdPrintPreview_1.BackColor = System.Drawing.SystemColors.Control
        Me._cmdPrintPreview_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdPrintPreview_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdPrintPreview_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPrintPreview.SetIndex(Me._cmdPrintPreview_1, CType(1, Short))
        Me._cmdPrintPreview_1.Location = New System.Drawing.Point(96, 167)
        Me._cmdPrintPreview_1.Name = "_cmdPrintPreview_1"
        Me._cmdPrintPreview_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdPrintPreview_1.Size = New System.Drawing.Size(81, 25)
        Me._cmdPrintPreview_1.TabIndex = 27
        Me._cmdPrintPreview_1.Text = "Print Preview"
        Me._cmdPrintPreview_1.UseVisualStyleBackColor = False
        '
        '_cmdTestPrint_1
        '
        Me._cmdTestPrint_1.BackColor = System.Drawing.SystemColors.Control
        Me._cmdTestPrint_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdTestPrint_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdTestPrint_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTestPrint.SetIndex(Me._cmdTestPrint_1, CType(1, Short))
        Me._cmdTestPrint_1.Location = New System.Drawing.Point(96, 136)
        Me._cmdTestPrint_1.Name = "_cmdTestPrint_1"
        Me._cmdTestPrint_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdTestPrint_1.Size = New System.Drawing.Size(81, 25)
        Me._cmdTestPrint_1.TabIndex = 24
        Me._cmdTestPrint_1.Text = "Test Print"
        Me._cmdTestPrint_1.UseVisualStyleBackColor = False
        '
        '_cmdPrinterAlignment_1
        '
        Me._cmdPrinterAlignment_1.BackColor = System.Drawing.SystemColors.Control
        Me._cmdPrinterAlignment_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdPrinterAlignment_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdPrinterAlignment_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPrinterAlignment.SetIndex(Me._cmdPrinterAlignment_1, CType(1, Short))
        Me._cmdPrinterAlignment_1.Location = New System.Drawing.Point(8, 136)
        Me._cmdPrinterAlignment_1.Name = "_cmdPrinterAlignment_1"
        Me._cmdPrinterAlignment_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdPrinterAlignment_1.Size = New System.Drawing.Size(82, 25)
        Me._cmdPrinterAlignment_1.TabIndex = 23
        Me._cmdPrinterAlignment_1.Text = "Align Printer "
        Me._cmdPrinterAlignment_1.UseVisualStyleBackColor = False
        '
        '_cmdPrint_1
        '
        Me._cmdPrint_1.BackColor = System.Drawing.SystemColors.Control
        Me._cmdPrint_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdPrint_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdPrint_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPrint.SetIndex(Me._cmdPrint_1, CType(1, Short))
        Me._cmdPrint_1.Location = New System.Drawing.Point(8, 167)
        Me._cmdPrint_1.Name = "_cmdPrint_1"
        Me._cmdPrint_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdPrint_1.Size = New System.Drawing.Size(82, 25)
        Me._cmdPrint_1.TabIndex = 26
        Me._cmdPrint_1.Text = "Print"
        Me._cmdPrint_1.UseVisualStyleBackColor = False
        '
        'grpP45Part1Global
        '
        Me.grpP45Part1Global.BackColor = System.Drawing.SystemColors.Control
        Me.grpP45Part1Global.Controls.Add(Me.opt4PageGlobal)
        Me.grpP45Part1Global.Controls.Add(Me.opt3PageGlobal)
        Me.grpP45Part1Global.Controls.Add(Me.opt1PageGlobal)
        Me.grpP45Part1Global.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpP45Part1Global.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grpP45Part1Global.Location = New System.Drawing.Point(245, 7)
        Me.grpP45Part1Global.Name = "grpP45Part1Global"
        Me.grpP45Part1Global.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.grpP45Part1Global.Size = New System.Drawing.Size(96, 88)
        Me.grpP45Part1Global.TabIndex = 136
        Me.grpP45Part1Global.TabStop = False
        Me.grpP45Part1Global.Text = "P45 Part 1"
        Me.grpP45Part1Global.Visible = False
        '
        'opt4PageGlobal
        '
        Me.opt4PageGlobal.BackColor = System.Drawing.SystemColors.Control
        Me.opt4PageGlobal.Checked = True
        Me.opt4PageGlobal.Cursor = System.Windows.Forms.Cursors.Default
        Me.opt4PageGlobal.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opt4PageGlobal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opt4PageGlobal.Location = New System.Drawing.Point(6, 54)
        Me.opt4PageGlobal.Name = "opt4PageGlobal"
        Me.opt4PageGlobal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.opt4PageGlobal.Size = New System.Drawing.Size(73, 25)
        Me.opt4PageGlobal.TabIndex = 124
        Me.opt4PageGlobal.TabStop = True
        Me.opt4PageGlobal.Text = "4 Part"
        Me.opt4PageGlobal.UseVisualStyleBackColor = False
        Me.opt4PageGlobal.Visible = False
        '
        'opt3PageGlobal
        '
        Me.opt3PageGlobal.BackColor = System.Drawing.SystemColors.Control
        Me.opt3PageGlobal.Cursor = System.Windows.Forms.Cursors.Default
        Me.opt3PageGlobal.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opt3PageGlobal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opt3PageGlobal.Location = New System.Drawing.Point(6, 33)
        Me.opt3PageGlobal.Name = "opt3PageGlobal"
        Me.opt3PageGlobal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.opt3PageGlobal.Size = New System.Drawing.Size(73, 25)
        Me.opt3PageGlobal.TabIndex = 123
        Me.opt3PageGlobal.Text = "3 Part"
        Me.opt3PageGlobal.UseVisualStyleBackColor = False
        Me.opt3PageGlobal.Visible = False
        '
        'opt1PageGlobal
        '
        Me.opt1PageGlobal.BackColor = System.Drawing.SystemColors.Control
        Me.opt1PageGlobal.Cursor = System.Windows.Forms.Cursors.Default
        Me.opt1PageGlobal.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opt1PageGlobal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opt1PageGlobal.Location = New System.Drawing.Point(6, 12)
        Me.opt1PageGlobal.Name = "opt1PageGlobal"
        Me.opt1PageGlobal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.opt1PageGlobal.Size = New System.Drawing.Size(73, 25)
        Me.opt1PageGlobal.TabIndex = 122
        Me.opt1PageGlobal.Text = "1 Page"
        Me.opt1PageGlobal.UseVisualStyleBackColor = False
        Me.opt1PageGlobal.Visible = False
        '
        '_cmdPrinterSetup_1
        '
        Me._cmdPrinterSetup_1.BackColor = System.Drawing.SystemColors.Control
        Me._cmdPrinterSetup_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdPrinterSetup_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdPrinterSetup_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPrinterSetup.SetIndex(Me._cmdPrinterSetup_1, CType(1, Short))
        Me._cmdPrinterSetup_1.Location = New System.Drawing.Point(181, 136)
        Me._cmdPrinterSetup_1.Name = "_cmdPrinterSetup_1"
        Me._cmdPrinterSetup_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdPrinterSetup_1.Size = New System.Drawing.Size(81, 25)
        Me._cmdPrinterSetup_1.TabIndex = 25
        Me._cmdPrinterSetup_1.Text = "Printer Setup"
        Me._cmdPrinterSetup_1.UseVisualStyleBackColor = False
        '
        '_chkIncLeavers_1
        '
        Me._chkIncLeavers_1.BackColor = System.Drawing.SystemColors.Control
        Me._chkIncLeavers_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkIncLeavers_1.Enabled = False
        Me._chkIncLeavers_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkIncLeavers_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkIncLeavers.SetIndex(Me._chkIncLeavers_1, CType(1, Short))
        Me._chkIncLeavers_1.Location = New System.Drawing.Point(16, 40)
        Me._chkIncLeavers_1.Name = "_chkIncLeavers_1"
        Me._chkIncLeavers_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkIncLeavers_1.Size = New System.Drawing.Size(105, 17)
        Me._chkIncLeavers_1.TabIndex = 18
        Me._chkIncLeavers_1.Text = "Include &Leavers?"
        Me._chkIncLeavers_1.UseVisualStyleBackColor = False
        '
        '_chkAllPayFreq_1
        '
        Me._chkAllPayFreq_1.BackColor = System.Drawing.SystemColors.Control
        Me._chkAllPayFreq_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkAllPayFreq_1.Enabled = False
        Me._chkAllPayFreq_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkAllPayFreq_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAllPayFreq.SetIndex(Me._chkAllPayFreq_1, CType(1, Short))
        Me._chkAllPayFreq_1.Location = New System.Drawing.Point(16, 8)
        Me._chkAllPayFreq_1.Name = "_chkAllPayFreq_1"
        Me._chkAllPayFreq_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkAllPayFreq_1.Size = New System.Drawing.Size(97, 33)
        Me._chkAllPayFreq_1.TabIndex = 16
        Me._chkAllPayFreq_1.Text = "&Include All Pay Frequencies?"
        Me._chkAllPayFreq_1.UseVisualStyleBackColor = False
        '
        '_chkExport_1
        '
        Me._chkExport_1.BackColor = System.Drawing.SystemColors.Control
        Me._chkExport_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkExport_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkExport_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkExport.SetIndex(Me._chkExport_1, CType(1, Short))
        Me._chkExport_1.Location = New System.Drawing.Point(128, 16)
        Me._chkExport_1.Name = "_chkExport_1"
        Me._chkExport_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkExport_1.Size = New System.Drawing.Size(89, 17)
        Me._chkExport_1.TabIndex = 17
        Me._chkExport_1.Text = "&Export"
        Me._chkExport_1.UseVisualStyleBackColor = False
        '
        'chkCreateRTIFPSGlobalPayslip
        '
        Me.chkCreateRTIFPSGlobalPayslip.AutoSize = True
        Me.chkCreateRTIFPSGlobalPayslip.Location = New System.Drawing.Point(128, 40)
        Me.chkCreateRTIFPSGlobalPayslip.Name = "chkCreateRTIFPSGlobalPayslip"
        Me.chkCreateRTIFPSGlobalPayslip.Size = New System.Drawing.Size(98, 18)
        Me.chkCreateRTIFPSGlobalPayslip.TabIndex = 139
        Me.chkCreateRTIFPSGlobalPayslip.Text = "Create RTI FPS"
        Me.chkCreateRTIFPSGlobalPayslip.UseVisualStyleBackColor = True
        Me.chkCreateRTIFPSGlobalPayslip.Visible = False
        '
        'chkCreateRTIEPSAfterP32Report
        '
        Me.chkCreateRTIEPSAfterP32Report.AutoSize = True
        Me.chkCreateRTIEPSAfterP32Report.Location = New System.Drawing.Point(0, 0)
        Me.chkCreateRTIEPSAfterP32Report.Name = "chkCreateRTIEPSAfterP32Report"
        Me.chkCreateRTIEPSAfterP32Report.Size = New System.Drawing.Size(98, 18)
        Me.chkCreateRTIEPSAfterP32Report.TabIndex = 139
        Me.chkCreateRTIEPSAfterP32Report.Text = "Create RTI EPS"
        Me.chkCreateRTIEPSAfterP32Report.UseVisualStyleBackColor = True
        Me.chkCreateRTIEPSAfterP32Report.Visible = False
        '
        'fraDivDeptLoc
        '
        Me.fraDivDeptLoc.BackColor = System.Drawing.SystemColors.Control
        Me.fraDivDeptLoc.Controls.Add(Me.cboDeptFrom)
        Me.fraDivDeptLoc.Controls.Add(Me.cboDeptTo)
        Me.fraDivDeptLoc.Controls.Add(Me.cboDivFrom)
        Me.fraDivDeptLoc.Controls.Add(Me.cboLocFrom)
        Me.fraDivDeptLoc.Controls.Add(Me.cboDivTo)
        Me.fraDivDeptLoc.Controls.Add(Me.cboLocTo)
        Me.fraDivDeptLoc.Controls.Add(Me.Label6)
        Me.fraDivDeptLoc.Controls.Add(Me.Label5)
        Me.fraDivDeptLoc.Controls.Add(Me.Label4)
        Me.fraDivDeptLoc.Controls.Add(Me.Label3)
        Me.fraDivDeptLoc.Controls.Add(Me.Label2)
        Me.fraDivDeptLoc.Controls.Add(Me.Label1)
        Me.fraDivDeptLoc.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraDivDeptLoc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraDivDeptLoc.Location = New System.Drawing.Point(0, 7)
        Me.fraDivDeptLoc.Name = "fraDivDeptLoc"
        Me.fraDivDeptLoc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraDivDeptLoc.Size = New System.Drawing.Size(329, 193)
        Me.fraDivDeptLoc.TabIndex = 54
        Me.fraDivDeptLoc.TabStop = False
        Me.fraDivDeptLoc.Text = "Division, Department, Location Selection"
        '
        'cboDeptFrom
        '
        Me.cboDeptFrom.BackColor = System.Drawing.SystemColors.Window
        Me.cboDeptFrom.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboDeptFrom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDeptFrom.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDeptFrom.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboDeptFrom.Location = New System.Drawing.Point(16, 48)
        Me.cboDeptFrom.Name = "cboDeptFrom"
        Me.cboDeptFrom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboDeptFrom.Size = New System.Drawing.Size(145, 22)
        Me.cboDeptFrom.TabIndex = 60
        '
        'cboDeptTo
        '
        Me.cboDeptTo.BackColor = System.Drawing.SystemColors.Window
        Me.cboDeptTo.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboDeptTo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDeptTo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDeptTo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboDeptTo.Location = New System.Drawing.Point(176, 48)
        Me.cboDeptTo.Name = "cboDeptTo"
        Me.cboDeptTo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboDeptTo.Size = New System.Drawing.Size(145, 22)
        Me.cboDeptTo.TabIndex = 59
        '
        'cboDivFrom
        '
        Me.cboDivFrom.BackColor = System.Drawing.SystemColors.Window
        Me.cboDivFrom.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboDivFrom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDivFrom.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDivFrom.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboDivFrom.Location = New System.Drawing.Point(16, 91)
        Me.cboDivFrom.Name = "cboDivFrom"
        Me.cboDivFrom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboDivFrom.Size = New System.Drawing.Size(145, 22)
        Me.cboDivFrom.TabIndex = 58
        '
        'cboLocFrom
        '
        Me.cboLocFrom.BackColor = System.Drawing.SystemColors.Window
        Me.cboLocFrom.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboLocFrom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLocFrom.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboLocFrom.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboLocFrom.Location = New System.Drawing.Point(16, 136)
        Me.cboLocFrom.Name = "cboLocFrom"
        Me.cboLocFrom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLocFrom.Size = New System.Drawing.Size(145, 22)
        Me.cboLocFrom.TabIndex = 57
        '
        'cboDivTo
        '
        Me.cboDivTo.BackColor = System.Drawing.SystemColors.Window
        Me.cboDivTo.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboDivTo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDivTo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDivTo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboDivTo.Location = New System.Drawing.Point(176, 91)
        Me.cboDivTo.Name = "cboDivTo"
        Me.cboDivTo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboDivTo.Size = New System.Drawing.Size(145, 22)
        Me.cboDivTo.TabIndex = 56
        '
        'cboLocTo
        '
        Me.cboLocTo.BackColor = System.Drawing.SystemColors.Window
        Me.cboLocTo.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboLocTo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLocTo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboLocTo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboLocTo.Location = New System.Drawing.Point(176, 136)
        Me.cboLocTo.Name = "cboLocTo"
        Me.cboLocTo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLocTo.Size = New System.Drawing.Size(145, 22)
        Me.cboLocTo.TabIndex = 55
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(176, 120)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(113, 17)
        Me.Label6.TabIndex = 66
        Me.Label6.Text = "to"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(176, 31)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(113, 17)
        Me.Label5.TabIndex = 65
        Me.Label5.Text = "to"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(176, 75)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(113, 17)
        Me.Label4.TabIndex = 64
        Me.Label4.Text = "to"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(16, 31)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(113, 17)
        Me.Label3.TabIndex = 63
        Me.Label3.Text = "Department from"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(16, 120)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(113, 17)
        Me.Label2.TabIndex = 62
        Me.Label2.Text = "Location from"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(16, 75)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(113, 17)
        Me.Label1.TabIndex = 61
        Me.Label1.Text = "Division from"
        '
        '_chkSuperceded_1
        '
        Me._chkSuperceded_1.BackColor = System.Drawing.SystemColors.Control
        Me._chkSuperceded_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkSuperceded_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkSuperceded_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSuperceded.SetIndex(Me._chkSuperceded_1, CType(1, Short))
        Me._chkSuperceded_1.Location = New System.Drawing.Point(128, 40)
        Me._chkSuperceded_1.Name = "_chkSuperceded_1"
        Me._chkSuperceded_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkSuperceded_1.Size = New System.Drawing.Size(97, 25)
        Me._chkSuperceded_1.TabIndex = 19
        Me._chkSuperceded_1.Text = "&Suppress Supercededs"
        Me._chkSuperceded_1.UseVisualStyleBackColor = False
        '
        '_chkSuppressEmp_1
        '
        Me._chkSuppressEmp_1.BackColor = System.Drawing.SystemColors.Control
        Me._chkSuppressEmp_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkSuppressEmp_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkSuppressEmp_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSuppressEmp.SetIndex(Me._chkSuppressEmp_1, CType(1, Short))
        Me._chkSuppressEmp_1.Location = New System.Drawing.Point(128, 40)
        Me._chkSuppressEmp_1.Name = "_chkSuppressEmp_1"
        Me._chkSuppressEmp_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkSuppressEmp_1.Size = New System.Drawing.Size(73, 25)
        Me._chkSuppressEmp_1.TabIndex = 88
        Me._chkSuppressEmp_1.Text = "S&uppress Employees"
        Me._chkSuppressEmp_1.UseVisualStyleBackColor = False
        '
        'lblSection
        '
        Me.lblSection.BackColor = System.Drawing.SystemColors.Control
        Me.lblSection.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSection.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSection.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSection.Location = New System.Drawing.Point(8, 96)
        Me.lblSection.Name = "lblSection"
        Me.lblSection.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSection.Size = New System.Drawing.Size(233, 17)
        Me.lblSection.TabIndex = 98
        Me.lblSection.Text = "Section          Description"
        '
        'lblDueDate
        '
        Me.lblDueDate.AutoSize = True
        Me.lblDueDate.Location = New System.Drawing.Point(0, 0)
        Me.lblDueDate.Name = "lblDueDate"
        Me.lblDueDate.Size = New System.Drawing.Size(51, 14)
        Me.lblDueDate.TabIndex = 139
        Me.lblDueDate.Text = "Due Date"
        Me.lblDueDate.Visible = False
        '
        'chkOverrideDate
        '
        Me.chkOverrideDate.BackColor = System.Drawing.SystemColors.Control
        Me.chkOverrideDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkOverrideDate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkOverrideDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOverrideDate.Location = New System.Drawing.Point(0, 0)
        Me.chkOverrideDate.Name = "chkOverrideDate"
        Me.chkOverrideDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkOverrideDate.Size = New System.Drawing.Size(98, 18)
        Me.chkOverrideDate.TabIndex = 143
        Me.chkOverrideDate.Text = "&Override Date"
        Me.chkOverrideDate.UseVisualStyleBackColor = False
        Me.chkOverrideDate.Visible = False
        '
        'mecDueDate
        '
        Me.mecDueDate.AllowPromptAsInput = False
        Me.mecDueDate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mecDueDate.Location = New System.Drawing.Point(0, 0)
        Me.mecDueDate.Mask = "##/##/####"
        Me.mecDueDate.Name = "mecDueDate"
        Me.mecDueDate.Size = New System.Drawing.Size(70, 20)
        Me.mecDueDate.TabIndex = 141
        Me.mecDueDate.Visible = False
        '
        'txtP45Msg1
        '
        Me.txtP45Msg1.BackColor = System.Drawing.SystemColors.Control
        Me.txtP45Msg1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtP45Msg1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtP45Msg1.ForeColor = System.Drawing.Color.Red
        Me.txtP45Msg1.Location = New System.Drawing.Point(30, 260)
        Me.txtP45Msg1.Multiline = True
        Me.txtP45Msg1.Name = "txtP45Msg1"
        Me.txtP45Msg1.Size = New System.Drawing.Size(364, 40)
        Me.txtP45Msg1.TabIndex = 136
        Me.txtP45Msg1.Text = "You are, unless you have exemptions, required to file P45's on-line to HMRC from " & _
            "5th April 2011."
        '
        'txtP45Msg2
        '
        Me.txtP45Msg2.BackColor = System.Drawing.SystemColors.Control
        Me.txtP45Msg2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtP45Msg2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtP45Msg2.ForeColor = System.Drawing.Color.Red
        Me.txtP45Msg2.Location = New System.Drawing.Point(30, 300)
        Me.txtP45Msg2.Multiline = True
        Me.txtP45Msg2.Name = "txtP45Msg2"
        Me.txtP45Msg2.Size = New System.Drawing.Size(401, 42)
        Me.txtP45Msg2.TabIndex = 137
        Me.txtP45Msg2.Text = "You must not send HMRC a paper copy of the form, even as a duplicate or in advanc" & _
            "e of filing online or you will be charged a penalty"
        '
        'cmdPagesetupGlobal
        '
        Me.cmdPagesetupGlobal.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPagesetupGlobal.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPagesetupGlobal.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPagesetupGlobal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPagesetupGlobal.Location = New System.Drawing.Point(276, 376)
        Me.cmdPagesetupGlobal.Name = "cmdPagesetupGlobal"
        Me.cmdPagesetupGlobal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPagesetupGlobal.Size = New System.Drawing.Size(73, 25)
        Me.cmdPagesetupGlobal.TabIndex = 134
        Me.cmdPagesetupGlobal.Text = "Page Setup"
        Me.cmdPagesetupGlobal.UseVisualStyleBackColor = False
        '
        'fraNiCode
        '
        Me.fraNiCode.BackColor = System.Drawing.SystemColors.Control
        Me.fraNiCode.Controls.Add(Me.cboNiCodeLetter)
        Me.fraNiCode.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraNiCode.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraNiCode.Location = New System.Drawing.Point(8, 8)
        Me.fraNiCode.Name = "fraNiCode"
        Me.fraNiCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraNiCode.Size = New System.Drawing.Size(273, 121)
        Me.fraNiCode.TabIndex = 123
        Me.fraNiCode.TabStop = False
        Me.fraNiCode.Text = "NI Code Letter"
        Me.fraNiCode.Visible = False
        '
        'cboNiCodeLetter
        '
        Me.cboNiCodeLetter.BackColor = System.Drawing.SystemColors.Window
        Me.cboNiCodeLetter.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboNiCodeLetter.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboNiCodeLetter.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboNiCodeLetter.Location = New System.Drawing.Point(8, 24)
        Me.cboNiCodeLetter.Name = "cboNiCodeLetter"
        Me.cboNiCodeLetter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboNiCodeLetter.Size = New System.Drawing.Size(249, 22)
        Me.cboNiCodeLetter.TabIndex = 124
        '
        'fraPayLimit
        '
        Me.fraPayLimit.BackColor = System.Drawing.SystemColors.Control
        Me.fraPayLimit.Controls.Add(Me.txtPayAmount)
        Me.fraPayLimit.Controls.Add(Me._optCalcType_0)
        Me.fraPayLimit.Controls.Add(Me._optCalcType_1)
        Me.fraPayLimit.Controls.Add(Me.Label8)
        Me.fraPayLimit.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraPayLimit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraPayLimit.Location = New System.Drawing.Point(112, 136)
        Me.fraPayLimit.Name = "fraPayLimit"
        Me.fraPayLimit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPayLimit.Size = New System.Drawing.Size(173, 122)
        Me.fraPayLimit.TabIndex = 118
        Me.fraPayLimit.TabStop = False
        Me.fraPayLimit.Text = "Pay Limit"
        Me.fraPayLimit.Visible = False
        '
        'txtPayAmount
        '
        Me.txtPayAmount.AcceptsReturn = True
        Me.txtPayAmount.BackColor = System.Drawing.SystemColors.Window
        Me.txtPayAmount.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPayAmount.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPayAmount.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPayAmount.Location = New System.Drawing.Point(8, 32)
        Me.txtPayAmount.MaxLength = 10
        Me.txtPayAmount.Name = "txtPayAmount"
        Me.txtPayAmount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPayAmount.Size = New System.Drawing.Size(57, 20)
        Me.txtPayAmount.TabIndex = 121
        '
        '_optCalcType_0
        '
        Me._optCalcType_0.BackColor = System.Drawing.SystemColors.Control
        Me._optCalcType_0.Checked = True
        Me._optCalcType_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optCalcType_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optCalcType_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optCalcType.SetIndex(Me._optCalcType_0, CType(0, Short))
        Me._optCalcType_0.Location = New System.Drawing.Point(96, 24)
        Me._optCalcType_0.Name = "_optCalcType_0"
        Me._optCalcType_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optCalcType_0.Size = New System.Drawing.Size(73, 25)
        Me._optCalcType_0.TabIndex = 120
        Me._optCalcType_0.TabStop = True
        Me._optCalcType_0.Text = "Gross To Net"
        Me._optCalcType_0.UseVisualStyleBackColor = False
        '
        '_optCalcType_1
        '
        Me._optCalcType_1.BackColor = System.Drawing.SystemColors.Control
        Me._optCalcType_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optCalcType_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optCalcType_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optCalcType.SetIndex(Me._optCalcType_1, CType(1, Short))
        Me._optCalcType_1.Location = New System.Drawing.Point(96, 56)
        Me._optCalcType_1.Name = "_optCalcType_1"
        Me._optCalcType_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optCalcType_1.Size = New System.Drawing.Size(73, 25)
        Me._optCalcType_1.TabIndex = 119
        Me._optCalcType_1.TabStop = True
        Me._optCalcType_1.Text = "Net To Gross"
        Me._optCalcType_1.UseVisualStyleBackColor = False
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(8, 16)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(49, 17)
        Me.Label8.TabIndex = 122
        Me.Label8.Text = "Amount"
        '
        'fraPayException
        '
        Me.fraPayException.BackColor = System.Drawing.SystemColors.Control
        Me.fraPayException.Controls.Add(Me.txtPayExceptionAmount)
        Me.fraPayException.Controls.Add(Me.Label11)
        Me.fraPayException.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraPayException.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraPayException.Location = New System.Drawing.Point(220, 136)
        Me.fraPayException.Name = "fraPayException"
        Me.fraPayException.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPayException.Size = New System.Drawing.Size(65, 105)
        Me.fraPayException.TabIndex = 115
        Me.fraPayException.TabStop = False
        Me.fraPayException.Text = "Pay Limit"
        Me.fraPayException.Visible = False
        '
        'txtPayExceptionAmount
        '
        Me.txtPayExceptionAmount.AcceptsReturn = True
        Me.txtPayExceptionAmount.BackColor = System.Drawing.SystemColors.Window
        Me.txtPayExceptionAmount.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPayExceptionAmount.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPayExceptionAmount.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPayExceptionAmount.Location = New System.Drawing.Point(4, 48)
        Me.txtPayExceptionAmount.MaxLength = 10
        Me.txtPayExceptionAmount.Name = "txtPayExceptionAmount"
        Me.txtPayExceptionAmount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPayExceptionAmount.Size = New System.Drawing.Size(57, 20)
        Me.txtPayExceptionAmount.TabIndex = 116
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(8, 24)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(49, 17)
        Me.Label11.TabIndex = 117
        Me.Label11.Text = "Amount"
        '
        'txtChequeNumber
        '
        Me.txtChequeNumber.AcceptsReturn = True
        Me.txtChequeNumber.BackColor = System.Drawing.SystemColors.Window
        Me.txtChequeNumber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtChequeNumber.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtChequeNumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtChequeNumber.Location = New System.Drawing.Point(355, 272)
        Me.txtChequeNumber.MaxLength = 6
        Me.txtChequeNumber.Name = "txtChequeNumber"
        Me.txtChequeNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtChequeNumber.Size = New System.Drawing.Size(97, 20)
        Me.txtChequeNumber.TabIndex = 113
        '
        'fraStatus
        '
        Me.fraStatus.BackColor = System.Drawing.SystemColors.Control
        Me.fraStatus.Controls.Add(Me._optStatus_4)
        Me.fraStatus.Controls.Add(Me._optStatus_3)
        Me.fraStatus.Controls.Add(Me._optStatus_2)
        Me.fraStatus.Controls.Add(Me._optStatus_1)
        Me.fraStatus.Controls.Add(Me._optStatus_0)
        Me.fraStatus.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraStatus.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraStatus.Location = New System.Drawing.Point(8, 16)
        Me.fraStatus.Name = "fraStatus"
        Me.fraStatus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraStatus.Size = New System.Drawing.Size(169, 105)
        Me.fraStatus.TabIndex = 99
        Me.fraStatus.TabStop = False
        Me.fraStatus.Text = "Status"
        '
        '_optStatus_4
        '
        Me._optStatus_4.BackColor = System.Drawing.SystemColors.Control
        Me._optStatus_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._optStatus_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optStatus_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optStatus.SetIndex(Me._optStatus_4, CType(4, Short))
        Me._optStatus_4.Location = New System.Drawing.Point(8, 80)
        Me._optStatus_4.Name = "_optStatus_4"
        Me._optStatus_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optStatus_4.Size = New System.Drawing.Size(153, 17)
        Me._optStatus_4.TabIndex = 131
        Me._optStatus_4.TabStop = True
        Me._optStatus_4.Text = "Not Sent"
        Me._optStatus_4.UseVisualStyleBackColor = False
        '
        '_optStatus_3
        '
        Me._optStatus_3.BackColor = System.Drawing.SystemColors.Control
        Me._optStatus_3.Checked = True
        Me._optStatus_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._optStatus_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optStatus_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optStatus.SetIndex(Me._optStatus_3, CType(3, Short))
        Me._optStatus_3.Location = New System.Drawing.Point(8, 64)
        Me._optStatus_3.Name = "_optStatus_3"
        Me._optStatus_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optStatus_3.Size = New System.Drawing.Size(153, 17)
        Me._optStatus_3.TabIndex = 103
        Me._optStatus_3.TabStop = True
        Me._optStatus_3.Text = "All"
        Me._optStatus_3.UseVisualStyleBackColor = False
        '
        '_optStatus_2
        '
        Me._optStatus_2.BackColor = System.Drawing.SystemColors.Control
        Me._optStatus_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._optStatus_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optStatus_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optStatus.SetIndex(Me._optStatus_2, CType(2, Short))
        Me._optStatus_2.Location = New System.Drawing.Point(8, 48)
        Me._optStatus_2.Name = "_optStatus_2"
        Me._optStatus_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optStatus_2.Size = New System.Drawing.Size(153, 17)
        Me._optStatus_2.TabIndex = 102
        Me._optStatus_2.TabStop = True
        Me._optStatus_2.Text = "Incomplete"
        Me._optStatus_2.UseVisualStyleBackColor = False
        '
        '_optStatus_1
        '
        Me._optStatus_1.BackColor = System.Drawing.SystemColors.Control
        Me._optStatus_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optStatus_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optStatus_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optStatus.SetIndex(Me._optStatus_1, CType(1, Short))
        Me._optStatus_1.Location = New System.Drawing.Point(8, 32)
        Me._optStatus_1.Name = "_optStatus_1"
        Me._optStatus_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optStatus_1.Size = New System.Drawing.Size(153, 17)
        Me._optStatus_1.TabIndex = 101
        Me._optStatus_1.TabStop = True
        Me._optStatus_1.Text = "Failed"
        Me._optStatus_1.UseVisualStyleBackColor = False
        '
        '_optStatus_0
        '
        Me._optStatus_0.BackColor = System.Drawing.SystemColors.Control
        Me._optStatus_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optStatus_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optStatus_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optStatus.SetIndex(Me._optStatus_0, CType(0, Short))
        Me._optStatus_0.Location = New System.Drawing.Point(8, 16)
        Me._optStatus_0.Name = "_optStatus_0"
        Me._optStatus_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optStatus_0.Size = New System.Drawing.Size(153, 17)
        Me._optStatus_0.TabIndex = 100
        Me._optStatus_0.TabStop = True
        Me._optStatus_0.Text = "Successful"
        Me._optStatus_0.UseVisualStyleBackColor = False
        '
        'fraJoinDate
        '
        Me.fraJoinDate.BackColor = System.Drawing.SystemColors.Control
        Me.fraJoinDate.Controls.Add(Me.mecJoinFrom)
        Me.fraJoinDate.Controls.Add(Me.MecJoinTo)
        Me.fraJoinDate.Controls.Add(Me.lblDateTo)
        Me.fraJoinDate.Controls.Add(Me.Label9)
        Me.fraJoinDate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraJoinDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraJoinDate.Location = New System.Drawing.Point(112, 136)
        Me.fraJoinDate.Name = "fraJoinDate"
        Me.fraJoinDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraJoinDate.Size = New System.Drawing.Size(173, 105)
        Me.fraJoinDate.TabIndex = 94
        Me.fraJoinDate.TabStop = False
        Me.fraJoinDate.Text = "Join Date Selection"
        Me.fraJoinDate.Visible = False
        '
        'mecJoinFrom
        '
        Me.mecJoinFrom.AllowPromptAsInput = False
        Me.mecJoinFrom.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mecJoinFrom.Location = New System.Drawing.Point(80, 24)
        Me.mecJoinFrom.Mask = "##/##/####"
        Me.mecJoinFrom.Name = "mecJoinFrom"
        Me.mecJoinFrom.Size = New System.Drawing.Size(70, 20)
        Me.mecJoinFrom.TabIndex = 14
        '
        'MecJoinTo
        '
        Me.MecJoinTo.AllowPromptAsInput = False
        Me.MecJoinTo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MecJoinTo.Location = New System.Drawing.Point(80, 48)
        Me.MecJoinTo.Mask = "##/##/####"
        Me.MecJoinTo.Name = "MecJoinTo"
        Me.MecJoinTo.Size = New System.Drawing.Size(70, 20)
        Me.MecJoinTo.TabIndex = 15
        '
        'lblDateTo
        '
        Me.lblDateTo.BackColor = System.Drawing.SystemColors.Control
        Me.lblDateTo.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDateTo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDateTo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDateTo.Location = New System.Drawing.Point(40, 48)
        Me.lblDateTo.Name = "lblDateTo"
        Me.lblDateTo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDateTo.Size = New System.Drawing.Size(33, 25)
        Me.lblDateTo.TabIndex = 96
        Me.lblDateTo.Text = "To"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(40, 24)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(41, 25)
        Me.Label9.TabIndex = 95
        Me.Label9.Text = "From"
        '
        'fraSelectionDate
        '
        Me.fraSelectionDate.BackColor = System.Drawing.SystemColors.Control
        Me.fraSelectionDate.Controls.Add(Me.mecSelectionDate)
        Me.fraSelectionDate.Controls.Add(Me.Label7)
        Me.fraSelectionDate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraSelectionDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraSelectionDate.Location = New System.Drawing.Point(112, 136)
        Me.fraSelectionDate.Name = "fraSelectionDate"
        Me.fraSelectionDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraSelectionDate.Size = New System.Drawing.Size(99, 49)
        Me.fraSelectionDate.TabIndex = 92
        Me.fraSelectionDate.TabStop = False
        Me.fraSelectionDate.Text = "Date Selection"
        '
        'mecSelectionDate
        '
        Me.mecSelectionDate.AllowPromptAsInput = False
        Me.mecSelectionDate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mecSelectionDate.Location = New System.Drawing.Point(8, 16)
        Me.mecSelectionDate.Mask = "##/##/####"
        Me.mecSelectionDate.Name = "mecSelectionDate"
        Me.mecSelectionDate.Size = New System.Drawing.Size(70, 20)
        Me.mecSelectionDate.TabIndex = 75
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(8, 16)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(81, 17)
        Me.Label7.TabIndex = 93
        '
        'fraselection
        '
        Me.fraselection.BackColor = System.Drawing.SystemColors.Control
        Me.fraselection.Controls.Add(Me.cboGroupbylvl1)
        Me.fraselection.Controls.Add(Me.cboGroupbylvl2)
        Me.fraselection.Controls.Add(Me.cboGroupbylvl3)
        Me.fraselection.Controls.Add(Me._lblGroupBylvl_0)
        Me.fraselection.Controls.Add(Me._lblGroupBylvl_1)
        Me.fraselection.Controls.Add(Me._lblGroupBylvl_2)
        Me.fraselection.Enabled = False
        Me.fraselection.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraselection.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraselection.Location = New System.Drawing.Point(8, 8)
        Me.fraselection.Name = "fraselection"
        Me.fraselection.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraselection.Size = New System.Drawing.Size(273, 121)
        Me.fraselection.TabIndex = 80
        Me.fraselection.TabStop = False
        '
        'cboGroupbylvl1
        '
        Me.cboGroupbylvl1.BackColor = System.Drawing.SystemColors.Window
        Me.cboGroupbylvl1.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboGroupbylvl1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGroupbylvl1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboGroupbylvl1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboGroupbylvl1.Location = New System.Drawing.Point(112, 24)
        Me.cboGroupbylvl1.Name = "cboGroupbylvl1"
        Me.cboGroupbylvl1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboGroupbylvl1.Size = New System.Drawing.Size(145, 22)
        Me.cboGroupbylvl1.TabIndex = 7
        '
        'cboGroupbylvl2
        '
        Me.cboGroupbylvl2.BackColor = System.Drawing.SystemColors.Window
        Me.cboGroupbylvl2.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboGroupbylvl2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGroupbylvl2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboGroupbylvl2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboGroupbylvl2.Location = New System.Drawing.Point(112, 56)
        Me.cboGroupbylvl2.Name = "cboGroupbylvl2"
        Me.cboGroupbylvl2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboGroupbylvl2.Size = New System.Drawing.Size(145, 22)
        Me.cboGroupbylvl2.TabIndex = 8
        '
        'cboGroupbylvl3
        '
        Me.cboGroupbylvl3.BackColor = System.Drawing.SystemColors.Window
        Me.cboGroupbylvl3.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboGroupbylvl3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGroupbylvl3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboGroupbylvl3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboGroupbylvl3.Location = New System.Drawing.Point(112, 88)
        Me.cboGroupbylvl3.Name = "cboGroupbylvl3"
        Me.cboGroupbylvl3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboGroupbylvl3.Size = New System.Drawing.Size(145, 22)
        Me.cboGroupbylvl3.TabIndex = 9
        '
        '_lblGroupBylvl_0
        '
        Me._lblGroupBylvl_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblGroupBylvl_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblGroupBylvl_0.Enabled = False
        Me._lblGroupBylvl_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblGroupBylvl_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblGroupBylvl.SetIndex(Me._lblGroupBylvl_0, CType(0, Short))
        Me._lblGroupBylvl_0.Location = New System.Drawing.Point(8, 24)
        Me._lblGroupBylvl_0.Name = "_lblGroupBylvl_0"
        Me._lblGroupBylvl_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblGroupBylvl_0.Size = New System.Drawing.Size(90, 17)
        Me._lblGroupBylvl_0.TabIndex = 83
        Me._lblGroupBylvl_0.Text = "Group by Level 1"
        '
        '_lblGroupBylvl_1
        '
        Me._lblGroupBylvl_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblGroupBylvl_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblGroupBylvl_1.Enabled = False
        Me._lblGroupBylvl_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblGroupBylvl_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblGroupBylvl.SetIndex(Me._lblGroupBylvl_1, CType(1, Short))
        Me._lblGroupBylvl_1.Location = New System.Drawing.Point(8, 56)
        Me._lblGroupBylvl_1.Name = "_lblGroupBylvl_1"
        Me._lblGroupBylvl_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblGroupBylvl_1.Size = New System.Drawing.Size(97, 25)
        Me._lblGroupBylvl_1.TabIndex = 82
        Me._lblGroupBylvl_1.Text = "Group by Level 2"
        '
        '_lblGroupBylvl_2
        '
        Me._lblGroupBylvl_2.BackColor = System.Drawing.SystemColors.Control
        Me._lblGroupBylvl_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblGroupBylvl_2.Enabled = False
        Me._lblGroupBylvl_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblGroupBylvl_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblGroupBylvl.SetIndex(Me._lblGroupBylvl_2, CType(2, Short))
        Me._lblGroupBylvl_2.Location = New System.Drawing.Point(8, 88)
        Me._lblGroupBylvl_2.Name = "_lblGroupBylvl_2"
        Me._lblGroupBylvl_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblGroupBylvl_2.Size = New System.Drawing.Size(89, 17)
        Me._lblGroupBylvl_2.TabIndex = 81
        Me._lblGroupBylvl_2.Text = "Group by Level 3"
        '
        'fraPayFrequency
        '
        Me.fraPayFrequency.BackColor = System.Drawing.SystemColors.Control
        Me.fraPayFrequency.Controls.Add(Me._optPayFrequency_1)
        Me.fraPayFrequency.Controls.Add(Me._optPayFrequency_2)
        Me.fraPayFrequency.Controls.Add(Me._optPayFrequency_3)
        Me.fraPayFrequency.Controls.Add(Me._optPayFrequency_4)
        Me.fraPayFrequency.Enabled = False
        Me.fraPayFrequency.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraPayFrequency.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraPayFrequency.Location = New System.Drawing.Point(8, 136)
        Me.fraPayFrequency.Name = "fraPayFrequency"
        Me.fraPayFrequency.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPayFrequency.Size = New System.Drawing.Size(97, 105)
        Me.fraPayFrequency.TabIndex = 79
        Me.fraPayFrequency.TabStop = False
        Me.fraPayFrequency.Text = "Pay Frequency"
        '
        '_optPayFrequency_1
        '
        Me._optPayFrequency_1.BackColor = System.Drawing.SystemColors.Control
        Me._optPayFrequency_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optPayFrequency_1.Enabled = False
        Me._optPayFrequency_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optPayFrequency_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optPayFrequency.SetIndex(Me._optPayFrequency_1, CType(1, Short))
        Me._optPayFrequency_1.Location = New System.Drawing.Point(8, 16)
        Me._optPayFrequency_1.Name = "_optPayFrequency_1"
        Me._optPayFrequency_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optPayFrequency_1.Size = New System.Drawing.Size(65, 17)
        Me._optPayFrequency_1.TabIndex = 10
        Me._optPayFrequency_1.TabStop = True
        Me._optPayFrequency_1.Text = "Weekly"
        Me._optPayFrequency_1.UseVisualStyleBackColor = False
        '
        '_optPayFrequency_2
        '
        Me._optPayFrequency_2.BackColor = System.Drawing.SystemColors.Control
        Me._optPayFrequency_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._optPayFrequency_2.Enabled = False
        Me._optPayFrequency_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optPayFrequency_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optPayFrequency.SetIndex(Me._optPayFrequency_2, CType(2, Short))
        Me._optPayFrequency_2.Location = New System.Drawing.Point(8, 40)
        Me._optPayFrequency_2.Name = "_optPayFrequency_2"
        Me._optPayFrequency_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optPayFrequency_2.Size = New System.Drawing.Size(73, 17)
        Me._optPayFrequency_2.TabIndex = 11
        Me._optPayFrequency_2.TabStop = True
        Me._optPayFrequency_2.Text = "2 Weekly"
        Me._optPayFrequency_2.UseVisualStyleBackColor = False
        '
        '_optPayFrequency_3
        '
        Me._optPayFrequency_3.BackColor = System.Drawing.SystemColors.Control
        Me._optPayFrequency_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._optPayFrequency_3.Enabled = False
        Me._optPayFrequency_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optPayFrequency_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optPayFrequency.SetIndex(Me._optPayFrequency_3, CType(3, Short))
        Me._optPayFrequency_3.Location = New System.Drawing.Point(8, 62)
        Me._optPayFrequency_3.Name = "_optPayFrequency_3"
        Me._optPayFrequency_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optPayFrequency_3.Size = New System.Drawing.Size(73, 17)
        Me._optPayFrequency_3.TabIndex = 12
        Me._optPayFrequency_3.TabStop = True
        Me._optPayFrequency_3.Text = "4 Weekly"
        Me._optPayFrequency_3.UseVisualStyleBackColor = False
        '
        '_optPayFrequency_4
        '
        Me._optPayFrequency_4.BackColor = System.Drawing.SystemColors.Control
        Me._optPayFrequency_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._optPayFrequency_4.Enabled = False
        Me._optPayFrequency_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optPayFrequency_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optPayFrequency.SetIndex(Me._optPayFrequency_4, CType(4, Short))
        Me._optPayFrequency_4.Location = New System.Drawing.Point(8, 83)
        Me._optPayFrequency_4.Name = "_optPayFrequency_4"
        Me._optPayFrequency_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optPayFrequency_4.Size = New System.Drawing.Size(65, 17)
        Me._optPayFrequency_4.TabIndex = 13
        Me._optPayFrequency_4.TabStop = True
        Me._optPayFrequency_4.Text = "Monthly"
        Me._optPayFrequency_4.UseVisualStyleBackColor = False
        '
        'fraFontSize
        '
        Me.fraFontSize.BackColor = System.Drawing.SystemColors.Control
        Me.fraFontSize.Controls.Add(Me.chkSummary)
        Me.fraFontSize.Controls.Add(Me.cboFontSize)
        Me.fraFontSize.Controls.Add(Me.lblSummary)
        Me.fraFontSize.Enabled = False
        Me.fraFontSize.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraFontSize.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraFontSize.Location = New System.Drawing.Point(216, 136)
        Me.fraFontSize.Name = "fraFontSize"
        Me.fraFontSize.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraFontSize.Size = New System.Drawing.Size(65, 105)
        Me.fraFontSize.TabIndex = 71
        Me.fraFontSize.TabStop = False
        Me.fraFontSize.Text = "Font Size"
        '
        'chkSummary
        '
        Me.chkSummary.BackColor = System.Drawing.SystemColors.Control
        Me.chkSummary.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSummary.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSummary.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSummary.Location = New System.Drawing.Point(24, 64)
        Me.chkSummary.Name = "chkSummary"
        Me.chkSummary.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSummary.Size = New System.Drawing.Size(17, 17)
        Me.chkSummary.TabIndex = 105
        Me.chkSummary.Text = "Summary"
        Me.chkSummary.UseVisualStyleBackColor = False
        '
        'cboFontSize
        '
        Me.cboFontSize.BackColor = System.Drawing.SystemColors.Window
        Me.cboFontSize.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboFontSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFontSize.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboFontSize.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboFontSize.Location = New System.Drawing.Point(8, 32)
        Me.cboFontSize.Name = "cboFontSize"
        Me.cboFontSize.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboFontSize.Size = New System.Drawing.Size(49, 22)
        Me.cboFontSize.TabIndex = 72
        '
        'lblSummary
        '
        Me.lblSummary.BackColor = System.Drawing.SystemColors.Control
        Me.lblSummary.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSummary.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSummary.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSummary.Location = New System.Drawing.Point(8, 32)
        Me.lblSummary.Name = "lblSummary"
        Me.lblSummary.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSummary.Size = New System.Drawing.Size(49, 41)
        Me.lblSummary.TabIndex = 106
        Me.lblSummary.Text = "Summary Only"
        Me.lblSummary.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_fraControls_0
        '
        Me._fraControls_0.BackColor = System.Drawing.SystemColors.Control
        Me._fraControls_0.Controls.Add(Me.chkActive)
        Me._fraControls_0.Controls.Add(Me.grpRTI)
        Me._fraControls_0.Controls.Add(Me.chkSubmitRTI)
        Me._fraControls_0.Controls.Add(Me.grpP45Part1)
        Me._fraControls_0.Controls.Add(Me.cmdPageSetup)
        Me._fraControls_0.Controls.Add(Me.chkShowAddresses)
        Me._fraControls_0.Controls.Add(Me.fraAverageHours)
        Me._fraControls_0.Controls.Add(Me._chkExcludeEmails_0)
        Me._fraControls_0.Controls.Add(Me._chkSuppressEmp_0)
        Me._fraControls_0.Controls.Add(Me._chkSuperceded_0)
        Me._fraControls_0.Controls.Add(Me._chkAllPayFreq_0)
        Me._fraControls_0.Controls.Add(Me._chkIncLeavers_0)
        Me._fraControls_0.Controls.Add(Me._cmdPrinterSetup_0)
        Me._fraControls_0.Controls.Add(Me._cmdPrint_0)
        Me._fraControls_0.Controls.Add(Me._cmdPrinterAlignment_0)
        Me._fraControls_0.Controls.Add(Me._cmdTestPrint_0)
        Me._fraControls_0.Controls.Add(Me._cmdPrintPreview_0)
        Me._fraControls_0.Controls.Add(Me._cmdCancel_0)
        Me._fraControls_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._fraControls_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraControls.SetIndex(Me._fraControls_0, CType(0, Short))
        Me._fraControls_0.Location = New System.Drawing.Point(288, 8)
        Me._fraControls_0.Name = "_fraControls_0"
        Me._fraControls_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._fraControls_0.Size = New System.Drawing.Size(245, 233)
        Me._fraControls_0.TabIndex = 29
        Me._fraControls_0.TabStop = False
        '
        'chkActive
        '
        Me.chkActive.AutoSize = True
        Me.chkActive.Location = New System.Drawing.Point(164, 63)
        Me.chkActive.Name = "chkActive"
        Me.chkActive.Size = New System.Drawing.Size(137, 18)
        Me.chkActive.TabIndex = 140
        Me.chkActive.Text = "Active Employees Only"
        Me.chkActive.UseVisualStyleBackColor = True
        Me.chkActive.Visible = False
        '
        'grpRTI
        '
        Me.grpRTI.BackColor = System.Drawing.SystemColors.Control
        Me.grpRTI.Controls.Add(Me.chkVSIPS)
        Me.grpRTI.Controls.Add(Me.optRTISubmitXML)
        Me.grpRTI.Controls.Add(Me.optRTICreateXML)
        Me.grpRTI.Controls.Add(Me.optRTINoAction)
        Me.grpRTI.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpRTI.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grpRTI.Location = New System.Drawing.Point(0, 0)
        Me.grpRTI.Name = "grpRTI"
        Me.grpRTI.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.grpRTI.Size = New System.Drawing.Size(96, 105)
        Me.grpRTI.TabIndex = 137
        Me.grpRTI.TabStop = False
        Me.grpRTI.Text = "RTI Options"
        Me.grpRTI.Visible = False
        '
        'chkVSIPS
        '
        Me.chkVSIPS.AutoSize = True
        Me.chkVSIPS.Location = New System.Drawing.Point(9, 83)
        Me.chkVSIPS.Name = "chkVSIPS"
        Me.chkVSIPS.Size = New System.Drawing.Size(56, 18)
        Me.chkVSIPS.TabIndex = 125
        Me.chkVSIPS.Text = "VSIPS"
        Me.chkVSIPS.UseVisualStyleBackColor = True
        '
        'optRTISubmitXML
        '
        Me.optRTISubmitXML.BackColor = System.Drawing.SystemColors.Control
        Me.optRTISubmitXML.Checked = True
        Me.optRTISubmitXML.Cursor = System.Windows.Forms.Cursors.Default
        Me.optRTISubmitXML.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRTISubmitXML.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optRTISubmitXML.Location = New System.Drawing.Point(6, 56)
        Me.optRTISubmitXML.Name = "optRTISubmitXML"
        Me.optRTISubmitXML.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optRTISubmitXML.Size = New System.Drawing.Size(83, 25)
        Me.optRTISubmitXML.TabIndex = 124
        Me.optRTISubmitXML.TabStop = True
        Me.optRTISubmitXML.Text = "Submit XML"
        Me.optRTISubmitXML.UseVisualStyleBackColor = False
        Me.optRTISubmitXML.Visible = False
        '
        'optRTICreateXML
        '
        Me.optRTICreateXML.BackColor = System.Drawing.SystemColors.Control
        Me.optRTICreateXML.Cursor = System.Windows.Forms.Cursors.Default
        Me.optRTICreateXML.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRTICreateXML.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optRTICreateXML.Location = New System.Drawing.Point(6, 36)
        Me.optRTICreateXML.Name = "optRTICreateXML"
        Me.optRTICreateXML.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optRTICreateXML.Size = New System.Drawing.Size(82, 25)
        Me.optRTICreateXML.TabIndex = 123
        Me.optRTICreateXML.Text = "Create XML"
        Me.optRTICreateXML.UseVisualStyleBackColor = False
        Me.optRTICreateXML.Visible = False
        '
        'optRTINoAction
        '
        Me.optRTINoAction.BackColor = System.Drawing.SystemColors.Control
        Me.optRTINoAction.Cursor = System.Windows.Forms.Cursors.Default
        Me.optRTINoAction.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRTINoAction.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optRTINoAction.Location = New System.Drawing.Point(6, 16)
        Me.optRTINoAction.Name = "optRTINoAction"
        Me.optRTINoAction.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optRTINoAction.Size = New System.Drawing.Size(77, 25)
        Me.optRTINoAction.TabIndex = 122
        Me.optRTINoAction.Text = "No Action"
        Me.optRTINoAction.UseVisualStyleBackColor = False
        Me.optRTINoAction.Visible = False
        '
        'chkSubmitRTI
        '
        Me.chkSubmitRTI.AutoSize = True
        Me.chkSubmitRTI.Location = New System.Drawing.Point(164, 88)
        Me.chkSubmitRTI.Name = "chkSubmitRTI"
        Me.chkSubmitRTI.Size = New System.Drawing.Size(76, 18)
        Me.chkSubmitRTI.TabIndex = 136
        Me.chkSubmitRTI.Text = "Submit RTI"
        Me.chkSubmitRTI.UseVisualStyleBackColor = True
        Me.chkSubmitRTI.Visible = False
        '
        'grpP45Part1
        '
        Me.grpP45Part1.BackColor = System.Drawing.SystemColors.Control
        Me.grpP45Part1.Controls.Add(Me.opt4Page)
        Me.grpP45Part1.Controls.Add(Me.opt3Page)
        Me.grpP45Part1.Controls.Add(Me.opt1Page)
        Me.grpP45Part1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpP45Part1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grpP45Part1.Location = New System.Drawing.Point(144, 119)
        Me.grpP45Part1.Name = "grpP45Part1"
        Me.grpP45Part1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.grpP45Part1.Size = New System.Drawing.Size(96, 88)
        Me.grpP45Part1.TabIndex = 135
        Me.grpP45Part1.TabStop = False
        Me.grpP45Part1.Text = "P45 Part 1"
        Me.grpP45Part1.Visible = False
        '
        'opt4Page
        '
        Me.opt4Page.BackColor = System.Drawing.SystemColors.Control
        Me.opt4Page.Checked = True
        Me.opt4Page.Cursor = System.Windows.Forms.Cursors.Default
        Me.opt4Page.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opt4Page.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opt4Page.Location = New System.Drawing.Point(6, 54)
        Me.opt4Page.Name = "opt4Page"
        Me.opt4Page.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.opt4Page.Size = New System.Drawing.Size(73, 25)
        Me.opt4Page.TabIndex = 124
        Me.opt4Page.TabStop = True
        Me.opt4Page.Text = "4 Part"
        Me.opt4Page.UseVisualStyleBackColor = False
        Me.opt4Page.Visible = False
        '
        'opt3Page
        '
        Me.opt3Page.BackColor = System.Drawing.SystemColors.Control
        Me.opt3Page.Cursor = System.Windows.Forms.Cursors.Default
        Me.opt3Page.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opt3Page.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opt3Page.Location = New System.Drawing.Point(6, 33)
        Me.opt3Page.Name = "opt3Page"
        Me.opt3Page.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.opt3Page.Size = New System.Drawing.Size(73, 25)
        Me.opt3Page.TabIndex = 123
        Me.opt3Page.Text = "3 Part"
        Me.opt3Page.UseVisualStyleBackColor = False
        Me.opt3Page.Visible = False
        '
        'opt1Page
        '
        Me.opt1Page.BackColor = System.Drawing.SystemColors.Control
        Me.opt1Page.Cursor = System.Windows.Forms.Cursors.Default
        Me.opt1Page.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opt1Page.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opt1Page.Location = New System.Drawing.Point(6, 12)
        Me.opt1Page.Name = "opt1Page"
        Me.opt1Page.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.opt1Page.Size = New System.Drawing.Size(73, 25)
        Me.opt1Page.TabIndex = 122
        Me.opt1Page.Text = "1 Page"
        Me.opt1Page.UseVisualStyleBackColor = False
        Me.opt1Page.Visible = False
        '
        'cmdPageSetup
        '
        Me.cmdPageSetup.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPageSetup.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPageSetup.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPageSetup.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPageSetup.Location = New System.Drawing.Point(167, 11)
        Me.cmdPageSetup.Name = "cmdPageSetup"
        Me.cmdPageSetup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPageSetup.Size = New System.Drawing.Size(73, 38)
        Me.cmdPageSetup.TabIndex = 133
        Me.cmdPageSetup.Text = "Page Setup"
        Me.cmdPageSetup.UseVisualStyleBackColor = False
        '
        'chkShowAddresses
        '
        Me.chkShowAddresses.BackColor = System.Drawing.SystemColors.Control
        Me.chkShowAddresses.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkShowAddresses.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkShowAddresses.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkShowAddresses.Location = New System.Drawing.Point(16, 128)
        Me.chkShowAddresses.Name = "chkShowAddresses"
        Me.chkShowAddresses.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkShowAddresses.Size = New System.Drawing.Size(105, 25)
        Me.chkShowAddresses.TabIndex = 107
        Me.chkShowAddresses.Text = "Show Addresses"
        Me.chkShowAddresses.UseVisualStyleBackColor = False
        '
        'fraAverageHours
        '
        Me.fraAverageHours.BackColor = System.Drawing.SystemColors.Control
        Me.fraAverageHours.Controls.Add(Me._optAverageHours_3)
        Me.fraAverageHours.Controls.Add(Me._optAverageHours_0)
        Me.fraAverageHours.Controls.Add(Me._optAverageHours_1)
        Me.fraAverageHours.Controls.Add(Me._optAverageHours_2)
        Me.fraAverageHours.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraAverageHours.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraAverageHours.Location = New System.Drawing.Point(8, 120)
        Me.fraAverageHours.Name = "fraAverageHours"
        Me.fraAverageHours.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraAverageHours.Size = New System.Drawing.Size(135, 89)
        Me.fraAverageHours.TabIndex = 30
        Me.fraAverageHours.TabStop = False
        Me.fraAverageHours.Text = "Average Hours"
        '
        '_optAverageHours_3
        '
        Me._optAverageHours_3.BackColor = System.Drawing.SystemColors.Control
        Me._optAverageHours_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._optAverageHours_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optAverageHours_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optAverageHours.SetIndex(Me._optAverageHours_3, CType(3, Short))
        Me._optAverageHours_3.Location = New System.Drawing.Point(8, 16)
        Me._optAverageHours_3.Name = "_optAverageHours_3"
        Me._optAverageHours_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optAverageHours_3.Size = New System.Drawing.Size(113, 17)
        Me._optAverageHours_3.TabIndex = 104
        Me._optAverageHours_3.TabStop = True
        Me._optAverageHours_3.Text = "Over 12 weeks"
        Me._optAverageHours_3.UseVisualStyleBackColor = False
        '
        '_optAverageHours_0
        '
        Me._optAverageHours_0.BackColor = System.Drawing.SystemColors.Control
        Me._optAverageHours_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optAverageHours_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optAverageHours_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optAverageHours.SetIndex(Me._optAverageHours_0, CType(0, Short))
        Me._optAverageHours_0.Location = New System.Drawing.Point(8, 32)
        Me._optAverageHours_0.Name = "_optAverageHours_0"
        Me._optAverageHours_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optAverageHours_0.Size = New System.Drawing.Size(113, 17)
        Me._optAverageHours_0.TabIndex = 91
        Me._optAverageHours_0.TabStop = True
        Me._optAverageHours_0.Text = "Over 17 weeks"
        Me._optAverageHours_0.UseVisualStyleBackColor = False
        '
        '_optAverageHours_1
        '
        Me._optAverageHours_1.BackColor = System.Drawing.SystemColors.Control
        Me._optAverageHours_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optAverageHours_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optAverageHours_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optAverageHours.SetIndex(Me._optAverageHours_1, CType(1, Short))
        Me._optAverageHours_1.Location = New System.Drawing.Point(8, 48)
        Me._optAverageHours_1.Name = "_optAverageHours_1"
        Me._optAverageHours_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optAverageHours_1.Size = New System.Drawing.Size(113, 17)
        Me._optAverageHours_1.TabIndex = 90
        Me._optAverageHours_1.TabStop = True
        Me._optAverageHours_1.Text = "Over 26 weeks"
        Me._optAverageHours_1.UseVisualStyleBackColor = False
        '
        '_optAverageHours_2
        '
        Me._optAverageHours_2.BackColor = System.Drawing.SystemColors.Control
        Me._optAverageHours_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._optAverageHours_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optAverageHours_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optAverageHours.SetIndex(Me._optAverageHours_2, CType(2, Short))
        Me._optAverageHours_2.Location = New System.Drawing.Point(8, 64)
        Me._optAverageHours_2.Name = "_optAverageHours_2"
        Me._optAverageHours_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optAverageHours_2.Size = New System.Drawing.Size(113, 17)
        Me._optAverageHours_2.TabIndex = 89
        Me._optAverageHours_2.TabStop = True
        Me._optAverageHours_2.Text = "Over 52 weeks"
        Me._optAverageHours_2.UseVisualStyleBackColor = False
        '
        '_chkExcludeEmails_0
        '
        Me._chkExcludeEmails_0.BackColor = System.Drawing.SystemColors.Control
        Me._chkExcludeEmails_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkExcludeEmails_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkExcludeEmails_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkExcludeEmails.SetIndex(Me._chkExcludeEmails_0, CType(0, Short))
        Me._chkExcludeEmails_0.Location = New System.Drawing.Point(16, 128)
        Me._chkExcludeEmails_0.Name = "_chkExcludeEmails_0"
        Me._chkExcludeEmails_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkExcludeEmails_0.Size = New System.Drawing.Size(137, 25)
        Me._chkExcludeEmails_0.TabIndex = 97
        Me._chkExcludeEmails_0.Text = "Exclude Emails"
        Me._chkExcludeEmails_0.UseVisualStyleBackColor = False
        Me._chkExcludeEmails_0.Visible = False
        '
        '_chkSuppressEmp_0
        '
        Me._chkSuppressEmp_0.BackColor = System.Drawing.SystemColors.Control
        Me._chkSuppressEmp_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkSuppressEmp_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkSuppressEmp_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSuppressEmp.SetIndex(Me._chkSuppressEmp_0, CType(0, Short))
        Me._chkSuppressEmp_0.Location = New System.Drawing.Point(16, 128)
        Me._chkSuppressEmp_0.Name = "_chkSuppressEmp_0"
        Me._chkSuppressEmp_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkSuppressEmp_0.Size = New System.Drawing.Size(89, 25)
        Me._chkSuppressEmp_0.TabIndex = 67
        Me._chkSuppressEmp_0.Text = "S&uppress Employees"
        Me._chkSuppressEmp_0.UseVisualStyleBackColor = False
        '
        '_chkSuperceded_0
        '
        Me._chkSuperceded_0.BackColor = System.Drawing.SystemColors.Control
        Me._chkSuperceded_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkSuperceded_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkSuperceded_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSuperceded.SetIndex(Me._chkSuperceded_0, CType(0, Short))
        Me._chkSuperceded_0.Location = New System.Drawing.Point(16, 128)
        Me._chkSuperceded_0.Name = "_chkSuperceded_0"
        Me._chkSuperceded_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkSuperceded_0.Size = New System.Drawing.Size(97, 25)
        Me._chkSuperceded_0.TabIndex = 70
        Me._chkSuperceded_0.Text = "&Suppress Supercededs"
        Me._chkSuperceded_0.UseVisualStyleBackColor = False
        '
        '_chkAllPayFreq_0
        '
        Me._chkAllPayFreq_0.BackColor = System.Drawing.SystemColors.Control
        Me._chkAllPayFreq_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkAllPayFreq_0.Enabled = False
        Me._chkAllPayFreq_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkAllPayFreq_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAllPayFreq.SetIndex(Me._chkAllPayFreq_0, CType(0, Short))
        Me._chkAllPayFreq_0.Location = New System.Drawing.Point(16, 176)
        Me._chkAllPayFreq_0.Name = "_chkAllPayFreq_0"
        Me._chkAllPayFreq_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkAllPayFreq_0.Size = New System.Drawing.Size(97, 33)
        Me._chkAllPayFreq_0.TabIndex = 69
        Me._chkAllPayFreq_0.Text = "&Include All Pay Frequencies?"
        Me._chkAllPayFreq_0.UseVisualStyleBackColor = False
        '
        '_chkIncLeavers_0
        '
        Me._chkIncLeavers_0.BackColor = System.Drawing.SystemColors.Control
        Me._chkIncLeavers_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkIncLeavers_0.Enabled = False
        Me._chkIncLeavers_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkIncLeavers_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkIncLeavers.SetIndex(Me._chkIncLeavers_0, CType(0, Short))
        Me._chkIncLeavers_0.Location = New System.Drawing.Point(16, 160)
        Me._chkIncLeavers_0.Name = "_chkIncLeavers_0"
        Me._chkIncLeavers_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkIncLeavers_0.Size = New System.Drawing.Size(105, 17)
        Me._chkIncLeavers_0.TabIndex = 68
        Me._chkIncLeavers_0.Text = "Include &Leavers?"
        Me._chkIncLeavers_0.UseVisualStyleBackColor = False
        '
        '_cmdPrinterSetup_0
        '
        Me._cmdPrinterSetup_0.BackColor = System.Drawing.SystemColors.Control
        Me._cmdPrinterSetup_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdPrinterSetup_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdPrinterSetup_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPrinterSetup.SetIndex(Me._cmdPrinterSetup_0, CType(0, Short))
        Me._cmdPrinterSetup_0.Location = New System.Drawing.Point(88, 11)
        Me._cmdPrinterSetup_0.Name = "_cmdPrinterSetup_0"
        Me._cmdPrinterSetup_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdPrinterSetup_0.Size = New System.Drawing.Size(73, 38)
        Me._cmdPrinterSetup_0.TabIndex = 32
        Me._cmdPrinterSetup_0.Text = "Printer Setup"
        Me._cmdPrinterSetup_0.UseVisualStyleBackColor = False
        '
        '_cmdPrint_0
        '
        Me._cmdPrint_0.BackColor = System.Drawing.SystemColors.Control
        Me._cmdPrint_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdPrint_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdPrint_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPrint.SetIndex(Me._cmdPrint_0, CType(0, Short))
        Me._cmdPrint_0.Location = New System.Drawing.Point(8, 56)
        Me._cmdPrint_0.Name = "_cmdPrint_0"
        Me._cmdPrint_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdPrint_0.Size = New System.Drawing.Size(73, 25)
        Me._cmdPrint_0.TabIndex = 33
        Me._cmdPrint_0.Text = "Print"
        Me._cmdPrint_0.UseVisualStyleBackColor = False
        '
        '_cmdPrinterAlignment_0
        '
        Me._cmdPrinterAlignment_0.BackColor = System.Drawing.SystemColors.Control
        Me._cmdPrinterAlignment_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdPrinterAlignment_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdPrinterAlignment_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPrinterAlignment.SetIndex(Me._cmdPrinterAlignment_0, CType(0, Short))
        Me._cmdPrinterAlignment_0.Location = New System.Drawing.Point(88, 88)
        Me._cmdPrinterAlignment_0.Name = "_cmdPrinterAlignment_0"
        Me._cmdPrinterAlignment_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdPrinterAlignment_0.Size = New System.Drawing.Size(73, 25)
        Me._cmdPrinterAlignment_0.TabIndex = 36
        Me._cmdPrinterAlignment_0.Text = "Align Printer "
        Me._cmdPrinterAlignment_0.UseVisualStyleBackColor = False
        '
        '_cmdTestPrint_0
        '
        Me._cmdTestPrint_0.BackColor = System.Drawing.SystemColors.Control
        Me._cmdTestPrint_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdTestPrint_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdTestPrint_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTestPrint.SetIndex(Me._cmdTestPrint_0, CType(0, Short))
        Me._cmdTestPrint_0.Location = New System.Drawing.Point(88, 56)
        Me._cmdTestPrint_0.Name = "_cmdTestPrint_0"
        Me._cmdTestPrint_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdTestPrint_0.Size = New System.Drawing.Size(73, 25)
        Me._cmdTestPrint_0.TabIndex = 34
        Me._cmdTestPrint_0.Text = "Test Print"
        Me._cmdTestPrint_0.UseVisualStyleBackColor = False
        '
        '_cmdPrintPreview_0
        '
        Me._cmdPrintPreview_0.BackColor = System.Drawing.SystemColors.Control
        Me._cmdPrintPreview_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdPrintPreview_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdPrintPreview_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPrintPreview.SetIndex(Me._cmdPrintPreview_0, CType(0, Short))
        Me._cmdPrintPreview_0.Location = New System.Drawing.Point(8, 11)
        Me._cmdPrintPreview_0.Name = "_cmdPrintPreview_0"
        Me._cmdPrintPreview_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdPrintPreview_0.Size = New System.Drawing.Size(73, 38)
        Me._cmdPrintPreview_0.TabIndex = 31
        Me._cmdPrintPreview_0.Text = "Print Preview"
        Me._cmdPrintPreview_0.UseVisualStyleBackColor = False
        '
        '_cmdCancel_0
        '
        Me._cmdCancel_0.BackColor = System.Drawing.SystemColors.Control
        Me._cmdCancel_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdCancel_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdCancel_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.SetIndex(Me._cmdCancel_0, CType(0, Short))
        Me._cmdCancel_0.Location = New System.Drawing.Point(8, 88)
        Me._cmdCancel_0.Name = "_cmdCancel_0"
        Me._cmdCancel_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdCancel_0.Size = New System.Drawing.Size(73, 25)
        Me._cmdCancel_0.TabIndex = 35
        Me._cmdCancel_0.Text = "Cancel"
        Me._cmdCancel_0.UseVisualStyleBackColor = False
        '
        'lblFirstChequeNumber
        '
        Me.lblFirstChequeNumber.BackColor = System.Drawing.SystemColors.Control
        Me.lblFirstChequeNumber.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFirstChequeNumber.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFirstChequeNumber.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFirstChequeNumber.Location = New System.Drawing.Point(360, 256)
        Me.lblFirstChequeNumber.Name = "lblFirstChequeNumber"
        Me.lblFirstChequeNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFirstChequeNumber.Size = New System.Drawing.Size(89, 17)
        Me.lblFirstChequeNumber.TabIndex = 114
        Me.lblFirstChequeNumber.Text = "First Cheque No."
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.Visible = False
        '
        'fraPayslipOptions
        '
        Me.fraPayslipOptions.BackColor = System.Drawing.SystemColors.Control
        Me.fraPayslipOptions.Controls.Add(Me.txtStaffNumber)
        Me.fraPayslipOptions.Controls.Add(Me.txtPayslipMsg)
        Me.fraPayslipOptions.Controls.Add(Me.optPayslip)
        Me.fraPayslipOptions.Controls.Add(Me.optAudit)
        Me.fraPayslipOptions.Controls.Add(Me.txtCoName)
        Me.fraPayslipOptions.Controls.Add(Me.txtEmpName)
        Me.fraPayslipOptions.Controls.Add(Me._txtNINo_0)
        Me.fraPayslipOptions.Controls.Add(Me._txtNINo_1)
        Me.fraPayslipOptions.Controls.Add(Me._txtNINo_2)
        Me.fraPayslipOptions.Controls.Add(Me._txtNINo_3)
        Me.fraPayslipOptions.Controls.Add(Me._txtNINo_4)
        Me.fraPayslipOptions.Controls.Add(Me._lblAuditPayslip_4)
        Me.fraPayslipOptions.Controls.Add(Me._lblAuditPayslip_0)
        Me.fraPayslipOptions.Controls.Add(Me._lblAuditPayslip_1)
        Me.fraPayslipOptions.Controls.Add(Me._lblAuditPayslip_2)
        Me.fraPayslipOptions.Controls.Add(Me._lblAuditPayslip_3)
        Me.fraPayslipOptions.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraPayslipOptions.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraPayslipOptions.Location = New System.Drawing.Point(0, 0)
        Me.fraPayslipOptions.Name = "fraPayslipOptions"
        Me.fraPayslipOptions.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPayslipOptions.Size = New System.Drawing.Size(345, 185)
        Me.fraPayslipOptions.TabIndex = 109
        Me.fraPayslipOptions.TabStop = False
        Me.fraPayslipOptions.Text = "Audit Report/Payslip Options"
        '
        'txtStaffNumber
        '
        Me.txtStaffNumber.AcceptsReturn = True
        Me.txtStaffNumber.BackColor = System.Drawing.SystemColors.Window
        Me.txtStaffNumber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtStaffNumber.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStaffNumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtStaffNumber.Location = New System.Drawing.Point(104, 112)
        Me.txtStaffNumber.MaxLength = 50
        Me.txtStaffNumber.Name = "txtStaffNumber"
        Me.txtStaffNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtStaffNumber.Size = New System.Drawing.Size(225, 20)
        Me.txtStaffNumber.TabIndex = 42
        Me.txtStaffNumber.TabStop = False
        '
        'txtPayslipMsg
        '
        Me.txtPayslipMsg.AcceptsReturn = True
        Me.txtPayslipMsg.BackColor = System.Drawing.SystemColors.Window
        Me.txtPayslipMsg.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPayslipMsg.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPayslipMsg.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPayslipMsg.Location = New System.Drawing.Point(8, 64)
        Me.txtPayslipMsg.MaxLength = 50
        Me.txtPayslipMsg.Name = "txtPayslipMsg"
        Me.txtPayslipMsg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPayslipMsg.Size = New System.Drawing.Size(321, 20)
        Me.txtPayslipMsg.TabIndex = 40
        '
        'optPayslip
        '
        Me.optPayslip.BackColor = System.Drawing.SystemColors.Control
        Me.optPayslip.Cursor = System.Windows.Forms.Cursors.Default
        Me.optPayslip.Enabled = False
        Me.optPayslip.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPayslip.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optPayslip.Location = New System.Drawing.Point(8, 24)
        Me.optPayslip.Name = "optPayslip"
        Me.optPayslip.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optPayslip.Size = New System.Drawing.Size(100, 17)
        Me.optPayslip.TabIndex = 39
        Me.optPayslip.TabStop = True
        Me.optPayslip.Text = "Payslip   OR"
        Me.optPayslip.UseVisualStyleBackColor = False
        '
        'optAudit
        '
        Me.optAudit.BackColor = System.Drawing.SystemColors.Control
        Me.optAudit.Cursor = System.Windows.Forms.Cursors.Default
        Me.optAudit.Enabled = False
        Me.optAudit.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optAudit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optAudit.Location = New System.Drawing.Point(96, 24)
        Me.optAudit.Name = "optAudit"
        Me.optAudit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optAudit.Size = New System.Drawing.Size(81, 17)
        Me.optAudit.TabIndex = 49
        Me.optAudit.TabStop = True
        Me.optAudit.Text = "Audit Report"
        Me.optAudit.UseVisualStyleBackColor = False
        '
        'txtCoName
        '
        Me.txtCoName.AcceptsReturn = True
        Me.txtCoName.BackColor = System.Drawing.SystemColors.Window
        Me.txtCoName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCoName.Enabled = False
        Me.txtCoName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCoName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCoName.Location = New System.Drawing.Point(104, 88)
        Me.txtCoName.MaxLength = 50
        Me.txtCoName.Name = "txtCoName"
        Me.txtCoName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCoName.Size = New System.Drawing.Size(225, 20)
        Me.txtCoName.TabIndex = 41
        Me.txtCoName.TabStop = False
        '
        'txtEmpName
        '
        Me.txtEmpName.AcceptsReturn = True
        Me.txtEmpName.BackColor = System.Drawing.SystemColors.Window
        Me.txtEmpName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtEmpName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmpName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEmpName.Location = New System.Drawing.Point(104, 136)
        Me.txtEmpName.MaxLength = 50
        Me.txtEmpName.Name = "txtEmpName"
        Me.txtEmpName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEmpName.Size = New System.Drawing.Size(225, 20)
        Me.txtEmpName.TabIndex = 43
        Me.txtEmpName.TabStop = False
        '
        '_txtNINo_0
        '
        Me._txtNINo_0.AcceptsReturn = True
        Me._txtNINo_0.BackColor = System.Drawing.SystemColors.Window
        Me._txtNINo_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtNINo_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtNINo_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtNINo_0.Location = New System.Drawing.Point(104, 160)
        Me._txtNINo_0.MaxLength = 2
        Me._txtNINo_0.Name = "_txtNINo_0"
        Me._txtNINo_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtNINo_0.Size = New System.Drawing.Size(29, 20)
        Me._txtNINo_0.TabIndex = 44
        Me._txtNINo_0.TabStop = False
        '
        '_txtNINo_1
        '
        Me._txtNINo_1.AcceptsReturn = True
        Me._txtNINo_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtNINo_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtNINo_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtNINo_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtNINo_1.Location = New System.Drawing.Point(136, 160)
        Me._txtNINo_1.MaxLength = 2
        Me._txtNINo_1.Name = "_txtNINo_1"
        Me._txtNINo_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtNINo_1.Size = New System.Drawing.Size(29, 20)
        Me._txtNINo_1.TabIndex = 45
        Me._txtNINo_1.TabStop = False
        '
        '_txtNINo_2
        '
        Me._txtNINo_2.AcceptsReturn = True
        Me._txtNINo_2.BackColor = System.Drawing.SystemColors.Window
        Me._txtNINo_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtNINo_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtNINo_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtNINo_2.Location = New System.Drawing.Point(168, 160)
        Me._txtNINo_2.MaxLength = 2
        Me._txtNINo_2.Name = "_txtNINo_2"
        Me._txtNINo_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtNINo_2.Size = New System.Drawing.Size(29, 20)
        Me._txtNINo_2.TabIndex = 46
        Me._txtNINo_2.TabStop = False
        '
        '_txtNINo_3
        '
        Me._txtNINo_3.AcceptsReturn = True
        Me._txtNINo_3.BackColor = System.Drawing.SystemColors.Window
        Me._txtNINo_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtNINo_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtNINo_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtNINo_3.Location = New System.Drawing.Point(200, 160)
        Me._txtNINo_3.MaxLength = 2
        Me._txtNINo_3.Name = "_txtNINo_3"
        Me._txtNINo_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtNINo_3.Size = New System.Drawing.Size(29, 20)
        Me._txtNINo_3.TabIndex = 47
        Me._txtNINo_3.TabStop = False
        '
        '_txtNINo_4
        '
        Me._txtNINo_4.AcceptsReturn = True
        Me._txtNINo_4.BackColor = System.Drawing.SystemColors.Window
        Me._txtNINo_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtNINo_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtNINo_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtNINo_4.Location = New System.Drawing.Point(232, 160)
        Me._txtNINo_4.MaxLength = 1
        Me._txtNINo_4.Name = "_txtNINo_4"
        Me._txtNINo_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtNINo_4.Size = New System.Drawing.Size(17, 20)
        Me._txtNINo_4.TabIndex = 48
        Me._txtNINo_4.TabStop = False
        '
        '_lblAuditPayslip_4
        '
        Me._lblAuditPayslip_4.BackColor = System.Drawing.SystemColors.Control
        Me._lblAuditPayslip_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblAuditPayslip_4.Enabled = False
        Me._lblAuditPayslip_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblAuditPayslip_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblAuditPayslip_4.Location = New System.Drawing.Point(16, 112)
        Me._lblAuditPayslip_4.Name = "_lblAuditPayslip_4"
        Me._lblAuditPayslip_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblAuditPayslip_4.Size = New System.Drawing.Size(89, 17)
        Me._lblAuditPayslip_4.TabIndex = 112
        Me._lblAuditPayslip_4.Text = "Staff Number"
        '
        '_lblAuditPayslip_0
        '
        Me._lblAuditPayslip_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblAuditPayslip_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblAuditPayslip_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblAuditPayslip_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblAuditPayslip_0.Location = New System.Drawing.Point(8, 48)
        Me._lblAuditPayslip_0.Name = "_lblAuditPayslip_0"
        Me._lblAuditPayslip_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblAuditPayslip_0.Size = New System.Drawing.Size(129, 17)
        Me._lblAuditPayslip_0.TabIndex = 53
        Me._lblAuditPayslip_0.Text = "Payslip Message"
        '
        '_lblAuditPayslip_1
        '
        Me._lblAuditPayslip_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblAuditPayslip_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblAuditPayslip_1.Enabled = False
        Me._lblAuditPayslip_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblAuditPayslip_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblAuditPayslip_1.Location = New System.Drawing.Point(16, 88)
        Me._lblAuditPayslip_1.Name = "_lblAuditPayslip_1"
        Me._lblAuditPayslip_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblAuditPayslip_1.Size = New System.Drawing.Size(89, 17)
        Me._lblAuditPayslip_1.TabIndex = 52
        Me._lblAuditPayslip_1.Text = "Company Name"
        '
        '_lblAuditPayslip_2
        '
        Me._lblAuditPayslip_2.BackColor = System.Drawing.SystemColors.Control
        Me._lblAuditPayslip_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblAuditPayslip_2.Enabled = False
        Me._lblAuditPayslip_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblAuditPayslip_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblAuditPayslip_2.Location = New System.Drawing.Point(16, 136)
        Me._lblAuditPayslip_2.Name = "_lblAuditPayslip_2"
        Me._lblAuditPayslip_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblAuditPayslip_2.Size = New System.Drawing.Size(89, 17)
        Me._lblAuditPayslip_2.TabIndex = 51
        Me._lblAuditPayslip_2.Text = "Employee Name"
        '
        '_lblAuditPayslip_3
        '
        Me._lblAuditPayslip_3.BackColor = System.Drawing.SystemColors.Control
        Me._lblAuditPayslip_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblAuditPayslip_3.Enabled = False
        Me._lblAuditPayslip_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblAuditPayslip_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblAuditPayslip_3.Location = New System.Drawing.Point(16, 160)
        Me._lblAuditPayslip_3.Name = "_lblAuditPayslip_3"
        Me._lblAuditPayslip_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblAuditPayslip_3.Size = New System.Drawing.Size(81, 17)
        Me._lblAuditPayslip_3.TabIndex = 50
        Me._lblAuditPayslip_3.Text = "Nat.Ins. No."
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'txtP45Msg3
        '
        Me.txtP45Msg3.BackColor = System.Drawing.SystemColors.Control
        Me.txtP45Msg3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtP45Msg3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtP45Msg3.ForeColor = System.Drawing.Color.Red
        Me.txtP45Msg3.Location = New System.Drawing.Point(308, 455)
        Me.txtP45Msg3.Multiline = True
        Me.txtP45Msg3.Name = "txtP45Msg3"
        Me.txtP45Msg3.Size = New System.Drawing.Size(364, 40)
        Me.txtP45Msg3.TabIndex = 137
        Me.txtP45Msg3.Text = "You are, unless you have exemptions, required to file P45's on-line to HMRC from " & _
            "5th April 2011."
        '
        'txtP45Msg4
        '
        Me.txtP45Msg4.BackColor = System.Drawing.SystemColors.Control
        Me.txtP45Msg4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtP45Msg4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtP45Msg4.ForeColor = System.Drawing.Color.Red
        Me.txtP45Msg4.Location = New System.Drawing.Point(305, 491)
        Me.txtP45Msg4.Multiline = True
        Me.txtP45Msg4.Name = "txtP45Msg4"
        Me.txtP45Msg4.Size = New System.Drawing.Size(364, 55)
        Me.txtP45Msg4.TabIndex = 138
        Me.txtP45Msg4.Text = "You must not send HMRC a paper copy of the form, even as a duplicate or in advanc" & _
            "e of filing online or you will be charged a penalty"
        '
        'fraEmailMessage
        '
        Me.fraEmailMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fraEmailMessage.Controls.Add(Me.cmdAddEmailMessage)
        Me.fraEmailMessage.Controls.Add(Me.cboEmailMessage)
        Me.fraEmailMessage.Location = New System.Drawing.Point(10, 491)
        Me.fraEmailMessage.Name = "fraEmailMessage"
        Me.fraEmailMessage.Size = New System.Drawing.Size(839, 54)
        Me.fraEmailMessage.TabIndex = 143
        Me.fraEmailMessage.TabStop = False
        Me.fraEmailMessage.Text = "Email Message"
        Me.fraEmailMessage.Visible = False
        '
        'cmdAddEmailMessage
        '
        Me.cmdAddEmailMessage.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAddEmailMessage.Location = New System.Drawing.Point(749, 18)
        Me.cmdAddEmailMessage.Name = "cmdAddEmailMessage"
        Me.cmdAddEmailMessage.Size = New System.Drawing.Size(75, 23)
        Me.cmdAddEmailMessage.TabIndex = 141
        Me.cmdAddEmailMessage.Text = "&Add / Edit"
        Me.cmdAddEmailMessage.UseVisualStyleBackColor = True
        '
        'cboEmailMessage
        '
        Me.cboEmailMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboEmailMessage.FormattingEnabled = True
        Me.cboEmailMessage.Location = New System.Drawing.Point(9, 19)
        Me.cboEmailMessage.Name = "cboEmailMessage"
        Me.cboEmailMessage.Size = New System.Drawing.Size(733, 22)
        Me.cboEmailMessage.TabIndex = 140
        '
        'frmSelection
        '
        Me.AcceptButton = Me._cmdPrint_0
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(858, 551)
        Me.Controls.Add(Me.fraEmailMessage)
        Me.Controls.Add(Me.txtP45Msg4)
        Me.Controls.Add(Me.txtP45Msg3)
        Me.Controls.Add(Me.fraPayslipOptions)
        Me.Controls.Add(Me.fraCTtaxcode)
        Me.Controls.Add(Me.fraCompany)
        Me.Controls.Add(Me.fraReportControls)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(187, 256)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = Me.mstr_MODULE_NAME
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Selection Criteria for "
        Me.fraTaxPeriods.ResumeLayout(False)
        Me.fraCTtaxcode.ResumeLayout(False)
        Me.fraCompany.ResumeLayout(False)
        Me.fraCompanySel.ResumeLayout(False)
        Me.fraReportControls.ResumeLayout(False)
        Me.fraReportControls.PerformLayout()
        Me._fraControls_1.ResumeLayout(False)
        Me._fraControls_1.PerformLayout()
        Me.grpFileLocation.ResumeLayout(False)
        Me.fraCoEmp.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.grpP45Part1Global.ResumeLayout(False)
        Me.fraDivDeptLoc.ResumeLayout(False)
        Me.fraNiCode.ResumeLayout(False)
        Me.fraPayLimit.ResumeLayout(False)
        Me.fraPayLimit.PerformLayout()
        Me.fraPayException.ResumeLayout(False)
        Me.fraPayException.PerformLayout()
        Me.fraStatus.ResumeLayout(False)
        Me.fraJoinDate.ResumeLayout(False)
        Me.fraJoinDate.PerformLayout()
        Me.fraSelectionDate.ResumeLayout(False)
        Me.fraSelectionDate.PerformLayout()
        Me.fraselection.ResumeLayout(False)
        Me.fraPayFrequency.ResumeLayout(False)
        Me.fraFontSize.ResumeLayout(False)
        Me._fraControls_0.ResumeLayout(False)
        Me._fraControls_0.PerformLayout()
        Me.grpRTI.ResumeLayout(False)
        Me.grpRTI.PerformLayout()
        Me.grpP45Part1.ResumeLayout(False)
        Me.fraAverageHours.ResumeLayout(False)
        CType(Me.chkAllPayFreq, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkExcludeEmails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkExport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIncLeavers, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkSuperceded, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkSuppressEmp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdCancel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdPrint, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdPrintPreview, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdPrinterAlignment, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdPrinterSetup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdTestPrint, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fraControls, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblAuditPayslip, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblGroupBylvl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblTaxPeriod, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optAverageHours, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optCTCode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optCalcType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optPayFrequency, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optStatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNINo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraPayslipOptions.ResumeLayout(False)
        Me.fraPayslipOptions.PerformLayout()
        Me.fraEmailMessage.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region

End Class
