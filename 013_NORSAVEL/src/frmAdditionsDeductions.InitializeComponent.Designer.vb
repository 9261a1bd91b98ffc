Partial Class frmAdditionsDeductions
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.cmdClose = New System.Windows.Forms.Button
		Me.cmdDelete = New System.Windows.Forms.Button
		Me.cmdAddNew = New System.Windows.Forms.Button
		Me.cmdSave = New System.Windows.Forms.Button
		Me.cmdUndo = New System.Windows.Forms.Button
		Me.chkVar = New System.Windows.Forms.CheckBox
		Me.cboDepartment = New System.Windows.Forms.ComboBox
		Me.cboGLCodeAddition = New System.Windows.Forms.ComboBox
		Me.txtPayslipPriorityAddition = New System.Windows.Forms.TextBox
		Me.chkNIAddition = New System.Windows.Forms.CheckBox
		Me.chkTaxAddition = New System.Windows.Forms.CheckBox
		Me.chkPensionAddition = New System.Windows.Forms.CheckBox
		Me.chkGrossUpAddition = New System.Windows.Forms.CheckBox
		Me.txtRateHours = New System.Windows.Forms.TextBox
		Me.txtAddition = New System.Windows.Forms.TextBox
		Me.txtRateFactor = New System.Windows.Forms.TextBox
		Me.txtAdditionShortDesc = New System.Windows.Forms.TextBox
		Me.chkHolCreditAddition = New System.Windows.Forms.CheckBox
		Me.chkHolAddition = New System.Windows.Forms.CheckBox
		Me.chkCISDedn = New System.Windows.Forms.CheckBox
		Me.cboDedDepartment = New System.Windows.Forms.ComboBox
		Me.chkHolCreditDeduction = New System.Windows.Forms.CheckBox
		Me.chkHolDeduction = New System.Windows.Forms.CheckBox
		Me.chkBACSDeduction = New System.Windows.Forms.CheckBox
		Me.txtDeductionShortDesc = New System.Windows.Forms.TextBox
		Me.txtDeduction = New System.Windows.Forms.TextBox
		Me.chkNIDeduction = New System.Windows.Forms.CheckBox
		Me.chkTaxDeduction = New System.Windows.Forms.CheckBox
		Me.chkPensionDeduction = New System.Windows.Forms.CheckBox
		Me.txtPayslipPriorityDeduction = New System.Windows.Forms.TextBox
		Me.cboGLCodeDeduction = New System.Windows.Forms.ComboBox
		Me.chkAttachableEarnings = New System.Windows.Forms.CheckBox
		Me.chkQE = New System.Windows.Forms.CheckBox
		Me.chkQEDed = New System.Windows.Forms.CheckBox
		Me.cmdSetPenAdd = New System.Windows.Forms.Button
		Me.cboPaymentType = New System.Windows.Forms.ComboBox
		Me.cboCompany = New System.Windows.Forms.ComboBox
		Me.tabAdditionDeduction = New System.Windows.Forms.TabControl
		Me._tabAdditionDeduction_TabPage0 = New System.Windows.Forms.TabPage
		Me.fraAddition = New System.Windows.Forms.Panel
		Me.Label7 = New System.Windows.Forms.Label
		Me.Label5 = New System.Windows.Forms.Label
		Me.Label4 = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me.chkUmbrellaExp = New System.Windows.Forms.CheckBox
		Me.lvwAddition = New System.Windows.Forms.ListView
		Me.Label2 = New System.Windows.Forms.Label
		Me.lblDeptCosting = New System.Windows.Forms.Label
		Me._lblFormLabel_0 = New System.Windows.Forms.Label
		Me._lblFormLabel_1 = New System.Windows.Forms.Label
		Me._lblFormLabel_2 = New System.Windows.Forms.Label
		Me._lblFormLabel_3 = New System.Windows.Forms.Label
		Me._lblFormLabel_4 = New System.Windows.Forms.Label
		Me._lblFormLabel_5 = New System.Windows.Forms.Label
		Me._lblFormLabel_6 = New System.Windows.Forms.Label
		Me._lblFormLabel_7 = New System.Windows.Forms.Label
		Me._lblFormLabel_9 = New System.Windows.Forms.Label
		Me._lblFormLabel_10 = New System.Windows.Forms.Label
		Me._lblFormLabel_15 = New System.Windows.Forms.Label
		Me._lblFormLabel_42 = New System.Windows.Forms.Label
		Me._lblFormLabel_8 = New System.Windows.Forms.Label
		Me._lblFormLabel_20 = New System.Windows.Forms.Label
		Me._lblFormLabel_22 = New System.Windows.Forms.Label
		Me.lblCISMatl = New System.Windows.Forms.Label
		Me.lblUmbrellaExpenses = New System.Windows.Forms.Label
		Me._tabAdditionDeduction_TabPage1 = New System.Windows.Forms.TabPage
		Me.fraDeduction = New System.Windows.Forms.Panel
		Me.Label6 = New System.Windows.Forms.Label
		Me.lvwDeduction = New System.Windows.Forms.ListView
		Me.lblDedDepartment = New System.Windows.Forms.Label
		Me._lblFormLabel_25 = New System.Windows.Forms.Label
		Me._lblFormLabel_24 = New System.Windows.Forms.Label
		Me._lblFormLabel_23 = New System.Windows.Forms.Label
		Me._lblFormLabel_21 = New System.Windows.Forms.Label
		Me._lblFormLabel_12 = New System.Windows.Forms.Label
		Me._lblFormLabel_11 = New System.Windows.Forms.Label
		Me._lblFormLabel_19 = New System.Windows.Forms.Label
		Me._lblFormLabel_18 = New System.Windows.Forms.Label
		Me._lblFormLabel_17 = New System.Windows.Forms.Label
		Me._lblFormLabel_16 = New System.Windows.Forms.Label
		Me._lblFormLabel_14 = New System.Windows.Forms.Label
		Me._lblFormLabel_13 = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.fraAdditionCheckBoxUnderline = New Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray(Me.components)
		Me.lblFormLabel = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
		Me.lblInfo = New System.Windows.Forms.Label
		Me.tabAdditionDeduction.SuspendLayout()
		Me._tabAdditionDeduction_TabPage0.SuspendLayout()
		Me.fraAddition.SuspendLayout()
		Me._tabAdditionDeduction_TabPage1.SuspendLayout()
		Me.fraDeduction.SuspendLayout()
		CType(Me.fraAdditionCheckBoxUnderline, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lblFormLabel, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'cmdClose
		'
		Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
		Me.cmdClose.CausesValidation = False
		Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdClose.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdClose.Location = New System.Drawing.Point(728, 429)
		Me.cmdClose.Name = "cmdClose"
		Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdClose.Size = New System.Drawing.Size(76, 33)
		Me.cmdClose.TabIndex = 330
		Me.cmdClose.Text = "C&lose"
		Me.ToolTip1.SetToolTip(Me.cmdClose, "Close the form")
		Me.cmdClose.UseVisualStyleBackColor = False
		'
		'cmdDelete
		'
		Me.cmdDelete.BackColor = System.Drawing.SystemColors.Control
		Me.cmdDelete.CausesValidation = False
		Me.cmdDelete.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdDelete.Enabled = False
		Me.cmdDelete.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdDelete.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdDelete.Location = New System.Drawing.Point(568, 429)
		Me.cmdDelete.Name = "cmdDelete"
		Me.cmdDelete.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdDelete.Size = New System.Drawing.Size(76, 33)
		Me.cmdDelete.TabIndex = 310
		Me.cmdDelete.Text = "&Delete"
		Me.ToolTip1.SetToolTip(Me.cmdDelete, "Delete a company and all its related employee and pay records")
		Me.cmdDelete.UseVisualStyleBackColor = False
		'
		'cmdAddNew
		'
		Me.cmdAddNew.BackColor = System.Drawing.SystemColors.Control
		Me.cmdAddNew.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdAddNew.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdAddNew.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdAddNew.Location = New System.Drawing.Point(488, 429)
		Me.cmdAddNew.Name = "cmdAddNew"
		Me.cmdAddNew.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdAddNew.Size = New System.Drawing.Size(76, 33)
		Me.cmdAddNew.TabIndex = 300
		Me.cmdAddNew.Text = "Add &New"
		Me.ToolTip1.SetToolTip(Me.cmdAddNew, "Add a new company record")
		Me.cmdAddNew.UseVisualStyleBackColor = False
		'
		'cmdSave
		'
		Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdSave.Enabled = False
		Me.cmdSave.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSave.Location = New System.Drawing.Point(808, 429)
		Me.cmdSave.Name = "cmdSave"
		Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdSave.Size = New System.Drawing.Size(76, 33)
		Me.cmdSave.TabIndex = 340
		Me.cmdSave.Text = "&Save"
		Me.ToolTip1.SetToolTip(Me.cmdSave, "Save all changes")
		Me.cmdSave.UseVisualStyleBackColor = False
		'
		'cmdUndo
		'
		Me.cmdUndo.BackColor = System.Drawing.SystemColors.Control
		Me.cmdUndo.CausesValidation = False
		Me.cmdUndo.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdUndo.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdUndo.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdUndo.Location = New System.Drawing.Point(648, 429)
		Me.cmdUndo.Name = "cmdUndo"
		Me.cmdUndo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdUndo.Size = New System.Drawing.Size(76, 33)
		Me.cmdUndo.TabIndex = 320
		Me.cmdUndo.Text = "&Undo"
		Me.ToolTip1.SetToolTip(Me.cmdUndo, "Undo all changes since the last save")
		Me.cmdUndo.UseVisualStyleBackColor = False
		'
		'chkVar
		'
		Me.chkVar.BackColor = System.Drawing.SystemColors.Control
		Me.chkVar.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkVar.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkVar.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkVar.Location = New System.Drawing.Point(416, 294)
		Me.chkVar.Name = "chkVar"
		Me.chkVar.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkVar.Size = New System.Drawing.Size(13, 13)
		Me.chkVar.TabIndex = 120
		Me.ToolTip1.SetToolTip(Me.chkVar, "Addition included in holiday credit calculation")
		Me.chkVar.UseVisualStyleBackColor = False
		'
		'cboDepartment
		'
		Me.cboDepartment.BackColor = System.Drawing.SystemColors.Window
		Me.cboDepartment.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboDepartment.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboDepartment.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboDepartment.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboDepartment.Location = New System.Drawing.Point(842, 288)
		Me.cboDepartment.Name = "cboDepartment"
		Me.cboDepartment.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboDepartment.Size = New System.Drawing.Size(104, 22)
		Me.cboDepartment.TabIndex = 170
		Me.ToolTip1.SetToolTip(Me.cboDepartment, "Department Costing")
		'
		'cboGLCodeAddition
		'
		Me.cboGLCodeAddition.BackColor = System.Drawing.SystemColors.Window
		Me.cboGLCodeAddition.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboGLCodeAddition.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboGLCodeAddition.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboGLCodeAddition.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboGLCodeAddition.Location = New System.Drawing.Point(623, 288)
		Me.cboGLCodeAddition.Name = "cboGLCodeAddition"
		Me.cboGLCodeAddition.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboGLCodeAddition.Size = New System.Drawing.Size(96, 22)
		Me.cboGLCodeAddition.TabIndex = 150
		Me.ToolTip1.SetToolTip(Me.cboGLCodeAddition, "GL Code associated with this addition")
		'
		'txtPayslipPriorityAddition
		'
		Me.txtPayslipPriorityAddition.AcceptsReturn = True
		Me.txtPayslipPriorityAddition.BackColor = System.Drawing.SystemColors.Window
		Me.txtPayslipPriorityAddition.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPayslipPriorityAddition.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtPayslipPriorityAddition.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPayslipPriorityAddition.Location = New System.Drawing.Point(726, 287)
		Me.txtPayslipPriorityAddition.MaxLength = 3
		Me.txtPayslipPriorityAddition.Name = "txtPayslipPriorityAddition"
		Me.txtPayslipPriorityAddition.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPayslipPriorityAddition.Size = New System.Drawing.Size(28, 20)
		Me.txtPayslipPriorityAddition.TabIndex = 160
		Me.txtPayslipPriorityAddition.Tag = "PayslipPriority"
		Me.txtPayslipPriorityAddition.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.ToolTip1.SetToolTip(Me.txtPayslipPriorityAddition, "Order in which this addition will appear on the payslip")
		'
		'chkNIAddition
		'
		Me.chkNIAddition.BackColor = System.Drawing.SystemColors.Control
		Me.chkNIAddition.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkNIAddition.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkNIAddition.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkNIAddition.Location = New System.Drawing.Point(280, 294)
		Me.chkNIAddition.Name = "chkNIAddition"
		Me.chkNIAddition.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkNIAddition.Size = New System.Drawing.Size(13, 13)
		Me.chkNIAddition.TabIndex = 50
		Me.chkNIAddition.Tag = "NIC|0"
		Me.ToolTip1.SetToolTip(Me.chkNIAddition, "Addition subject to NI")
		Me.chkNIAddition.UseVisualStyleBackColor = False
		'
		'chkTaxAddition
		'
		Me.chkTaxAddition.BackColor = System.Drawing.SystemColors.Control
		Me.chkTaxAddition.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkTaxAddition.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkTaxAddition.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkTaxAddition.Location = New System.Drawing.Point(261, 294)
		Me.chkTaxAddition.Name = "chkTaxAddition"
		Me.chkTaxAddition.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkTaxAddition.Size = New System.Drawing.Size(13, 13)
		Me.chkTaxAddition.TabIndex = 40
		Me.chkTaxAddition.Tag = "Tax|0"
		Me.ToolTip1.SetToolTip(Me.chkTaxAddition, "Addition subject to Tax")
		Me.chkTaxAddition.UseVisualStyleBackColor = False
		'
		'chkPensionAddition
		'
		Me.chkPensionAddition.BackColor = System.Drawing.SystemColors.Control
		Me.chkPensionAddition.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkPensionAddition.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkPensionAddition.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkPensionAddition.Location = New System.Drawing.Point(296, 294)
		Me.chkPensionAddition.Name = "chkPensionAddition"
		Me.chkPensionAddition.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkPensionAddition.Size = New System.Drawing.Size(13, 13)
		Me.chkPensionAddition.TabIndex = 60
		Me.ToolTip1.SetToolTip(Me.chkPensionAddition, "Addition subject to Pension")
		Me.chkPensionAddition.UseVisualStyleBackColor = False
		'
		'chkGrossUpAddition
		'
		Me.chkGrossUpAddition.BackColor = System.Drawing.SystemColors.Control
		Me.chkGrossUpAddition.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkGrossUpAddition.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkGrossUpAddition.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkGrossUpAddition.Location = New System.Drawing.Point(320, 294)
		Me.chkGrossUpAddition.Name = "chkGrossUpAddition"
		Me.chkGrossUpAddition.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkGrossUpAddition.Size = New System.Drawing.Size(13, 13)
		Me.chkGrossUpAddition.TabIndex = 70
		Me.ToolTip1.SetToolTip(Me.chkGrossUpAddition, "Gross up")
		Me.chkGrossUpAddition.UseVisualStyleBackColor = False
		'
		'txtRateHours
		'
		Me.txtRateHours.AcceptsReturn = True
		Me.txtRateHours.BackColor = System.Drawing.SystemColors.Window
		Me.txtRateHours.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtRateHours.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtRateHours.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtRateHours.Location = New System.Drawing.Point(497, 288)
		Me.txtRateHours.MaxLength = 9
		Me.txtRateHours.Name = "txtRateHours"
		Me.txtRateHours.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtRateHours.Size = New System.Drawing.Size(67, 20)
		Me.txtRateHours.TabIndex = 130
		Me.txtRateHours.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.ToolTip1.SetToolTip(Me.txtRateHours, "Rate")
		'
		'txtAddition
		'
		Me.txtAddition.AcceptsReturn = True
		Me.txtAddition.BackColor = System.Drawing.SystemColors.Window
		Me.txtAddition.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtAddition.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtAddition.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtAddition.Location = New System.Drawing.Point(8, 290)
		Me.txtAddition.MaxLength = 50
		Me.txtAddition.Name = "txtAddition"
		Me.txtAddition.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtAddition.Size = New System.Drawing.Size(188, 20)
		Me.txtAddition.TabIndex = 20
		Me.txtAddition.Tag = "AdditionDescription|0"
		Me.ToolTip1.SetToolTip(Me.txtAddition, "Addition Description")
		'
		'txtRateFactor
		'
		Me.txtRateFactor.AcceptsReturn = True
		Me.txtRateFactor.BackColor = System.Drawing.SystemColors.Window
		Me.txtRateFactor.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtRateFactor.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtRateFactor.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtRateFactor.Location = New System.Drawing.Point(568, 288)
		Me.txtRateFactor.MaxLength = 7
		Me.txtRateFactor.Name = "txtRateFactor"
		Me.txtRateFactor.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtRateFactor.Size = New System.Drawing.Size(51, 20)
		Me.txtRateFactor.TabIndex = 140
		Me.txtRateFactor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.ToolTip1.SetToolTip(Me.txtRateFactor, "Rate Factor")
		'
		'txtAdditionShortDesc
		'
		Me.txtAdditionShortDesc.AcceptsReturn = True
		Me.txtAdditionShortDesc.BackColor = System.Drawing.SystemColors.Window
		Me.txtAdditionShortDesc.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtAdditionShortDesc.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtAdditionShortDesc.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtAdditionShortDesc.Location = New System.Drawing.Point(200, 290)
		Me.txtAdditionShortDesc.MaxLength = 23
		Me.txtAdditionShortDesc.Name = "txtAdditionShortDesc"
		Me.txtAdditionShortDesc.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtAdditionShortDesc.Size = New System.Drawing.Size(57, 20)
		Me.txtAdditionShortDesc.TabIndex = 30
		Me.ToolTip1.SetToolTip(Me.txtAdditionShortDesc, "Short Addition Description")
		'
		'chkHolCreditAddition
		'
		Me.chkHolCreditAddition.BackColor = System.Drawing.SystemColors.Control
		Me.chkHolCreditAddition.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkHolCreditAddition.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkHolCreditAddition.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkHolCreditAddition.Location = New System.Drawing.Point(368, 294)
		Me.chkHolCreditAddition.Name = "chkHolCreditAddition"
		Me.chkHolCreditAddition.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkHolCreditAddition.Size = New System.Drawing.Size(13, 13)
		Me.chkHolCreditAddition.TabIndex = 90
		Me.ToolTip1.SetToolTip(Me.chkHolCreditAddition, "Addition included in holiday credit calculation")
		Me.chkHolCreditAddition.UseVisualStyleBackColor = False
		'
		'chkHolAddition
		'
		Me.chkHolAddition.BackColor = System.Drawing.SystemColors.Control
		Me.chkHolAddition.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkHolAddition.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkHolAddition.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkHolAddition.Location = New System.Drawing.Point(344, 294)
		Me.chkHolAddition.Name = "chkHolAddition"
		Me.chkHolAddition.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkHolAddition.Size = New System.Drawing.Size(13, 13)
		Me.chkHolAddition.TabIndex = 80
		Me.ToolTip1.SetToolTip(Me.chkHolAddition, "Addition included in holiday payments")
		Me.chkHolAddition.UseVisualStyleBackColor = False
		'
		'chkCISDedn
		'
		Me.chkCISDedn.BackColor = System.Drawing.SystemColors.Control
		Me.chkCISDedn.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkCISDedn.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkCISDedn.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkCISDedn.Location = New System.Drawing.Point(392, 294)
		Me.chkCISDedn.Name = "chkCISDedn"
		Me.chkCISDedn.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkCISDedn.Size = New System.Drawing.Size(13, 13)
		Me.chkCISDedn.TabIndex = 100
		Me.ToolTip1.SetToolTip(Me.chkCISDedn, "CIS Material")
		Me.chkCISDedn.UseVisualStyleBackColor = False
		'
		'cboDedDepartment
		'
		Me.cboDedDepartment.BackColor = System.Drawing.SystemColors.Window
		Me.cboDedDepartment.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboDedDepartment.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboDedDepartment.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboDedDepartment.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboDedDepartment.Location = New System.Drawing.Point(648, 288)
		Me.cboDedDepartment.Name = "cboDedDepartment"
		Me.cboDedDepartment.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboDedDepartment.Size = New System.Drawing.Size(152, 22)
		Me.cboDedDepartment.TabIndex = 290
		Me.ToolTip1.SetToolTip(Me.cboDedDepartment, "Department Costing")
		'
		'chkHolCreditDeduction
		'
		Me.chkHolCreditDeduction.BackColor = System.Drawing.SystemColors.Control
		Me.chkHolCreditDeduction.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkHolCreditDeduction.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkHolCreditDeduction.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkHolCreditDeduction.Location = New System.Drawing.Point(341, 293)
		Me.chkHolCreditDeduction.Name = "chkHolCreditDeduction"
		Me.chkHolCreditDeduction.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkHolCreditDeduction.Size = New System.Drawing.Size(13, 13)
		Me.chkHolCreditDeduction.TabIndex = 250
		Me.ToolTip1.SetToolTip(Me.chkHolCreditDeduction, "Deduction included in holiday credit calculation")
		Me.chkHolCreditDeduction.UseVisualStyleBackColor = False
		'
		'chkHolDeduction
		'
		Me.chkHolDeduction.BackColor = System.Drawing.SystemColors.Control
		Me.chkHolDeduction.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkHolDeduction.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkHolDeduction.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkHolDeduction.Location = New System.Drawing.Point(319, 293)
		Me.chkHolDeduction.Name = "chkHolDeduction"
		Me.chkHolDeduction.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkHolDeduction.Size = New System.Drawing.Size(13, 13)
		Me.chkHolDeduction.TabIndex = 240
		Me.ToolTip1.SetToolTip(Me.chkHolDeduction, "Deduction included in holiday payments")
		Me.chkHolDeduction.UseVisualStyleBackColor = False
		'
		'chkBACSDeduction
		'
		Me.chkBACSDeduction.BackColor = System.Drawing.SystemColors.Control
		Me.chkBACSDeduction.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkBACSDeduction.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkBACSDeduction.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkBACSDeduction.Location = New System.Drawing.Point(595, 293)
		Me.chkBACSDeduction.Name = "chkBACSDeduction"
		Me.chkBACSDeduction.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkBACSDeduction.Size = New System.Drawing.Size(13, 13)
		Me.chkBACSDeduction.TabIndex = 280
		Me.ToolTip1.SetToolTip(Me.chkBACSDeduction, "BACS Deduction ")
		Me.chkBACSDeduction.UseVisualStyleBackColor = False
		'
		'txtDeductionShortDesc
		'
		Me.txtDeductionShortDesc.AcceptsReturn = True
		Me.txtDeductionShortDesc.BackColor = System.Drawing.SystemColors.Window
		Me.txtDeductionShortDesc.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtDeductionShortDesc.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtDeductionShortDesc.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtDeductionShortDesc.Location = New System.Drawing.Point(192, 290)
		Me.txtDeductionShortDesc.MaxLength = 23
		Me.txtDeductionShortDesc.Name = "txtDeductionShortDesc"
		Me.txtDeductionShortDesc.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtDeductionShortDesc.Size = New System.Drawing.Size(57, 20)
		Me.txtDeductionShortDesc.TabIndex = 200
		Me.ToolTip1.SetToolTip(Me.txtDeductionShortDesc, "Short Deduction Description")
		'
		'txtDeduction
		'
		Me.txtDeduction.AcceptsReturn = True
		Me.txtDeduction.BackColor = System.Drawing.SystemColors.Window
		Me.txtDeduction.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtDeduction.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtDeduction.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtDeduction.Location = New System.Drawing.Point(0, 290)
		Me.txtDeduction.MaxLength = 50
		Me.txtDeduction.Name = "txtDeduction"
		Me.txtDeduction.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtDeduction.Size = New System.Drawing.Size(188, 20)
		Me.txtDeduction.TabIndex = 190
		Me.txtDeduction.Tag = "DeductionDescription |1"
		Me.ToolTip1.SetToolTip(Me.txtDeduction, "Deduction Description")
		'
		'chkNIDeduction
		'
		Me.chkNIDeduction.BackColor = System.Drawing.SystemColors.Control
		Me.chkNIDeduction.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkNIDeduction.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkNIDeduction.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkNIDeduction.Location = New System.Drawing.Point(275, 293)
		Me.chkNIDeduction.Name = "chkNIDeduction"
		Me.chkNIDeduction.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkNIDeduction.Size = New System.Drawing.Size(13, 13)
		Me.chkNIDeduction.TabIndex = 220
		Me.ToolTip1.SetToolTip(Me.chkNIDeduction, "Deduction allowable for NI")
		Me.chkNIDeduction.UseVisualStyleBackColor = False
		'
		'chkTaxDeduction
		'
		Me.chkTaxDeduction.BackColor = System.Drawing.SystemColors.Control
		Me.chkTaxDeduction.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkTaxDeduction.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkTaxDeduction.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkTaxDeduction.Location = New System.Drawing.Point(253, 293)
		Me.chkTaxDeduction.Name = "chkTaxDeduction"
		Me.chkTaxDeduction.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkTaxDeduction.Size = New System.Drawing.Size(13, 13)
		Me.chkTaxDeduction.TabIndex = 210
		Me.ToolTip1.SetToolTip(Me.chkTaxDeduction, "Deduction allowable for Tax")
		Me.chkTaxDeduction.UseVisualStyleBackColor = False
		'
		'chkPensionDeduction
		'
		Me.chkPensionDeduction.BackColor = System.Drawing.SystemColors.Control
		Me.chkPensionDeduction.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkPensionDeduction.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkPensionDeduction.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkPensionDeduction.Location = New System.Drawing.Point(297, 293)
		Me.chkPensionDeduction.Name = "chkPensionDeduction"
		Me.chkPensionDeduction.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkPensionDeduction.Size = New System.Drawing.Size(13, 13)
		Me.chkPensionDeduction.TabIndex = 230
		Me.ToolTip1.SetToolTip(Me.chkPensionDeduction, "Deduction allowable for Pension")
		Me.chkPensionDeduction.UseVisualStyleBackColor = False
		'
		'txtPayslipPriorityDeduction
		'
		Me.txtPayslipPriorityDeduction.AcceptsReturn = True
		Me.txtPayslipPriorityDeduction.BackColor = System.Drawing.SystemColors.Window
		Me.txtPayslipPriorityDeduction.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPayslipPriorityDeduction.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtPayslipPriorityDeduction.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPayslipPriorityDeduction.Location = New System.Drawing.Point(540, 289)
		Me.txtPayslipPriorityDeduction.MaxLength = 3
		Me.txtPayslipPriorityDeduction.Name = "txtPayslipPriorityDeduction"
		Me.txtPayslipPriorityDeduction.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPayslipPriorityDeduction.Size = New System.Drawing.Size(49, 20)
		Me.txtPayslipPriorityDeduction.TabIndex = 270
		Me.txtPayslipPriorityDeduction.Tag = "PayslipPriority"
		Me.ToolTip1.SetToolTip(Me.txtPayslipPriorityDeduction, "Order in which this deduction will appear on the payslip")
		'
		'cboGLCodeDeduction
		'
		Me.cboGLCodeDeduction.BackColor = System.Drawing.SystemColors.Window
		Me.cboGLCodeDeduction.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboGLCodeDeduction.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboGLCodeDeduction.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboGLCodeDeduction.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboGLCodeDeduction.Location = New System.Drawing.Point(393, 290)
		Me.cboGLCodeDeduction.Name = "cboGLCodeDeduction"
		Me.cboGLCodeDeduction.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboGLCodeDeduction.Size = New System.Drawing.Size(141, 22)
		Me.cboGLCodeDeduction.TabIndex = 260
		Me.ToolTip1.SetToolTip(Me.cboGLCodeDeduction, "GL Code associated with this deduction")
		'
		'chkAttachableEarnings
		'
		Me.chkAttachableEarnings.BackColor = System.Drawing.SystemColors.Control
		Me.chkAttachableEarnings.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkAttachableEarnings.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkAttachableEarnings.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkAttachableEarnings.Location = New System.Drawing.Point(436, 294)
		Me.chkAttachableEarnings.Name = "chkAttachableEarnings"
		Me.chkAttachableEarnings.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkAttachableEarnings.Size = New System.Drawing.Size(13, 13)
		Me.chkAttachableEarnings.TabIndex = 173
		Me.ToolTip1.SetToolTip(Me.chkAttachableEarnings, "Addition included in holiday credit calculation")
		Me.chkAttachableEarnings.UseVisualStyleBackColor = False
		'
		'chkQE
		'
		Me.chkQE.BackColor = System.Drawing.SystemColors.Control
		Me.chkQE.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkQE.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkQE.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkQE.Location = New System.Drawing.Point(455, 294)
		Me.chkQE.Name = "chkQE"
		Me.chkQE.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkQE.Size = New System.Drawing.Size(13, 13)
		Me.chkQE.TabIndex = 175
		Me.ToolTip1.SetToolTip(Me.chkQE, "Addition included in holiday credit calculation")
		Me.chkQE.UseVisualStyleBackColor = False
		'
		'chkQEDed
		'
		Me.chkQEDed.BackColor = System.Drawing.SystemColors.Control
		Me.chkQEDed.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkQEDed.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkQEDed.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkQEDed.Location = New System.Drawing.Point(363, 293)
		Me.chkQEDed.Name = "chkQEDed"
		Me.chkQEDed.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkQEDed.Size = New System.Drawing.Size(13, 13)
		Me.chkQEDed.TabIndex = 251
		Me.ToolTip1.SetToolTip(Me.chkQEDed, "Qualifying Earnings")
		Me.chkQEDed.UseVisualStyleBackColor = False
		'
		'cmdSetPenAdd
		'
		Me.cmdSetPenAdd.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSetPenAdd.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdSetPenAdd.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdSetPenAdd.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSetPenAdd.Location = New System.Drawing.Point(16, 425)
		Me.cmdSetPenAdd.Name = "cmdSetPenAdd"
		Me.cmdSetPenAdd.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdSetPenAdd.Size = New System.Drawing.Size(138, 46)
		Me.cmdSetPenAdd.TabIndex = 341
		Me.cmdSetPenAdd.Text = "Set all Pen Additions to Qualifying Earnings"
		Me.ToolTip1.SetToolTip(Me.cmdSetPenAdd, "Add a new company record")
		Me.cmdSetPenAdd.UseVisualStyleBackColor = False
		'
		'cboPaymentType
		'
		Me.cboPaymentType.BackColor = System.Drawing.SystemColors.Window
		Me.cboPaymentType.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboPaymentType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboPaymentType.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboPaymentType.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboPaymentType.Location = New System.Drawing.Point(760, 288)
		Me.cboPaymentType.Name = "cboPaymentType"
		Me.cboPaymentType.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboPaymentType.Size = New System.Drawing.Size(76, 22)
		Me.cboPaymentType.TabIndex = 177
		Me.ToolTip1.SetToolTip(Me.cboPaymentType, "Payment Type")
		'
		'cboCompany
		'
		Me.cboCompany.BackColor = System.Drawing.SystemColors.Window
		Me.cboCompany.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboCompany.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboCompany.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboCompany.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboCompany.Location = New System.Drawing.Point(112, 14)
		Me.cboCompany.Name = "cboCompany"
		Me.cboCompany.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboCompany.Size = New System.Drawing.Size(261, 22)
		Me.cboCompany.TabIndex = 10
		'
		'tabAdditionDeduction
		'
		Me.tabAdditionDeduction.Controls.Add(Me._tabAdditionDeduction_TabPage0)
		Me.tabAdditionDeduction.Controls.Add(Me._tabAdditionDeduction_TabPage1)
		Me.tabAdditionDeduction.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.tabAdditionDeduction.ItemSize = New System.Drawing.Size(42, 18)
		Me.tabAdditionDeduction.Location = New System.Drawing.Point(2, 48)
		Me.tabAdditionDeduction.Name = "tabAdditionDeduction"
		Me.tabAdditionDeduction.SelectedIndex = 0
		Me.tabAdditionDeduction.Size = New System.Drawing.Size(998, 375)
		Me.tabAdditionDeduction.TabIndex = 12
		'
		'_tabAdditionDeduction_TabPage0
		'
		Me._tabAdditionDeduction_TabPage0.Controls.Add(Me.fraAddition)
		Me._tabAdditionDeduction_TabPage0.Location = New System.Drawing.Point(4, 22)
		Me._tabAdditionDeduction_TabPage0.Name = "_tabAdditionDeduction_TabPage0"
		Me._tabAdditionDeduction_TabPage0.Size = New System.Drawing.Size(990, 349)
		Me._tabAdditionDeduction_TabPage0.TabIndex = 0
		Me._tabAdditionDeduction_TabPage0.Text = "Additions"
		Me._tabAdditionDeduction_TabPage0.UseVisualStyleBackColor = True
		'
		'fraAddition
		'
		Me.fraAddition.BackColor = System.Drawing.SystemColors.Control
		Me.fraAddition.Controls.Add(Me.cboPaymentType)
		Me.fraAddition.Controls.Add(Me.Label7)
		Me.fraAddition.Controls.Add(Me.chkQE)
		Me.fraAddition.Controls.Add(Me.Label5)
		Me.fraAddition.Controls.Add(Me.chkAttachableEarnings)
		Me.fraAddition.Controls.Add(Me.Label4)
		Me.fraAddition.Controls.Add(Me.Label3)
		Me.fraAddition.Controls.Add(Me.chkVar)
		Me.fraAddition.Controls.Add(Me.chkUmbrellaExp)
		Me.fraAddition.Controls.Add(Me.cboDepartment)
		Me.fraAddition.Controls.Add(Me.cboGLCodeAddition)
		Me.fraAddition.Controls.Add(Me.txtPayslipPriorityAddition)
		Me.fraAddition.Controls.Add(Me.chkNIAddition)
		Me.fraAddition.Controls.Add(Me.chkTaxAddition)
		Me.fraAddition.Controls.Add(Me.chkPensionAddition)
		Me.fraAddition.Controls.Add(Me.chkGrossUpAddition)
		Me.fraAddition.Controls.Add(Me.txtRateHours)
		Me.fraAddition.Controls.Add(Me.txtAddition)
		Me.fraAddition.Controls.Add(Me.txtRateFactor)
		Me.fraAddition.Controls.Add(Me.txtAdditionShortDesc)
		Me.fraAddition.Controls.Add(Me.chkHolCreditAddition)
		Me.fraAddition.Controls.Add(Me.chkHolAddition)
		Me.fraAddition.Controls.Add(Me.chkCISDedn)
		Me.fraAddition.Controls.Add(Me.lvwAddition)
		Me.fraAddition.Controls.Add(Me.Label2)
		Me.fraAddition.Controls.Add(Me.lblDeptCosting)
		Me.fraAddition.Controls.Add(Me._lblFormLabel_0)
		Me.fraAddition.Controls.Add(Me._lblFormLabel_1)
		Me.fraAddition.Controls.Add(Me._lblFormLabel_2)
		Me.fraAddition.Controls.Add(Me._lblFormLabel_3)
		Me.fraAddition.Controls.Add(Me._lblFormLabel_4)
		Me.fraAddition.Controls.Add(Me._lblFormLabel_5)
		Me.fraAddition.Controls.Add(Me._lblFormLabel_6)
		Me.fraAddition.Controls.Add(Me._lblFormLabel_7)
		Me.fraAddition.Controls.Add(Me._lblFormLabel_9)
		Me.fraAddition.Controls.Add(Me._lblFormLabel_10)
		Me.fraAddition.Controls.Add(Me._lblFormLabel_15)
		Me.fraAddition.Controls.Add(Me._lblFormLabel_42)
		Me.fraAddition.Controls.Add(Me._lblFormLabel_8)
		Me.fraAddition.Controls.Add(Me._lblFormLabel_20)
		Me.fraAddition.Controls.Add(Me._lblFormLabel_22)
		Me.fraAddition.Controls.Add(Me.lblCISMatl)
		Me.fraAddition.Controls.Add(Me.lblUmbrellaExpenses)
		Me.fraAddition.Cursor = System.Windows.Forms.Cursors.Default
		Me.fraAddition.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraAddition.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraAddition.Location = New System.Drawing.Point(0, 24)
		Me.fraAddition.Name = "fraAddition"
		Me.fraAddition.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraAddition.Size = New System.Drawing.Size(987, 323)
		Me.fraAddition.TabIndex = 37
		'
		'Label7
		'
		Me.Label7.BackColor = System.Drawing.SystemColors.Control
		Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label7.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label7.Location = New System.Drawing.Point(768, 14)
		Me.Label7.Name = "Label7"
		Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label7.Size = New System.Drawing.Size(68, 33)
		Me.Label7.TabIndex = 176
		Me.Label7.Text = "Payment Type"
		'
		'Label5
		'
		Me.Label5.BackColor = System.Drawing.SystemColors.Control
		Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label5.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(462, 30)
		Me.Label5.Name = "Label5"
		Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label5.Size = New System.Drawing.Size(30, 13)
		Me.Label5.TabIndex = 174
		Me.Label5.Text = "QE"
		'
		'Label4
		'
		Me.Label4.BackColor = System.Drawing.SystemColors.Control
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(437, 30)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(30, 13)
		Me.Label4.TabIndex = 172
		Me.Label4.Text = "Earn"
		'
		'Label3
		'
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(437, 16)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(24, 13)
		Me.Label3.TabIndex = 171
		Me.Label3.Text = "Att"
		'
		'chkUmbrellaExp
		'
		Me.chkUmbrellaExp.BackColor = System.Drawing.SystemColors.Control
		Me.chkUmbrellaExp.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkUmbrellaExp.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkUmbrellaExp.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkUmbrellaExp.Location = New System.Drawing.Point(392, 308)
		Me.chkUmbrellaExp.Name = "chkUmbrellaExp"
		Me.chkUmbrellaExp.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkUmbrellaExp.Size = New System.Drawing.Size(17, 17)
		Me.chkUmbrellaExp.TabIndex = 110
		Me.chkUmbrellaExp.Text = "Check1"
		Me.chkUmbrellaExp.UseVisualStyleBackColor = False
		'
		'lvwAddition
		'
		Me.lvwAddition.BackColor = System.Drawing.SystemColors.Window
		Me.lvwAddition.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lvwAddition.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lvwAddition.FullRowSelect = True
		Me.lvwAddition.HideSelection = False
		Me.lvwAddition.Location = New System.Drawing.Point(8, 56)
		Me.lvwAddition.Name = "lvwAddition"
		Me.lvwAddition.Size = New System.Drawing.Size(974, 227)
		Me.lvwAddition.TabIndex = 46
		Me.lvwAddition.UseCompatibleStateImageBehavior = False
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(416, 30)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(33, 19)
		Me.Label2.TabIndex = 77
		Me.Label2.Text = "Var"
		'
		'lblDeptCosting
		'
		Me.lblDeptCosting.BackColor = System.Drawing.SystemColors.Control
		Me.lblDeptCosting.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblDeptCosting.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblDeptCosting.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDeptCosting.Location = New System.Drawing.Point(843, 14)
		Me.lblDeptCosting.Name = "lblDeptCosting"
		Me.lblDeptCosting.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblDeptCosting.Size = New System.Drawing.Size(81, 33)
		Me.lblDeptCosting.TabIndex = 72
		Me.lblDeptCosting.Text = "Department Costing"
		'
		'_lblFormLabel_0
		'
		Me._lblFormLabel_0.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_0, CType(0, Short))
		Me._lblFormLabel_0.Location = New System.Drawing.Point(256, 0)
		Me._lblFormLabel_0.Name = "_lblFormLabel_0"
		Me._lblFormLabel_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_0.Size = New System.Drawing.Size(75, 13)
		Me._lblFormLabel_0.TabIndex = 71
		Me._lblFormLabel_0.Text = "SUBJECT TO..."
		Me._lblFormLabel_0.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_lblFormLabel_1
		'
		Me._lblFormLabel_1.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_1, CType(1, Short))
		Me._lblFormLabel_1.Location = New System.Drawing.Point(256, 30)
		Me._lblFormLabel_1.Name = "_lblFormLabel_1"
		Me._lblFormLabel_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_1.Size = New System.Drawing.Size(25, 19)
		Me._lblFormLabel_1.TabIndex = 70
		Me._lblFormLabel_1.Text = "Tax"
		'
		'_lblFormLabel_2
		'
		Me._lblFormLabel_2.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_2, CType(2, Short))
		Me._lblFormLabel_2.Location = New System.Drawing.Point(280, 30)
		Me._lblFormLabel_2.Name = "_lblFormLabel_2"
		Me._lblFormLabel_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_2.Size = New System.Drawing.Size(17, 19)
		Me._lblFormLabel_2.TabIndex = 69
		Me._lblFormLabel_2.Text = "NI"
		'
		'_lblFormLabel_3
		'
		Me._lblFormLabel_3.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_3, CType(3, Short))
		Me._lblFormLabel_3.Location = New System.Drawing.Point(296, 30)
		Me._lblFormLabel_3.Name = "_lblFormLabel_3"
		Me._lblFormLabel_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_3.Size = New System.Drawing.Size(25, 19)
		Me._lblFormLabel_3.TabIndex = 68
		Me._lblFormLabel_3.Text = "Pen"
		'
		'_lblFormLabel_4
		'
		Me._lblFormLabel_4.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_4, CType(4, Short))
		Me._lblFormLabel_4.Location = New System.Drawing.Point(313, 16)
		Me._lblFormLabel_4.Name = "_lblFormLabel_4"
		Me._lblFormLabel_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_4.Size = New System.Drawing.Size(38, 15)
		Me._lblFormLabel_4.TabIndex = 67
		Me._lblFormLabel_4.Text = "Gross"
		'
		'_lblFormLabel_5
		'
		Me._lblFormLabel_5.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_5.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_5, CType(5, Short))
		Me._lblFormLabel_5.Location = New System.Drawing.Point(649, 30)
		Me._lblFormLabel_5.Name = "_lblFormLabel_5"
		Me._lblFormLabel_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_5.Size = New System.Drawing.Size(69, 19)
		Me._lblFormLabel_5.TabIndex = 66
		Me._lblFormLabel_5.Text = "GL Code"
		'
		'_lblFormLabel_6
		'
		Me._lblFormLabel_6.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_6.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_6.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_6, CType(6, Short))
		Me._lblFormLabel_6.Location = New System.Drawing.Point(724, 14)
		Me._lblFormLabel_6.Name = "_lblFormLabel_6"
		Me._lblFormLabel_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_6.Size = New System.Drawing.Size(41, 29)
		Me._lblFormLabel_6.TabIndex = 65
		Me._lblFormLabel_6.Text = "Payslip Priority"
		'
		'_lblFormLabel_7
		'
		Me._lblFormLabel_7.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_7.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_7.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_7, CType(7, Short))
		Me._lblFormLabel_7.Location = New System.Drawing.Point(321, 30)
		Me._lblFormLabel_7.Name = "_lblFormLabel_7"
		Me._lblFormLabel_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_7.Size = New System.Drawing.Size(20, 19)
		Me._lblFormLabel_7.TabIndex = 64
		Me._lblFormLabel_7.Text = "up"
		'
		'_lblFormLabel_9
		'
		Me._lblFormLabel_9.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_9.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_9.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_9, CType(9, Short))
		Me._lblFormLabel_9.Location = New System.Drawing.Point(584, 16)
		Me._lblFormLabel_9.Name = "_lblFormLabel_9"
		Me._lblFormLabel_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_9.Size = New System.Drawing.Size(40, 33)
		Me._lblFormLabel_9.TabIndex = 63
		Me._lblFormLabel_9.Text = "Rate Factor"
		'
		'_lblFormLabel_10
		'
		Me._lblFormLabel_10.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_10.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_10.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_10, CType(10, Short))
		Me._lblFormLabel_10.Location = New System.Drawing.Point(200, 17)
		Me._lblFormLabel_10.Name = "_lblFormLabel_10"
		Me._lblFormLabel_10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_10.Size = New System.Drawing.Size(62, 28)
		Me._lblFormLabel_10.TabIndex = 62
		Me._lblFormLabel_10.Text = "Short Description"
		'
		'_lblFormLabel_15
		'
		Me._lblFormLabel_15.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_15.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_15.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_15.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_15, CType(15, Short))
		Me._lblFormLabel_15.Location = New System.Drawing.Point(16, 32)
		Me._lblFormLabel_15.Name = "_lblFormLabel_15"
		Me._lblFormLabel_15.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_15.Size = New System.Drawing.Size(64, 19)
		Me._lblFormLabel_15.TabIndex = 61
		Me._lblFormLabel_15.Text = "Description"
		'
		'_lblFormLabel_42
		'
		Me._lblFormLabel_42.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_42.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_42.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_42.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_42, CType(42, Short))
		Me._lblFormLabel_42.Location = New System.Drawing.Point(535, 26)
		Me._lblFormLabel_42.Name = "_lblFormLabel_42"
		Me._lblFormLabel_42.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_42.Size = New System.Drawing.Size(35, 19)
		Me._lblFormLabel_42.TabIndex = 60
		Me._lblFormLabel_42.Text = "Rate"
		'
		'_lblFormLabel_8
		'
		Me._lblFormLabel_8.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_8.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_8.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_8, CType(8, Short))
		Me._lblFormLabel_8.Location = New System.Drawing.Point(344, 30)
		Me._lblFormLabel_8.Name = "_lblFormLabel_8"
		Me._lblFormLabel_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_8.Size = New System.Drawing.Size(22, 19)
		Me._lblFormLabel_8.TabIndex = 59
		Me._lblFormLabel_8.Text = "Hol"
		'
		'_lblFormLabel_20
		'
		Me._lblFormLabel_20.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_20.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_20.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_20.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_20, CType(20, Short))
		Me._lblFormLabel_20.Location = New System.Drawing.Point(365, 30)
		Me._lblFormLabel_20.Name = "_lblFormLabel_20"
		Me._lblFormLabel_20.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_20.Size = New System.Drawing.Size(30, 19)
		Me._lblFormLabel_20.TabIndex = 58
		Me._lblFormLabel_20.Text = "Cred"
		'
		'_lblFormLabel_22
		'
		Me._lblFormLabel_22.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_22.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_22.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_22.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_22, CType(22, Short))
		Me._lblFormLabel_22.Location = New System.Drawing.Point(365, 16)
		Me._lblFormLabel_22.Name = "_lblFormLabel_22"
		Me._lblFormLabel_22.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_22.Size = New System.Drawing.Size(25, 13)
		Me._lblFormLabel_22.TabIndex = 57
		Me._lblFormLabel_22.Text = "Hol"
		'
		'lblCISMatl
		'
		Me.lblCISMatl.BackColor = System.Drawing.SystemColors.Control
		Me.lblCISMatl.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblCISMatl.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCISMatl.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me.lblCISMatl, CType(26, Short))
		Me.lblCISMatl.Location = New System.Drawing.Point(395, 16)
		Me.lblCISMatl.Name = "lblCISMatl"
		Me.lblCISMatl.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCISMatl.Size = New System.Drawing.Size(32, 29)
		Me.lblCISMatl.TabIndex = 56
		Me.lblCISMatl.Text = "CIS Matl"
		'
		'lblUmbrellaExpenses
		'
		Me.lblUmbrellaExpenses.BackColor = System.Drawing.SystemColors.Control
		Me.lblUmbrellaExpenses.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblUmbrellaExpenses.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblUmbrellaExpenses.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblUmbrellaExpenses.Location = New System.Drawing.Point(395, 16)
		Me.lblUmbrellaExpenses.Name = "lblUmbrellaExpenses"
		Me.lblUmbrellaExpenses.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblUmbrellaExpenses.Size = New System.Drawing.Size(29, 46)
		Me.lblUmbrellaExpenses.TabIndex = 75
		Me.lblUmbrellaExpenses.Text = "Post Tax Exp"
		'
		'_tabAdditionDeduction_TabPage1
		'
		Me._tabAdditionDeduction_TabPage1.Controls.Add(Me.fraDeduction)
		Me._tabAdditionDeduction_TabPage1.Location = New System.Drawing.Point(4, 22)
		Me._tabAdditionDeduction_TabPage1.Name = "_tabAdditionDeduction_TabPage1"
		Me._tabAdditionDeduction_TabPage1.Size = New System.Drawing.Size(990, 349)
		Me._tabAdditionDeduction_TabPage1.TabIndex = 1
		Me._tabAdditionDeduction_TabPage1.Text = "Deductions"
		Me._tabAdditionDeduction_TabPage1.UseVisualStyleBackColor = True
		'
		'fraDeduction
		'
		Me.fraDeduction.BackColor = System.Drawing.SystemColors.Control
		Me.fraDeduction.Controls.Add(Me.chkQEDed)
		Me.fraDeduction.Controls.Add(Me.Label6)
		Me.fraDeduction.Controls.Add(Me.cboDedDepartment)
		Me.fraDeduction.Controls.Add(Me.chkHolCreditDeduction)
		Me.fraDeduction.Controls.Add(Me.chkHolDeduction)
		Me.fraDeduction.Controls.Add(Me.chkBACSDeduction)
		Me.fraDeduction.Controls.Add(Me.txtDeductionShortDesc)
		Me.fraDeduction.Controls.Add(Me.txtDeduction)
		Me.fraDeduction.Controls.Add(Me.lvwDeduction)
		Me.fraDeduction.Controls.Add(Me.chkNIDeduction)
		Me.fraDeduction.Controls.Add(Me.chkTaxDeduction)
		Me.fraDeduction.Controls.Add(Me.chkPensionDeduction)
		Me.fraDeduction.Controls.Add(Me.txtPayslipPriorityDeduction)
		Me.fraDeduction.Controls.Add(Me.cboGLCodeDeduction)
		Me.fraDeduction.Controls.Add(Me.lblDedDepartment)
		Me.fraDeduction.Controls.Add(Me._lblFormLabel_25)
		Me.fraDeduction.Controls.Add(Me._lblFormLabel_24)
		Me.fraDeduction.Controls.Add(Me._lblFormLabel_23)
		Me.fraDeduction.Controls.Add(Me._lblFormLabel_21)
		Me.fraDeduction.Controls.Add(Me._lblFormLabel_12)
		Me.fraDeduction.Controls.Add(Me._lblFormLabel_11)
		Me.fraDeduction.Controls.Add(Me._lblFormLabel_19)
		Me.fraDeduction.Controls.Add(Me._lblFormLabel_18)
		Me.fraDeduction.Controls.Add(Me._lblFormLabel_17)
		Me.fraDeduction.Controls.Add(Me._lblFormLabel_16)
		Me.fraDeduction.Controls.Add(Me._lblFormLabel_14)
		Me.fraDeduction.Controls.Add(Me._lblFormLabel_13)
		Me.fraDeduction.Cursor = System.Windows.Forms.Cursors.Default
		Me.fraDeduction.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraDeduction.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraDeduction.Location = New System.Drawing.Point(0, 24)
		Me.fraDeduction.Name = "fraDeduction"
		Me.fraDeduction.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraDeduction.Size = New System.Drawing.Size(839, 323)
		Me.fraDeduction.TabIndex = 14
		'
		'Label6
		'
		Me.Label6.BackColor = System.Drawing.SystemColors.Control
		Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label6.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.Location = New System.Drawing.Point(364, 30)
		Me.Label6.Name = "Label6"
		Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label6.Size = New System.Drawing.Size(30, 13)
		Me.Label6.TabIndex = 291
		Me.Label6.Text = "QE"
		'
		'lvwDeduction
		'
		Me.lvwDeduction.BackColor = System.Drawing.SystemColors.Window
		Me.lvwDeduction.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lvwDeduction.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lvwDeduction.HideSelection = False
		Me.lvwDeduction.LabelWrap = False
		Me.lvwDeduction.Location = New System.Drawing.Point(0, 56)
		Me.lvwDeduction.Name = "lvwDeduction"
		Me.lvwDeduction.Size = New System.Drawing.Size(836, 227)
		Me.lvwDeduction.TabIndex = 180
		Me.lvwDeduction.UseCompatibleStateImageBehavior = False
		'
		'lblDedDepartment
		'
		Me.lblDedDepartment.BackColor = System.Drawing.SystemColors.Control
		Me.lblDedDepartment.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblDedDepartment.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblDedDepartment.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDedDepartment.Location = New System.Drawing.Point(645, 13)
		Me.lblDedDepartment.Name = "lblDedDepartment"
		Me.lblDedDepartment.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblDedDepartment.Size = New System.Drawing.Size(81, 33)
		Me.lblDedDepartment.TabIndex = 73
		Me.lblDedDepartment.Text = "Department Costing"
		'
		'_lblFormLabel_25
		'
		Me._lblFormLabel_25.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_25.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_25.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_25.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_25, CType(25, Short))
		Me._lblFormLabel_25.Location = New System.Drawing.Point(324, 16)
		Me._lblFormLabel_25.Name = "_lblFormLabel_25"
		Me._lblFormLabel_25.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_25.Size = New System.Drawing.Size(25, 13)
		Me._lblFormLabel_25.TabIndex = 36
		Me._lblFormLabel_25.Text = "Hol"
		'
		'_lblFormLabel_24
		'
		Me._lblFormLabel_24.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_24.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_24.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_24.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_24, CType(24, Short))
		Me._lblFormLabel_24.Location = New System.Drawing.Point(324, 30)
		Me._lblFormLabel_24.Name = "_lblFormLabel_24"
		Me._lblFormLabel_24.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_24.Size = New System.Drawing.Size(43, 19)
		Me._lblFormLabel_24.TabIndex = 35
		Me._lblFormLabel_24.Text = "Credits"
		'
		'_lblFormLabel_23
		'
		Me._lblFormLabel_23.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_23.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_23.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_23.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_23, CType(23, Short))
		Me._lblFormLabel_23.Location = New System.Drawing.Point(304, 30)
		Me._lblFormLabel_23.Name = "_lblFormLabel_23"
		Me._lblFormLabel_23.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_23.Size = New System.Drawing.Size(26, 19)
		Me._lblFormLabel_23.TabIndex = 34
		Me._lblFormLabel_23.Text = "Hol"
		'
		'_lblFormLabel_21
		'
		Me._lblFormLabel_21.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_21.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_21.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_21.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_21, CType(21, Short))
		Me._lblFormLabel_21.Location = New System.Drawing.Point(583, 13)
		Me._lblFormLabel_21.Name = "_lblFormLabel_21"
		Me._lblFormLabel_21.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_21.Size = New System.Drawing.Size(56, 33)
		Me._lblFormLabel_21.TabIndex = 0
		Me._lblFormLabel_21.Text = "BACS Deduction"
		'
		'_lblFormLabel_12
		'
		Me._lblFormLabel_12.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_12.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_12.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_12, CType(12, Short))
		Me._lblFormLabel_12.Location = New System.Drawing.Point(8, 32)
		Me._lblFormLabel_12.Name = "_lblFormLabel_12"
		Me._lblFormLabel_12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_12.Size = New System.Drawing.Size(65, 19)
		Me._lblFormLabel_12.TabIndex = 10
		Me._lblFormLabel_12.Text = "Description"
		'
		'_lblFormLabel_11
		'
		Me._lblFormLabel_11.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_11.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_11.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_11, CType(11, Short))
		Me._lblFormLabel_11.Location = New System.Drawing.Point(183, 17)
		Me._lblFormLabel_11.Name = "_lblFormLabel_11"
		Me._lblFormLabel_11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_11.Size = New System.Drawing.Size(61, 29)
		Me._lblFormLabel_11.TabIndex = 11
		Me._lblFormLabel_11.Text = "Short Description"
		'
		'_lblFormLabel_19
		'
		Me._lblFormLabel_19.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_19.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_19.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_19.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_19, CType(19, Short))
		Me._lblFormLabel_19.Location = New System.Drawing.Point(216, 0)
		Me._lblFormLabel_19.Name = "_lblFormLabel_19"
		Me._lblFormLabel_19.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_19.Size = New System.Drawing.Size(133, 13)
		Me._lblFormLabel_19.TabIndex = 20
		Me._lblFormLabel_19.Text = "ALLOWABLE AGAINST..."
		Me._lblFormLabel_19.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_lblFormLabel_18
		'
		Me._lblFormLabel_18.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_18.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_18.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_18.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_18, CType(18, Short))
		Me._lblFormLabel_18.Location = New System.Drawing.Point(241, 30)
		Me._lblFormLabel_18.Name = "_lblFormLabel_18"
		Me._lblFormLabel_18.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_18.Size = New System.Drawing.Size(25, 19)
		Me._lblFormLabel_18.TabIndex = 19
		Me._lblFormLabel_18.Text = "Tax"
		'
		'_lblFormLabel_17
		'
		Me._lblFormLabel_17.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_17.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_17.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_17.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_17, CType(17, Short))
		Me._lblFormLabel_17.Location = New System.Drawing.Point(268, 30)
		Me._lblFormLabel_17.Name = "_lblFormLabel_17"
		Me._lblFormLabel_17.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_17.Size = New System.Drawing.Size(16, 19)
		Me._lblFormLabel_17.TabIndex = 18
		Me._lblFormLabel_17.Text = "NI"
		'
		'_lblFormLabel_16
		'
		Me._lblFormLabel_16.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_16.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_16.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_16.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_16, CType(16, Short))
		Me._lblFormLabel_16.Location = New System.Drawing.Point(282, 30)
		Me._lblFormLabel_16.Name = "_lblFormLabel_16"
		Me._lblFormLabel_16.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_16.Size = New System.Drawing.Size(25, 19)
		Me._lblFormLabel_16.TabIndex = 17
		Me._lblFormLabel_16.Text = "Pen"
		'
		'_lblFormLabel_14
		'
		Me._lblFormLabel_14.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_14.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_14.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_14.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_14, CType(14, Short))
		Me._lblFormLabel_14.Location = New System.Drawing.Point(421, 27)
		Me._lblFormLabel_14.Name = "_lblFormLabel_14"
		Me._lblFormLabel_14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_14.Size = New System.Drawing.Size(53, 16)
		Me._lblFormLabel_14.TabIndex = 16
		Me._lblFormLabel_14.Text = "GL Code"
		'
		'_lblFormLabel_13
		'
		Me._lblFormLabel_13.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_13.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_13.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_13, CType(13, Short))
		Me._lblFormLabel_13.Location = New System.Drawing.Point(537, 13)
		Me._lblFormLabel_13.Name = "_lblFormLabel_13"
		Me._lblFormLabel_13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_13.Size = New System.Drawing.Size(46, 33)
		Me._lblFormLabel_13.TabIndex = 15
		Me._lblFormLabel_13.Text = "Payslip Priority"
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(12, 14)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(95, 21)
		Me.Label1.TabIndex = 13
		Me.Label1.Text = "Select Company:"
		'
		'lblInfo
		'
		Me.lblInfo.AutoSize = True
		Me.lblInfo.Location = New System.Drawing.Point(193, 434)
		Me.lblInfo.Name = "lblInfo"
		Me.lblInfo.Size = New System.Drawing.Size(0, 14)
		Me.lblInfo.TabIndex = 342
		'
		'frmAdditionsDeductions
		'
		Me.AcceptButton = Me.cmdSave
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.cmdClose
		Me.ClientSize = New System.Drawing.Size(1001, 476)
		Me.Controls.Add(Me.lblInfo)
		Me.Controls.Add(Me.cmdSetPenAdd)
		Me.Controls.Add(Me.cmdClose)
		Me.Controls.Add(Me.cmdDelete)
		Me.Controls.Add(Me.cmdAddNew)
		Me.Controls.Add(Me.cmdSave)
		Me.Controls.Add(Me.cmdUndo)
		Me.Controls.Add(Me.cboCompany)
		Me.Controls.Add(Me.tabAdditionDeduction)
		Me.Controls.Add(Me.Label1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.KeyPreview = True
		Me.Location = New System.Drawing.Point(3, 22)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = Me.mstr_MODULE_NAME
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Additions/Deductions"
		Me.tabAdditionDeduction.ResumeLayout(False)
		Me._tabAdditionDeduction_TabPage0.ResumeLayout(False)
		Me.fraAddition.ResumeLayout(False)
		Me.fraAddition.PerformLayout()
		Me._tabAdditionDeduction_TabPage1.ResumeLayout(False)
		Me.fraDeduction.ResumeLayout(False)
		Me.fraDeduction.PerformLayout()
		CType(Me.fraAdditionCheckBoxUnderline, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblFormLabel, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 
End Class
