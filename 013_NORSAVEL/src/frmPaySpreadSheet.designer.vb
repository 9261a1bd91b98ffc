Partial Class frmPaySpreadsheet
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		'Required by the Windows Form Designer
		components = New System.ComponentModel.Container
		ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.fraTaxPeriods = New System.Windows.Forms.GroupBox()
		Me.cboEnd = New System.Windows.Forms.ComboBox()
		Me.cboStart = New System.Windows.Forms.ComboBox()
		Me._lblTaxPeriod_1 = New System.Windows.Forms.Label()
		Me._lblTaxPeriod_0 = New System.Windows.Forms.Label()
		Me.cmdCancel = New System.Windows.Forms.Button
		Me.cmdCreateFile = New System.Windows.Forms.Button
		Me.cmdSelectAll = New System.Windows.Forms.Button
		Me.cmdInverseSelection = New System.Windows.Forms.Button
		Me.cmdDeselectAll = New System.Windows.Forms.Button
		Me.fraSections = New System.Windows.Forms.GroupBox()
		Me.cboSection = New System.Windows.Forms.ComboBox()
		Me.txtDescription = New System.Windows.Forms.TextBox()
		Me._lblFormLabel_11 = New System.Windows.Forms.Label()
		Me.fraSelectionDate = New System.Windows.Forms.GroupBox()
		Me.mecSelectionDate = New System.Windows.Forms.MaskedTextBox()
		Me.Frame2 = New System.Windows.Forms.GroupBox()
		Me._chkOneSpreadsheet_0 = New System.Windows.Forms.CheckBox()
		Me._chkAllPayFreq_0 = New System.Windows.Forms.CheckBox()
		Me._chkIncLeavers_0 = New System.Windows.Forms.CheckBox()
		Me._chkSuperceded_0 = New System.Windows.Forms.CheckBox()
		Me.fraPayFrequency = New System.Windows.Forms.GroupBox()
		Me._optPayFrequency_1 = New System.Windows.Forms.RadioButton()
		Me._optPayFrequency_2 = New System.Windows.Forms.RadioButton()
		Me._optPayFrequency_3 = New System.Windows.Forms.RadioButton()
		Me._optPayFrequency_4 = New System.Windows.Forms.RadioButton()
		Me.Frame1 = New System.Windows.Forms.GroupBox()
		Me.cmdSearch = New System.Windows.Forms.Button
		Me.lblDestination = New System.Windows.Forms.Label
		Me.prgPay = New System.Windows.Forms.ProgressBar()
		Me.chkAllPayFreq = New Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray(components)
		Me.chkIncLeavers = New Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray(components)
		Me.chkOneSpreadsheet = New Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray(components)
		Me.chkSuperceded = New Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray(components)
		Me.lblFormLabel = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(components)
		Me.lblTaxPeriod = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(components)
		Me.optPayFrequency = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(components)
		Me.fraCompany = New System.Windows.Forms.GroupBox()
		Me.lstCompany = New System.Windows.Forms.ListBox()
		Me.Label1 = New System.Windows.Forms.Label
		Me.GroupBox1 = New System.Windows.Forms.GroupBox()
		Me.lblInfo = New System.Windows.Forms.Label()
		Me.chkIncludeHours = New System.Windows.Forms.CheckBox
		Me.fraTaxPeriods.SuspendLayout()
		Me.fraSections.SuspendLayout()
		Me.fraSelectionDate.SuspendLayout()
		Me.Frame2.SuspendLayout()
		Me.fraPayFrequency.SuspendLayout()
		Me.Frame1.SuspendLayout()
		CType(Me.chkAllPayFreq, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.chkIncLeavers, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.chkOneSpreadsheet, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.chkSuperceded, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lblFormLabel, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lblTaxPeriod, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.optPayFrequency, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.fraCompany.SuspendLayout()
		Me.GroupBox1.SuspendLayout()
		Me.SuspendLayout()
		'
		'fraTaxPeriods
		'
		Me.fraTaxPeriods.BackColor = System.Drawing.SystemColors.Control
		Me.fraTaxPeriods.Controls.Add(Me.cboEnd)
		Me.fraTaxPeriods.Controls.Add(Me.cboStart)
		Me.fraTaxPeriods.Controls.Add(Me._lblTaxPeriod_1)
		Me.fraTaxPeriods.Controls.Add(Me._lblTaxPeriod_0)
		Me.fraTaxPeriods.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraTaxPeriods.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraTaxPeriods.Location = New System.Drawing.Point(135, 30)
		Me.fraTaxPeriods.Name = "fraTaxPeriods"
		Me.fraTaxPeriods.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraTaxPeriods.Size = New System.Drawing.Size(97, 179)
		Me.fraTaxPeriods.TabIndex = 19
		Me.fraTaxPeriods.TabStop = False
		Me.fraTaxPeriods.Text = "Pay Periods"
		Me.ToolTip1.SetToolTip(Me.fraTaxPeriods, "Range of tax periods to be included")
		'
		'cboEnd
		'
		Me.cboEnd.BackColor = System.Drawing.SystemColors.Window
		Me.cboEnd.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboEnd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboEnd.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboEnd.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboEnd.Location = New System.Drawing.Point(48, 101)
		Me.cboEnd.Name = "cboEnd"
		Me.cboEnd.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboEnd.Size = New System.Drawing.Size(42, 22)
		Me.cboEnd.TabIndex = 6
		'
		'cboStart
		'
		Me.cboStart.BackColor = System.Drawing.SystemColors.Window
		Me.cboStart.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboStart.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboStart.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboStart.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboStart.Location = New System.Drawing.Point(48, 61)
		Me.cboStart.Name = "cboStart"
		Me.cboStart.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboStart.Size = New System.Drawing.Size(42, 22)
		Me.cboStart.TabIndex = 5
		'
		'_lblTaxPeriod_1
		'
		Me._lblTaxPeriod_1.BackColor = System.Drawing.SystemColors.Control
		Me._lblTaxPeriod_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblTaxPeriod_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblTaxPeriod_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTaxPeriod.SetIndex(Me._lblTaxPeriod_1, CType(1, Short))
		Me._lblTaxPeriod_1.Location = New System.Drawing.Point(8, 101)
		Me._lblTaxPeriod_1.Name = "_lblTaxPeriod_1"
		Me._lblTaxPeriod_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblTaxPeriod_1.Size = New System.Drawing.Size(33, 17)
		Me._lblTaxPeriod_1.TabIndex = 21
		Me._lblTaxPeriod_1.Text = "End"
		'
		'_lblTaxPeriod_0
		'
		Me._lblTaxPeriod_0.BackColor = System.Drawing.SystemColors.Control
		Me._lblTaxPeriod_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblTaxPeriod_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblTaxPeriod_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTaxPeriod.SetIndex(Me._lblTaxPeriod_0, CType(0, Short))
		Me._lblTaxPeriod_0.Location = New System.Drawing.Point(8, 61)
		Me._lblTaxPeriod_0.Name = "_lblTaxPeriod_0"
		Me._lblTaxPeriod_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblTaxPeriod_0.Size = New System.Drawing.Size(33, 17)
		Me._lblTaxPeriod_0.TabIndex = 20
		Me._lblTaxPeriod_0.Text = "Start"
		'
		'cmdCancel
		'
		Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.Location = New System.Drawing.Point(335, 349)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancel.Size = New System.Drawing.Size(65, 38)
		Me.cmdCancel.TabIndex = 15
		Me.cmdCancel.Text = "&Cancel"
		Me.ToolTip1.SetToolTip(Me.cmdCancel, "Click to exit")
		Me.cmdCancel.UseVisualStyleBackColor = False
		'
		'cmdCreateFile
		'
		Me.cmdCreateFile.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCreateFile.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCreateFile.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdCreateFile.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCreateFile.Location = New System.Drawing.Point(264, 349)
		Me.cmdCreateFile.Name = "cmdCreateFile"
		Me.cmdCreateFile.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCreateFile.Size = New System.Drawing.Size(65, 38)
		Me.cmdCreateFile.TabIndex = 14
		Me.cmdCreateFile.Text = "C&reate File"
		Me.ToolTip1.SetToolTip(Me.cmdCreateFile, "Click to Create Pay Spreadsheet")
		Me.cmdCreateFile.UseVisualStyleBackColor = False
		'
		'cmdSelectAll
		'
		Me.cmdSelectAll.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSelectAll.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdSelectAll.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdSelectAll.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSelectAll.Location = New System.Drawing.Point(57, 423)
		Me.cmdSelectAll.Name = "cmdSelectAll"
		Me.cmdSelectAll.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdSelectAll.Size = New System.Drawing.Size(73, 41)
		Me.cmdSelectAll.TabIndex = 8
		Me.cmdSelectAll.Text = "&SelectAll"
		Me.ToolTip1.SetToolTip(Me.cmdSelectAll, "Select all companies")
		Me.cmdSelectAll.UseVisualStyleBackColor = False
		'
		'cmdInverseSelection
		'
		Me.cmdInverseSelection.BackColor = System.Drawing.SystemColors.Control
		Me.cmdInverseSelection.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdInverseSelection.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdInverseSelection.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdInverseSelection.Location = New System.Drawing.Point(217, 423)
		Me.cmdInverseSelection.Name = "cmdInverseSelection"
		Me.cmdInverseSelection.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdInverseSelection.Size = New System.Drawing.Size(73, 41)
		Me.cmdInverseSelection.TabIndex = 7
		Me.cmdInverseSelection.Text = "&Inverse Selection"
		Me.ToolTip1.SetToolTip(Me.cmdInverseSelection, "Invert your selection")
		Me.cmdInverseSelection.UseVisualStyleBackColor = False
		'
		'cmdDeselectAll
		'
		Me.cmdDeselectAll.BackColor = System.Drawing.SystemColors.Control
		Me.cmdDeselectAll.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdDeselectAll.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdDeselectAll.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdDeselectAll.Location = New System.Drawing.Point(137, 423)
		Me.cmdDeselectAll.Name = "cmdDeselectAll"
		Me.cmdDeselectAll.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdDeselectAll.Size = New System.Drawing.Size(73, 41)
		Me.cmdDeselectAll.TabIndex = 6
		Me.cmdDeselectAll.Text = "&Deselect All"
		Me.ToolTip1.SetToolTip(Me.cmdDeselectAll, "Deselect all companies")
		Me.cmdDeselectAll.UseVisualStyleBackColor = False
		'
		'fraSections
		'
		Me.fraSections.BackColor = System.Drawing.SystemColors.Control
		Me.fraSections.Controls.Add(Me.cboSection)
		Me.fraSections.Controls.Add(Me.txtDescription)
		Me.fraSections.Controls.Add(Me._lblFormLabel_11)
		Me.fraSections.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraSections.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraSections.Location = New System.Drawing.Point(6, 364)
		Me.fraSections.Name = "fraSections"
		Me.fraSections.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraSections.Size = New System.Drawing.Size(357, 49)
		Me.fraSections.TabIndex = 25
		Me.fraSections.TabStop = False
		Me.fraSections.Text = "Section"
		'
		'cboSection
		'
		Me.cboSection.BackColor = System.Drawing.SystemColors.Window
		Me.cboSection.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboSection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboSection.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboSection.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboSection.Location = New System.Drawing.Point(8, 16)
		Me.cboSection.Name = "cboSection"
		Me.cboSection.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboSection.Size = New System.Drawing.Size(97, 22)
		Me.cboSection.TabIndex = 11
		'
		'txtDescription
		'
		Me.txtDescription.AcceptsReturn = True
		Me.txtDescription.BackColor = System.Drawing.SystemColors.Window
		Me.txtDescription.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtDescription.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtDescription.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtDescription.Location = New System.Drawing.Point(136, 16)
		Me.txtDescription.MaxLength = 35
		Me.txtDescription.Name = "txtDescription"
		Me.txtDescription.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtDescription.Size = New System.Drawing.Size(177, 20)
		Me.txtDescription.TabIndex = 12
		'
		'_lblFormLabel_11
		'
		Me._lblFormLabel_11.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_11.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_11.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_11, CType(11, Short))
		Me._lblFormLabel_11.Location = New System.Drawing.Point(128, 0)
		Me._lblFormLabel_11.Name = "_lblFormLabel_11"
		Me._lblFormLabel_11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_11.Size = New System.Drawing.Size(76, 17)
		Me._lblFormLabel_11.TabIndex = 26
		Me._lblFormLabel_11.Text = "  Description"
		'
		'fraSelectionDate
		'
		Me.fraSelectionDate.BackColor = System.Drawing.SystemColors.Control
		Me.fraSelectionDate.Controls.Add(Me.mecSelectionDate)
		Me.fraSelectionDate.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraSelectionDate.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraSelectionDate.Location = New System.Drawing.Point(135, 30)
		Me.fraSelectionDate.Name = "fraSelectionDate"
		Me.fraSelectionDate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraSelectionDate.Size = New System.Drawing.Size(97, 49)
		Me.fraSelectionDate.TabIndex = 24
		Me.fraSelectionDate.TabStop = False
		Me.fraSelectionDate.Text = "Date Selection"
		'
		'mecSelectionDate
		'
		Me.mecSelectionDate.AllowPromptAsInput = False
		Me.mecSelectionDate.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mecSelectionDate.Location = New System.Drawing.Point(11, 21)
		Me.mecSelectionDate.Mask = "##/##/####"
		Me.mecSelectionDate.Name = "mecSelectionDate"
		Me.mecSelectionDate.Size = New System.Drawing.Size(70, 20)
		Me.mecSelectionDate.TabIndex = 4
		'
		'Frame2
		'
		Me.Frame2.BackColor = System.Drawing.SystemColors.Control
		Me.Frame2.Controls.Add(Me.chkIncludeHours)
		Me.Frame2.Controls.Add(Me._chkOneSpreadsheet_0)
		Me.Frame2.Controls.Add(Me._chkAllPayFreq_0)
		Me.Frame2.Controls.Add(Me._chkIncLeavers_0)
		Me.Frame2.Controls.Add(Me._chkSuperceded_0)
		Me.Frame2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame2.Location = New System.Drawing.Point(235, 30)
		Me.Frame2.Name = "Frame2"
		Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame2.Size = New System.Drawing.Size(173, 179)
		Me.Frame2.TabIndex = 22
		Me.Frame2.TabStop = False
		'
		'_chkOneSpreadsheet_0
		'
		Me._chkOneSpreadsheet_0.BackColor = System.Drawing.SystemColors.Control
		Me._chkOneSpreadsheet_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkOneSpreadsheet_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._chkOneSpreadsheet_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkOneSpreadsheet.SetIndex(Me._chkOneSpreadsheet_0, CType(0, Short))
		Me._chkOneSpreadsheet_0.Location = New System.Drawing.Point(8, 104)
		Me._chkOneSpreadsheet_0.Name = "_chkOneSpreadsheet_0"
		Me._chkOneSpreadsheet_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkOneSpreadsheet_0.Size = New System.Drawing.Size(139, 33)
		Me._chkOneSpreadsheet_0.TabIndex = 10
		Me._chkOneSpreadsheet_0.Text = "All Companies in One Spreadsheet"
		Me._chkOneSpreadsheet_0.UseVisualStyleBackColor = False
		'
		'_chkAllPayFreq_0
		'
		Me._chkAllPayFreq_0.BackColor = System.Drawing.SystemColors.Control
		Me._chkAllPayFreq_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkAllPayFreq_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._chkAllPayFreq_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkAllPayFreq.SetIndex(Me._chkAllPayFreq_0, CType(0, Short))
		Me._chkAllPayFreq_0.Location = New System.Drawing.Point(8, 64)
		Me._chkAllPayFreq_0.Name = "_chkAllPayFreq_0"
		Me._chkAllPayFreq_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkAllPayFreq_0.Size = New System.Drawing.Size(129, 33)
		Me._chkAllPayFreq_0.TabIndex = 9
		Me._chkAllPayFreq_0.Text = "&Include All Pay Frequencies?"
		Me._chkAllPayFreq_0.UseVisualStyleBackColor = False
		'
		'_chkIncLeavers_0
		'
		Me._chkIncLeavers_0.BackColor = System.Drawing.SystemColors.Control
		Me._chkIncLeavers_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkIncLeavers_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._chkIncLeavers_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkIncLeavers.SetIndex(Me._chkIncLeavers_0, CType(0, Short))
		Me._chkIncLeavers_0.Location = New System.Drawing.Point(7, 40)
		Me._chkIncLeavers_0.Name = "_chkIncLeavers_0"
		Me._chkIncLeavers_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkIncLeavers_0.Size = New System.Drawing.Size(129, 25)
		Me._chkIncLeavers_0.TabIndex = 8
		Me._chkIncLeavers_0.Text = "Include Leavers"
		Me._chkIncLeavers_0.UseVisualStyleBackColor = False
		'
		'_chkSuperceded_0
		'
		Me._chkSuperceded_0.BackColor = System.Drawing.SystemColors.Control
		Me._chkSuperceded_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkSuperceded_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._chkSuperceded_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkSuperceded.SetIndex(Me._chkSuperceded_0, CType(0, Short))
		Me._chkSuperceded_0.Location = New System.Drawing.Point(8, 8)
		Me._chkSuperceded_0.Name = "_chkSuperceded_0"
		Me._chkSuperceded_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkSuperceded_0.Size = New System.Drawing.Size(129, 33)
		Me._chkSuperceded_0.TabIndex = 7
		Me._chkSuperceded_0.Text = "&Suppress Supercededs"
		Me._chkSuperceded_0.UseVisualStyleBackColor = False
		'
		'fraPayFrequency
		'
		Me.fraPayFrequency.BackColor = System.Drawing.SystemColors.Control
		Me.fraPayFrequency.Controls.Add(Me._optPayFrequency_1)
		Me.fraPayFrequency.Controls.Add(Me._optPayFrequency_2)
		Me.fraPayFrequency.Controls.Add(Me._optPayFrequency_3)
		Me.fraPayFrequency.Controls.Add(Me._optPayFrequency_4)
		Me.fraPayFrequency.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraPayFrequency.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraPayFrequency.Location = New System.Drawing.Point(15, 30)
		Me.fraPayFrequency.Name = "fraPayFrequency"
		Me.fraPayFrequency.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraPayFrequency.Size = New System.Drawing.Size(104, 179)
		Me.fraPayFrequency.TabIndex = 18
		Me.fraPayFrequency.TabStop = False
		Me.fraPayFrequency.Text = "Pay Frequency"
		'
		'_optPayFrequency_1
		'
		Me._optPayFrequency_1.BackColor = System.Drawing.SystemColors.Control
		Me._optPayFrequency_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._optPayFrequency_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optPayFrequency_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optPayFrequency.SetIndex(Me._optPayFrequency_1, CType(1, Short))
		Me._optPayFrequency_1.Location = New System.Drawing.Point(21, 39)
		Me._optPayFrequency_1.Name = "_optPayFrequency_1"
		Me._optPayFrequency_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optPayFrequency_1.Size = New System.Drawing.Size(65, 17)
		Me._optPayFrequency_1.TabIndex = 0
		Me._optPayFrequency_1.TabStop = True
		Me._optPayFrequency_1.Text = "Weekly"
		Me._optPayFrequency_1.UseVisualStyleBackColor = False
		'
		'_optPayFrequency_2
		'
		Me._optPayFrequency_2.BackColor = System.Drawing.SystemColors.Control
		Me._optPayFrequency_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._optPayFrequency_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optPayFrequency_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optPayFrequency.SetIndex(Me._optPayFrequency_2, CType(2, Short))
		Me._optPayFrequency_2.Location = New System.Drawing.Point(21, 71)
		Me._optPayFrequency_2.Name = "_optPayFrequency_2"
		Me._optPayFrequency_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optPayFrequency_2.Size = New System.Drawing.Size(73, 17)
		Me._optPayFrequency_2.TabIndex = 1
		Me._optPayFrequency_2.TabStop = True
		Me._optPayFrequency_2.Text = "2 Weekly"
		Me._optPayFrequency_2.UseVisualStyleBackColor = False
		'
		'_optPayFrequency_3
		'
		Me._optPayFrequency_3.BackColor = System.Drawing.SystemColors.Control
		Me._optPayFrequency_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._optPayFrequency_3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optPayFrequency_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optPayFrequency.SetIndex(Me._optPayFrequency_3, CType(3, Short))
		Me._optPayFrequency_3.Location = New System.Drawing.Point(21, 103)
		Me._optPayFrequency_3.Name = "_optPayFrequency_3"
		Me._optPayFrequency_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optPayFrequency_3.Size = New System.Drawing.Size(73, 17)
		Me._optPayFrequency_3.TabIndex = 2
		Me._optPayFrequency_3.TabStop = True
		Me._optPayFrequency_3.Text = "4 Weekly"
		Me._optPayFrequency_3.UseVisualStyleBackColor = False
		'
		'_optPayFrequency_4
		'
		Me._optPayFrequency_4.BackColor = System.Drawing.SystemColors.Control
		Me._optPayFrequency_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._optPayFrequency_4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optPayFrequency_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optPayFrequency.SetIndex(Me._optPayFrequency_4, CType(4, Short))
		Me._optPayFrequency_4.Location = New System.Drawing.Point(21, 135)
		Me._optPayFrequency_4.Name = "_optPayFrequency_4"
		Me._optPayFrequency_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optPayFrequency_4.Size = New System.Drawing.Size(65, 17)
		Me._optPayFrequency_4.TabIndex = 3
		Me._optPayFrequency_4.TabStop = True
		Me._optPayFrequency_4.Text = "Monthly"
		Me._optPayFrequency_4.UseVisualStyleBackColor = False
		'
		'Frame1
		'
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me.cmdSearch)
		Me.Frame1.Controls.Add(Me.lblDestination)
		Me.Frame1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(15, 241)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(393, 65)
		Me.Frame1.TabIndex = 17
		Me.Frame1.TabStop = False
		Me.Frame1.Text = "File Location"
		'
		'cmdSearch
		'
		Me.cmdSearch.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSearch.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdSearch.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdSearch.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSearch.Location = New System.Drawing.Point(343, 16)
		Me.cmdSearch.Name = "cmdSearch"
		Me.cmdSearch.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdSearch.Size = New System.Drawing.Size(36, 26)
		Me.cmdSearch.TabIndex = 13
		Me.cmdSearch.Text = "..."
		Me.cmdSearch.UseVisualStyleBackColor = False
		'
		'lblDestination
		'
		Me.lblDestination.BackColor = System.Drawing.SystemColors.Info
		Me.lblDestination.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblDestination.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblDestination.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblDestination.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDestination.Location = New System.Drawing.Point(8, 16)
		Me.lblDestination.Name = "lblDestination"
		Me.lblDestination.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblDestination.Size = New System.Drawing.Size(329, 36)
		Me.lblDestination.TabIndex = 16
		'
		'prgPay
		'
		Me.prgPay.Location = New System.Drawing.Point(15, 323)
		Me.prgPay.Name = "prgPay"
		Me.prgPay.Size = New System.Drawing.Size(393, 20)
		Me.prgPay.TabIndex = 23
		'
		'fraCompany
		'
		Me.fraCompany.BackColor = System.Drawing.SystemColors.Control
		Me.fraCompany.Controls.Add(Me.fraSections)
		Me.fraCompany.Controls.Add(Me.lstCompany)
		Me.fraCompany.Controls.Add(Me.cmdSelectAll)
		Me.fraCompany.Controls.Add(Me.cmdInverseSelection)
		Me.fraCompany.Controls.Add(Me.cmdDeselectAll)
		Me.fraCompany.Controls.Add(Me.Label1)
		Me.fraCompany.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraCompany.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraCompany.Location = New System.Drawing.Point(12, 12)
		Me.fraCompany.Name = "fraCompany"
		Me.fraCompany.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraCompany.Size = New System.Drawing.Size(369, 470)
		Me.fraCompany.TabIndex = 26
		Me.fraCompany.TabStop = False
		'
		'lstCompany
		'
		Me.lstCompany.BackColor = System.Drawing.SystemColors.Window
		Me.lstCompany.Cursor = System.Windows.Forms.Cursors.Default
		Me.lstCompany.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lstCompany.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lstCompany.ItemHeight = 14
		Me.lstCompany.Location = New System.Drawing.Point(16, 32)
		Me.lstCompany.Name = "lstCompany"
		Me.lstCompany.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lstCompany.Size = New System.Drawing.Size(329, 326)
		Me.lstCompany.TabIndex = 19
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(16, 16)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(89, 17)
		Me.Label1.TabIndex = 9
		Me.Label1.Text = "Company Name"
		'
		'GroupBox1
		'
		Me.GroupBox1.Controls.Add(Me.lblInfo)
		Me.GroupBox1.Controls.Add(Me.fraSelectionDate)
		Me.GroupBox1.Controls.Add(Me.Frame2)
		Me.GroupBox1.Controls.Add(Me.fraTaxPeriods)
		Me.GroupBox1.Controls.Add(Me.fraPayFrequency)
		Me.GroupBox1.Controls.Add(Me.Frame1)
		Me.GroupBox1.Controls.Add(Me.cmdCancel)
		Me.GroupBox1.Controls.Add(Me.cmdCreateFile)
		Me.GroupBox1.Controls.Add(Me.prgPay)
		Me.GroupBox1.Location = New System.Drawing.Point(387, 14)
		Me.GroupBox1.Name = "GroupBox1"
		Me.GroupBox1.Size = New System.Drawing.Size(438, 468)
		Me.GroupBox1.TabIndex = 27
		Me.GroupBox1.TabStop = False
		'
		'lblInfo
		'
		Me.lblInfo.AutoSize = True
		Me.lblInfo.Location = New System.Drawing.Point(101, 362)
		Me.lblInfo.Name = "lblInfo"
		Me.lblInfo.Size = New System.Drawing.Size(0, 14)
		Me.lblInfo.TabIndex = 25
		'
		'chkIncludeHours
		'
		Me.chkIncludeHours.BackColor = System.Drawing.SystemColors.Control
		Me.chkIncludeHours.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkIncludeHours.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkIncludeHours.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkIncludeHours.Location = New System.Drawing.Point(8, 140)
		Me.chkIncludeHours.Name = "chkIncludeHours"
		Me.chkIncludeHours.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkIncludeHours.Size = New System.Drawing.Size(139, 33)
		Me.chkIncludeHours.TabIndex = 11
		Me.chkIncludeHours.Text = "Include Hours on Pay Spreadsheet"
		Me.chkIncludeHours.UseVisualStyleBackColor = False
		'
		'frmPaySpreadsheet
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.cmdCancel
		Me.ClientSize = New System.Drawing.Size(851, 494)
		Me.Controls.Add(Me.fraCompany)
		Me.Controls.Add(Me.GroupBox1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.KeyPreview = True
		Me.Location = New System.Drawing.Point(4, 30)
		Me.Name = Me.mstr_MODULE_NAME
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Create Pay Spreadsheet"
		Me.fraTaxPeriods.ResumeLayout(False)
		Me.fraSections.ResumeLayout(False)
		Me.fraSections.PerformLayout()
		Me.fraSelectionDate.ResumeLayout(False)
		Me.fraSelectionDate.PerformLayout()
		Me.Frame2.ResumeLayout(False)
		Me.fraPayFrequency.ResumeLayout(False)
		Me.Frame1.ResumeLayout(False)
		CType(Me.chkAllPayFreq, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.chkIncLeavers, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.chkOneSpreadsheet, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.chkSuperceded, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblFormLabel, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblTaxPeriod, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.optPayFrequency, System.ComponentModel.ISupportInitialize).EndInit()
		Me.fraCompany.ResumeLayout(False)
		Me.GroupBox1.ResumeLayout(False)
		Me.GroupBox1.PerformLayout()
		Me.ResumeLayout(False)

	End Sub
#End Region 
End Class
