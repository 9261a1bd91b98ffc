<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBulkAddDed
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
  Public WithEvents cboAdditionDescription As System.Windows.Forms.ComboBox
  Public WithEvents cboDeductionDescription As System.Windows.Forms.ComboBox
  Public WithEvents _optAddDed_0 As System.Windows.Forms.RadioButton
  Public WithEvents _optAddDed_1 As System.Windows.Forms.RadioButton
  Public WithEvents Frame3 As System.Windows.Forms.GroupBox
  Public WithEvents lblSelection As System.Windows.Forms.Label
  Public WithEvents Frame1 As System.Windows.Forms.GroupBox
  Public WithEvents chkCurrentAmount As System.Windows.Forms.CheckBox
  Public WithEvents txtNewAmount As System.Windows.Forms.TextBox
  Public WithEvents txtCurrentAmount As System.Windows.Forms.TextBox
  Public WithEvents _lblFormLabel_3 As System.Windows.Forms.Label
  Public WithEvents _lblFormLabel_2 As System.Windows.Forms.Label
  Public WithEvents fraChangeAmount As System.Windows.Forms.GroupBox
  Public WithEvents cmdProcess As System.Windows.Forms.Button
  Public WithEvents cmdClose As System.Windows.Forms.Button
  Public WithEvents txtUplift As System.Windows.Forms.TextBox
  Public WithEvents chkPercentage As System.Windows.Forms.CheckBox
  Public WithEvents _optIncrease_1 As System.Windows.Forms.RadioButton
  Public WithEvents _optIncrease_0 As System.Windows.Forms.RadioButton
  Public WithEvents lblAmount As System.Windows.Forms.Label
  Public WithEvents fraIncreaseDecrease As System.Windows.Forms.GroupBox
  Public WithEvents prgBulkEmpAddDed As System.Windows.Forms.ProgressBar
  Public WithEvents _lblFormLabel_0 As System.Windows.Forms.Label
  Public WithEvents lblFormLabel As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
  Public WithEvents optAddDed As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
  Public WithEvents optIncrease As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
  'NOTE: The following procedure is required by the Windows Form Designer
  'It can be modified using the Windows Form Designer.
  'Do not modify it using the code editor.
  <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
    Me.Frame3 = New System.Windows.Forms.GroupBox()
    Me.cboAdditionDescription = New System.Windows.Forms.ComboBox()
    Me.cboDeductionDescription = New System.Windows.Forms.ComboBox()
    Me._optAddDed_0 = New System.Windows.Forms.RadioButton()
    Me._optAddDed_1 = New System.Windows.Forms.RadioButton()
    Me.Frame1 = New System.Windows.Forms.GroupBox()
    Me.lblSelection = New System.Windows.Forms.Label()
    Me.fraChangeAmount = New System.Windows.Forms.GroupBox()
    Me.chkCurrentAmount = New System.Windows.Forms.CheckBox()
    Me.txtNewAmount = New System.Windows.Forms.TextBox()
    Me.txtCurrentAmount = New System.Windows.Forms.TextBox()
    Me._lblFormLabel_3 = New System.Windows.Forms.Label()
    Me._lblFormLabel_2 = New System.Windows.Forms.Label()
    Me.cmdProcess = New System.Windows.Forms.Button()
    Me.cmdClose = New System.Windows.Forms.Button()
    Me.fraIncreaseDecrease = New System.Windows.Forms.GroupBox()
    Me.txtUplift = New System.Windows.Forms.TextBox()
    Me.chkPercentage = New System.Windows.Forms.CheckBox()
    Me._optIncrease_1 = New System.Windows.Forms.RadioButton()
    Me._optIncrease_0 = New System.Windows.Forms.RadioButton()
    Me.lblAmount = New System.Windows.Forms.Label()
    Me.prgBulkEmpAddDed = New System.Windows.Forms.ProgressBar()
    Me._lblFormLabel_0 = New System.Windows.Forms.Label()
    Me.lblFormLabel = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
    Me.optAddDed = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
    Me.optIncrease = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
    Me.fraSelect = New System.Windows.Forms.GroupBox()
    Me.grpRounding = New System.Windows.Forms.GroupBox()
    Me.radRoundPennyDown = New System.Windows.Forms.RadioButton()
    Me.radRoundPennyUp = New System.Windows.Forms.RadioButton()
    Me.radRound0005Down = New System.Windows.Forms.RadioButton()
    Me.radRound0005Up = New System.Windows.Forms.RadioButton()
    Me.optPercentageOfSalary = New System.Windows.Forms.RadioButton()
    Me.optFixNewAmount = New System.Windows.Forms.RadioButton()
    Me.optIncreaseOrDecrease = New System.Windows.Forms.RadioButton()
    Me.Frame3.SuspendLayout()
    Me.Frame1.SuspendLayout()
    Me.fraChangeAmount.SuspendLayout()
    Me.fraIncreaseDecrease.SuspendLayout()
    CType(Me.lblFormLabel, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.optAddDed, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.optIncrease, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.fraSelect.SuspendLayout()
    Me.grpRounding.SuspendLayout()
    Me.SuspendLayout()
    '
    'Frame3
    '
    Me.Frame3.BackColor = System.Drawing.SystemColors.Control
    Me.Frame3.Controls.Add(Me.cboAdditionDescription)
    Me.Frame3.Controls.Add(Me.cboDeductionDescription)
    Me.Frame3.Controls.Add(Me._optAddDed_0)
    Me.Frame3.Controls.Add(Me._optAddDed_1)
    Me.Frame3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Frame3.Location = New System.Drawing.Point(8, 95)
    Me.Frame3.Name = "Frame3"
    Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Frame3.Size = New System.Drawing.Size(385, 90)
    Me.Frame3.TabIndex = 16
    Me.Frame3.TabStop = False
    Me.Frame3.Text = "Addition Deduction"
    '
    'cboAdditionDescription
    '
    Me.cboAdditionDescription.BackColor = System.Drawing.SystemColors.Window
    Me.cboAdditionDescription.Cursor = System.Windows.Forms.Cursors.Default
    Me.cboAdditionDescription.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cboAdditionDescription.ForeColor = System.Drawing.SystemColors.WindowText
    Me.cboAdditionDescription.Location = New System.Drawing.Point(8, 56)
    Me.cboAdditionDescription.Name = "cboAdditionDescription"
    Me.cboAdditionDescription.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.cboAdditionDescription.Size = New System.Drawing.Size(177, 22)
    Me.cboAdditionDescription.TabIndex = 20
    '
    'cboDeductionDescription
    '
    Me.cboDeductionDescription.BackColor = System.Drawing.SystemColors.Window
    Me.cboDeductionDescription.Cursor = System.Windows.Forms.Cursors.Default
    Me.cboDeductionDescription.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cboDeductionDescription.ForeColor = System.Drawing.SystemColors.WindowText
    Me.cboDeductionDescription.Location = New System.Drawing.Point(8, 56)
    Me.cboDeductionDescription.Name = "cboDeductionDescription"
    Me.cboDeductionDescription.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.cboDeductionDescription.Size = New System.Drawing.Size(177, 22)
    Me.cboDeductionDescription.TabIndex = 19
    '
    '_optAddDed_0
    '
    Me._optAddDed_0.BackColor = System.Drawing.SystemColors.Control
    Me._optAddDed_0.Checked = True
    Me._optAddDed_0.Cursor = System.Windows.Forms.Cursors.Default
    Me._optAddDed_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me._optAddDed_0.ForeColor = System.Drawing.SystemColors.ControlText
    Me.optAddDed.SetIndex(Me._optAddDed_0, CType(0, Short))
    Me._optAddDed_0.Location = New System.Drawing.Point(8, 24)
    Me._optAddDed_0.Name = "_optAddDed_0"
    Me._optAddDed_0.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._optAddDed_0.Size = New System.Drawing.Size(73, 17)
    Me._optAddDed_0.TabIndex = 18
    Me._optAddDed_0.TabStop = True
    Me._optAddDed_0.Text = "Addition"
    Me._optAddDed_0.UseVisualStyleBackColor = False
    '
    '_optAddDed_1
    '
    Me._optAddDed_1.BackColor = System.Drawing.SystemColors.Control
    Me._optAddDed_1.Cursor = System.Windows.Forms.Cursors.Default
    Me._optAddDed_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me._optAddDed_1.ForeColor = System.Drawing.SystemColors.ControlText
    Me.optAddDed.SetIndex(Me._optAddDed_1, CType(1, Short))
    Me._optAddDed_1.Location = New System.Drawing.Point(96, 24)
    Me._optAddDed_1.Name = "_optAddDed_1"
    Me._optAddDed_1.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._optAddDed_1.Size = New System.Drawing.Size(89, 17)
    Me._optAddDed_1.TabIndex = 17
    Me._optAddDed_1.TabStop = True
    Me._optAddDed_1.Text = "Deduction"
    Me._optAddDed_1.UseVisualStyleBackColor = False
    '
    'Frame1
    '
    Me.Frame1.BackColor = System.Drawing.SystemColors.Control
    Me.Frame1.Controls.Add(Me.lblSelection)
    Me.Frame1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Frame1.Location = New System.Drawing.Point(8, 32)
    Me.Frame1.Name = "Frame1"
    Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Frame1.Size = New System.Drawing.Size(385, 57)
    Me.Frame1.TabIndex = 7
    Me.Frame1.TabStop = False
    Me.Frame1.Text = "Employee Selection"
    '
    'lblSelection
    '
    Me.lblSelection.BackColor = System.Drawing.SystemColors.Control
    Me.lblSelection.Cursor = System.Windows.Forms.Cursors.Default
    Me.lblSelection.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblSelection.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblSelection.Location = New System.Drawing.Point(16, 24)
    Me.lblSelection.Name = "lblSelection"
    Me.lblSelection.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.lblSelection.Size = New System.Drawing.Size(345, 25)
    Me.lblSelection.TabIndex = 8
    Me.lblSelection.Text = "All Company Employees"
    '
    'fraChangeAmount
    '
    Me.fraChangeAmount.BackColor = System.Drawing.SystemColors.Control
    Me.fraChangeAmount.Controls.Add(Me.chkCurrentAmount)
    Me.fraChangeAmount.Controls.Add(Me.txtNewAmount)
    Me.fraChangeAmount.Controls.Add(Me.txtCurrentAmount)
    Me.fraChangeAmount.Controls.Add(Me._lblFormLabel_3)
    Me.fraChangeAmount.Controls.Add(Me._lblFormLabel_2)
    Me.fraChangeAmount.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.fraChangeAmount.ForeColor = System.Drawing.SystemColors.ControlText
    Me.fraChangeAmount.Location = New System.Drawing.Point(197, 303)
    Me.fraChangeAmount.Name = "fraChangeAmount"
    Me.fraChangeAmount.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.fraChangeAmount.Size = New System.Drawing.Size(196, 126)
    Me.fraChangeAmount.TabIndex = 6
    Me.fraChangeAmount.TabStop = False
    Me.fraChangeAmount.Text = "Change Amount"
    '
    'chkCurrentAmount
    '
    Me.chkCurrentAmount.BackColor = System.Drawing.SystemColors.Control
    Me.chkCurrentAmount.Checked = True
    Me.chkCurrentAmount.CheckState = System.Windows.Forms.CheckState.Checked
    Me.chkCurrentAmount.Cursor = System.Windows.Forms.Cursors.Default
    Me.chkCurrentAmount.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.chkCurrentAmount.ForeColor = System.Drawing.SystemColors.ControlText
    Me.chkCurrentAmount.Location = New System.Drawing.Point(11, 79)
    Me.chkCurrentAmount.Name = "chkCurrentAmount"
    Me.chkCurrentAmount.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.chkCurrentAmount.Size = New System.Drawing.Size(182, 41)
    Me.chkCurrentAmount.TabIndex = 22
    Me.chkCurrentAmount.Text = "Only Update Addition Deduction with Current Amount"
    Me.chkCurrentAmount.UseVisualStyleBackColor = False
    '
    'txtNewAmount
    '
    Me.txtNewAmount.AcceptsReturn = True
    Me.txtNewAmount.BackColor = System.Drawing.SystemColors.Window
    Me.txtNewAmount.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.txtNewAmount.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtNewAmount.ForeColor = System.Drawing.SystemColors.WindowText
    Me.txtNewAmount.Location = New System.Drawing.Point(104, 59)
    Me.txtNewAmount.MaxLength = 20
    Me.txtNewAmount.Name = "txtNewAmount"
    Me.txtNewAmount.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.txtNewAmount.Size = New System.Drawing.Size(81, 20)
    Me.txtNewAmount.TabIndex = 15
    Me.txtNewAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    '
    'txtCurrentAmount
    '
    Me.txtCurrentAmount.AcceptsReturn = True
    Me.txtCurrentAmount.BackColor = System.Drawing.SystemColors.Window
    Me.txtCurrentAmount.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.txtCurrentAmount.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtCurrentAmount.ForeColor = System.Drawing.SystemColors.WindowText
    Me.txtCurrentAmount.Location = New System.Drawing.Point(104, 29)
    Me.txtCurrentAmount.MaxLength = 20
    Me.txtCurrentAmount.Name = "txtCurrentAmount"
    Me.txtCurrentAmount.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.txtCurrentAmount.Size = New System.Drawing.Size(81, 20)
    Me.txtCurrentAmount.TabIndex = 14
    Me.txtCurrentAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    '
    '_lblFormLabel_3
    '
    Me._lblFormLabel_3.BackColor = System.Drawing.SystemColors.Control
    Me._lblFormLabel_3.Cursor = System.Windows.Forms.Cursors.Default
    Me._lblFormLabel_3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me._lblFormLabel_3.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblFormLabel.SetIndex(Me._lblFormLabel_3, CType(3, Short))
    Me._lblFormLabel_3.Location = New System.Drawing.Point(23, 59)
    Me._lblFormLabel_3.Name = "_lblFormLabel_3"
    Me._lblFormLabel_3.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._lblFormLabel_3.Size = New System.Drawing.Size(85, 19)
    Me._lblFormLabel_3.TabIndex = 13
    Me._lblFormLabel_3.Text = "New Amount"
    '
    '_lblFormLabel_2
    '
    Me._lblFormLabel_2.BackColor = System.Drawing.SystemColors.Control
    Me._lblFormLabel_2.Cursor = System.Windows.Forms.Cursors.Default
    Me._lblFormLabel_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me._lblFormLabel_2.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblFormLabel.SetIndex(Me._lblFormLabel_2, CType(2, Short))
    Me._lblFormLabel_2.Location = New System.Drawing.Point(8, 29)
    Me._lblFormLabel_2.Name = "_lblFormLabel_2"
    Me._lblFormLabel_2.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._lblFormLabel_2.Size = New System.Drawing.Size(89, 17)
    Me._lblFormLabel_2.TabIndex = 12
    Me._lblFormLabel_2.Text = "Current Amount"
    '
    'cmdProcess
    '
    Me.cmdProcess.BackColor = System.Drawing.SystemColors.Control
    Me.cmdProcess.Cursor = System.Windows.Forms.Cursors.Default
    Me.cmdProcess.Enabled = False
    Me.cmdProcess.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cmdProcess.ForeColor = System.Drawing.SystemColors.ControlText
    Me.cmdProcess.Location = New System.Drawing.Point(328, 435)
    Me.cmdProcess.Name = "cmdProcess"
    Me.cmdProcess.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.cmdProcess.Size = New System.Drawing.Size(65, 33)
    Me.cmdProcess.TabIndex = 3
    Me.cmdProcess.Text = "&Process"
    Me.cmdProcess.UseVisualStyleBackColor = False
    '
    'cmdClose
    '
    Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
    Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
    Me.cmdClose.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
    Me.cmdClose.Location = New System.Drawing.Point(249, 435)
    Me.cmdClose.Name = "cmdClose"
    Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.cmdClose.Size = New System.Drawing.Size(73, 33)
    Me.cmdClose.TabIndex = 2
    Me.cmdClose.Text = "&Close"
    Me.cmdClose.UseVisualStyleBackColor = False
    '
    'fraIncreaseDecrease
    '
    Me.fraIncreaseDecrease.BackColor = System.Drawing.SystemColors.Control
    Me.fraIncreaseDecrease.Controls.Add(Me.txtUplift)
    Me.fraIncreaseDecrease.Controls.Add(Me.chkPercentage)
    Me.fraIncreaseDecrease.Controls.Add(Me._optIncrease_1)
    Me.fraIncreaseDecrease.Controls.Add(Me._optIncrease_0)
    Me.fraIncreaseDecrease.Controls.Add(Me.lblAmount)
    Me.fraIncreaseDecrease.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.fraIncreaseDecrease.ForeColor = System.Drawing.SystemColors.ControlText
    Me.fraIncreaseDecrease.Location = New System.Drawing.Point(13, 303)
    Me.fraIncreaseDecrease.Name = "fraIncreaseDecrease"
    Me.fraIncreaseDecrease.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.fraIncreaseDecrease.Size = New System.Drawing.Size(177, 126)
    Me.fraIncreaseDecrease.TabIndex = 5
    Me.fraIncreaseDecrease.TabStop = False
    Me.fraIncreaseDecrease.Text = "Increase or Decrease"
    '
    'txtUplift
    '
    Me.txtUplift.AcceptsReturn = True
    Me.txtUplift.BackColor = System.Drawing.SystemColors.Window
    Me.txtUplift.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.txtUplift.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtUplift.ForeColor = System.Drawing.SystemColors.WindowText
    Me.txtUplift.Location = New System.Drawing.Point(72, 88)
    Me.txtUplift.MaxLength = 20
    Me.txtUplift.Name = "txtUplift"
    Me.txtUplift.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.txtUplift.Size = New System.Drawing.Size(97, 20)
    Me.txtUplift.TabIndex = 11
    Me.txtUplift.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    '
    'chkPercentage
    '
    Me.chkPercentage.BackColor = System.Drawing.SystemColors.Control
    Me.chkPercentage.Cursor = System.Windows.Forms.Cursors.Default
    Me.chkPercentage.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.chkPercentage.ForeColor = System.Drawing.SystemColors.ControlText
    Me.chkPercentage.Location = New System.Drawing.Point(8, 64)
    Me.chkPercentage.Name = "chkPercentage"
    Me.chkPercentage.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.chkPercentage.Size = New System.Drawing.Size(113, 17)
    Me.chkPercentage.TabIndex = 9
    Me.chkPercentage.Text = "Amend by %age?"
    Me.chkPercentage.UseVisualStyleBackColor = False
    '
    '_optIncrease_1
    '
    Me._optIncrease_1.BackColor = System.Drawing.SystemColors.Control
    Me._optIncrease_1.Cursor = System.Windows.Forms.Cursors.Default
    Me._optIncrease_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me._optIncrease_1.ForeColor = System.Drawing.SystemColors.ControlText
    Me.optIncrease.SetIndex(Me._optIncrease_1, CType(1, Short))
    Me._optIncrease_1.Location = New System.Drawing.Point(8, 40)
    Me._optIncrease_1.Name = "_optIncrease_1"
    Me._optIncrease_1.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._optIncrease_1.Size = New System.Drawing.Size(129, 17)
    Me._optIncrease_1.TabIndex = 1
    Me._optIncrease_1.TabStop = True
    Me._optIncrease_1.Text = "Decrease"
    Me._optIncrease_1.UseVisualStyleBackColor = False
    '
    '_optIncrease_0
    '
    Me._optIncrease_0.BackColor = System.Drawing.SystemColors.Control
    Me._optIncrease_0.Checked = True
    Me._optIncrease_0.Cursor = System.Windows.Forms.Cursors.Default
    Me._optIncrease_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me._optIncrease_0.ForeColor = System.Drawing.SystemColors.ControlText
    Me.optIncrease.SetIndex(Me._optIncrease_0, CType(0, Short))
    Me._optIncrease_0.Location = New System.Drawing.Point(8, 16)
    Me._optIncrease_0.Name = "_optIncrease_0"
    Me._optIncrease_0.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._optIncrease_0.Size = New System.Drawing.Size(113, 17)
    Me._optIncrease_0.TabIndex = 0
    Me._optIncrease_0.TabStop = True
    Me._optIncrease_0.Text = "Increase"
    Me._optIncrease_0.UseVisualStyleBackColor = False
    '
    'lblAmount
    '
    Me.lblAmount.BackColor = System.Drawing.SystemColors.Control
    Me.lblAmount.Cursor = System.Windows.Forms.Cursors.Default
    Me.lblAmount.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblAmount.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblFormLabel.SetIndex(Me.lblAmount, CType(1, Short))
    Me.lblAmount.Location = New System.Drawing.Point(8, 88)
    Me.lblAmount.Name = "lblAmount"
    Me.lblAmount.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.lblAmount.Size = New System.Drawing.Size(65, 17)
    Me.lblAmount.TabIndex = 10
    Me.lblAmount.Text = "Amount"
    '
    'prgBulkEmpAddDed
    '
    Me.prgBulkEmpAddDed.Location = New System.Drawing.Point(-8, 477)
    Me.prgBulkEmpAddDed.Name = "prgBulkEmpAddDed"
    Me.prgBulkEmpAddDed.Size = New System.Drawing.Size(401, 20)
    Me.prgBulkEmpAddDed.TabIndex = 21
    '
    '_lblFormLabel_0
    '
    Me._lblFormLabel_0.BackColor = System.Drawing.SystemColors.Control
    Me._lblFormLabel_0.Cursor = System.Windows.Forms.Cursors.Default
    Me._lblFormLabel_0.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me._lblFormLabel_0.ForeColor = System.Drawing.Color.Red
    Me.lblFormLabel.SetIndex(Me._lblFormLabel_0, CType(0, Short))
    Me._lblFormLabel_0.Location = New System.Drawing.Point(8, 8)
    Me._lblFormLabel_0.Name = "_lblFormLabel_0"
    Me._lblFormLabel_0.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._lblFormLabel_0.Size = New System.Drawing.Size(385, 17)
    Me._lblFormLabel_0.TabIndex = 4
    Me._lblFormLabel_0.Text = "Ensure you have the correct employees selected before processing"
    '
    'fraSelect
    '
    Me.fraSelect.Controls.Add(Me.grpRounding)
    Me.fraSelect.Controls.Add(Me.optPercentageOfSalary)
    Me.fraSelect.Controls.Add(Me.optFixNewAmount)
    Me.fraSelect.Controls.Add(Me.optIncreaseOrDecrease)
    Me.fraSelect.Location = New System.Drawing.Point(10, 191)
    Me.fraSelect.Name = "fraSelect"
    Me.fraSelect.Size = New System.Drawing.Size(383, 106)
    Me.fraSelect.TabIndex = 22
    Me.fraSelect.TabStop = False
    '
    'grpRounding
    '
    Me.grpRounding.BackColor = System.Drawing.SystemColors.Control
    Me.grpRounding.Controls.Add(Me.radRoundPennyDown)
    Me.grpRounding.Controls.Add(Me.radRoundPennyUp)
    Me.grpRounding.Controls.Add(Me.radRound0005Down)
    Me.grpRounding.Controls.Add(Me.radRound0005Up)
    Me.grpRounding.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.grpRounding.ForeColor = System.Drawing.SystemColors.ControlText
    Me.grpRounding.Location = New System.Drawing.Point(186, 19)
    Me.grpRounding.Name = "grpRounding"
    Me.grpRounding.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.grpRounding.Size = New System.Drawing.Size(192, 81)
    Me.grpRounding.TabIndex = 8
    Me.grpRounding.TabStop = False
    Me.grpRounding.Text = "Rounding"
    '
    'radRoundPennyDown
    '
    Me.radRoundPennyDown.AutoSize = True
    Me.radRoundPennyDown.Location = New System.Drawing.Point(101, 45)
    Me.radRoundPennyDown.Name = "radRoundPennyDown"
    Me.radRoundPennyDown.Size = New System.Drawing.Size(87, 18)
    Me.radRoundPennyDown.TabIndex = 3
    Me.radRoundPennyDown.Text = "Penny Down"
    Me.radRoundPennyDown.UseVisualStyleBackColor = True
    '
    'radRoundPennyUp
    '
    Me.radRoundPennyUp.AutoSize = True
    Me.radRoundPennyUp.Checked = True
    Me.radRoundPennyUp.Location = New System.Drawing.Point(101, 21)
    Me.radRoundPennyUp.Name = "radRoundPennyUp"
    Me.radRoundPennyUp.Size = New System.Drawing.Size(74, 18)
    Me.radRoundPennyUp.TabIndex = 2
    Me.radRoundPennyUp.TabStop = True
    Me.radRoundPennyUp.Text = " Penny Up"
    Me.radRoundPennyUp.UseVisualStyleBackColor = True
    '
    'radRound0005Down
    '
    Me.radRound0005Down.AutoSize = True
    Me.radRound0005Down.Location = New System.Drawing.Point(11, 45)
    Me.radRound0005Down.Name = "radRound0005Down"
    Me.radRound0005Down.Size = New System.Drawing.Size(84, 18)
    Me.radRound0005Down.TabIndex = 1
    Me.radRound0005Down.Text = "0.005 Down"
    Me.radRound0005Down.UseVisualStyleBackColor = True
    '
    'radRound0005Up
    '
    Me.radRound0005Up.AutoSize = True
    Me.radRound0005Up.Location = New System.Drawing.Point(11, 21)
    Me.radRound0005Up.Name = "radRound0005Up"
    Me.radRound0005Up.Size = New System.Drawing.Size(68, 18)
    Me.radRound0005Up.TabIndex = 0
    Me.radRound0005Up.Text = "0.005 Up"
    Me.radRound0005Up.UseVisualStyleBackColor = True
    '
    'optPercentageOfSalary
    '
    Me.optPercentageOfSalary.AutoSize = True
    Me.optPercentageOfSalary.Location = New System.Drawing.Point(15, 49)
    Me.optPercentageOfSalary.Name = "optPercentageOfSalary"
    Me.optPercentageOfSalary.Size = New System.Drawing.Size(127, 18)
    Me.optPercentageOfSalary.TabIndex = 2
    Me.optPercentageOfSalary.TabStop = True
    Me.optPercentageOfSalary.Text = "Percentage of Salary"
    Me.optPercentageOfSalary.UseVisualStyleBackColor = True
    '
    'optFixNewAmount
    '
    Me.optFixNewAmount.AutoSize = True
    Me.optFixNewAmount.Location = New System.Drawing.Point(15, 73)
    Me.optFixNewAmount.Name = "optFixNewAmount"
    Me.optFixNewAmount.Size = New System.Drawing.Size(102, 18)
    Me.optFixNewAmount.TabIndex = 1
    Me.optFixNewAmount.TabStop = True
    Me.optFixNewAmount.Text = "Fix new amount"
    Me.optFixNewAmount.UseVisualStyleBackColor = True
    '
    'optIncreaseOrDecrease
    '
    Me.optIncreaseOrDecrease.AutoSize = True
    Me.optIncreaseOrDecrease.Location = New System.Drawing.Point(15, 26)
    Me.optIncreaseOrDecrease.Name = "optIncreaseOrDecrease"
    Me.optIncreaseOrDecrease.Size = New System.Drawing.Size(168, 18)
    Me.optIncreaseOrDecrease.TabIndex = 0
    Me.optIncreaseOrDecrease.TabStop = True
    Me.optIncreaseOrDecrease.Text = "Increase or Decrease amount"
    Me.optIncreaseOrDecrease.UseVisualStyleBackColor = True
    '
    'frmBulkAddDed
    '
    Me.AcceptButton = Me.cmdProcess
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackColor = System.Drawing.SystemColors.Control
    Me.ClientSize = New System.Drawing.Size(400, 556)
    Me.Controls.Add(Me.fraSelect)
    Me.Controls.Add(Me.Frame3)
    Me.Controls.Add(Me.Frame1)
    Me.Controls.Add(Me.fraChangeAmount)
    Me.Controls.Add(Me.cmdProcess)
    Me.Controls.Add(Me.cmdClose)
    Me.Controls.Add(Me.fraIncreaseDecrease)
    Me.Controls.Add(Me.prgBulkEmpAddDed)
    Me.Controls.Add(Me._lblFormLabel_0)
    Me.Cursor = System.Windows.Forms.Cursors.Default
    Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
    Me.KeyPreview = True
    Me.Location = New System.Drawing.Point(3, 22)
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "frmBulkAddDed"
    Me.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.ShowInTaskbar = False
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
    Me.Text = "Update Additions Deductions"
    Me.Frame3.ResumeLayout(False)
    Me.Frame1.ResumeLayout(False)
    Me.fraChangeAmount.ResumeLayout(False)
    Me.fraChangeAmount.PerformLayout()
    Me.fraIncreaseDecrease.ResumeLayout(False)
    Me.fraIncreaseDecrease.PerformLayout()
    CType(Me.lblFormLabel, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.optAddDed, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.optIncrease, System.ComponentModel.ISupportInitialize).EndInit()
    Me.fraSelect.ResumeLayout(False)
    Me.fraSelect.PerformLayout()
    Me.grpRounding.ResumeLayout(False)
    Me.grpRounding.PerformLayout()
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents fraSelect As System.Windows.Forms.GroupBox
  Friend WithEvents optFixNewAmount As System.Windows.Forms.RadioButton
  Friend WithEvents optIncreaseOrDecrease As System.Windows.Forms.RadioButton
  Friend WithEvents optPercentageOfSalary As System.Windows.Forms.RadioButton
  Public WithEvents grpRounding As System.Windows.Forms.GroupBox
  Friend WithEvents radRoundPennyDown As System.Windows.Forms.RadioButton
  Friend WithEvents radRoundPennyUp As System.Windows.Forms.RadioButton
  Friend WithEvents radRound0005Down As System.Windows.Forms.RadioButton
  Friend WithEvents radRound0005Up As System.Windows.Forms.RadioButton
#End Region
End Class
