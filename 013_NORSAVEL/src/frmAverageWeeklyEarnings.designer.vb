<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAverageWeeklyEarnings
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
	Public WithEvents cmdCalculate As System.Windows.Forms.Button
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents cmdContinue As System.Windows.Forms.Button
	Public WithEvents txtAverageWeeklyEarnings As System.Windows.Forms.TextBox
	Public WithEvents _txtAmount_7 As System.Windows.Forms.TextBox
	Public WithEvents _txtAmount_6 As System.Windows.Forms.TextBox
	Public WithEvents _txtAmount_5 As System.Windows.Forms.TextBox
	Public WithEvents _txtAmount_4 As System.Windows.Forms.TextBox
	Public WithEvents _txtAmount_3 As System.Windows.Forms.TextBox
	Public WithEvents _txtAmount_2 As System.Windows.Forms.TextBox
	Public WithEvents _txtAmount_1 As System.Windows.Forms.TextBox
	Public WithEvents _txtAmount_0 As System.Windows.Forms.TextBox
	Public WithEvents _cboPayFrequency_7 As System.Windows.Forms.ComboBox
	Public WithEvents _cboPayFrequency_6 As System.Windows.Forms.ComboBox
	Public WithEvents _cboPayFrequency_5 As System.Windows.Forms.ComboBox
	Public WithEvents _cboPayFrequency_4 As System.Windows.Forms.ComboBox
	Public WithEvents _cboPayFrequency_3 As System.Windows.Forms.ComboBox
	Public WithEvents _cboPayFrequency_2 As System.Windows.Forms.ComboBox
	Public WithEvents _cboPayFrequency_1 As System.Windows.Forms.ComboBox
	Public WithEvents _cboPayFrequency_0 As System.Windows.Forms.ComboBox
	Public WithEvents lblEmployeeLabel As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_4 As System.Windows.Forms.Label
	Public WithEvents lblEarningDate As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_2 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_1 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_0 As System.Windows.Forms.Label
	Public WithEvents cboPayFrequency As Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray
	Public WithEvents lblFormLabel As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents mecPayDate As Microsoft.VisualBasic.Compatibility.VB6.MaskedTextBoxArray
	Public WithEvents txtAmount As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAverageWeeklyEarnings))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdCalculate = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdContinue = New System.Windows.Forms.Button()
        Me.txtAverageWeeklyEarnings = New System.Windows.Forms.TextBox()
        Me._txtAmount_7 = New System.Windows.Forms.TextBox()
        Me._txtAmount_6 = New System.Windows.Forms.TextBox()
        Me._txtAmount_5 = New System.Windows.Forms.TextBox()
        Me._txtAmount_4 = New System.Windows.Forms.TextBox()
        Me._txtAmount_3 = New System.Windows.Forms.TextBox()
        Me._txtAmount_2 = New System.Windows.Forms.TextBox()
        Me._txtAmount_1 = New System.Windows.Forms.TextBox()
        Me._txtAmount_0 = New System.Windows.Forms.TextBox()
        Me._cboPayFrequency_7 = New System.Windows.Forms.ComboBox()
        Me._cboPayFrequency_6 = New System.Windows.Forms.ComboBox()
        Me._cboPayFrequency_5 = New System.Windows.Forms.ComboBox()
        Me._cboPayFrequency_4 = New System.Windows.Forms.ComboBox()
        Me._cboPayFrequency_3 = New System.Windows.Forms.ComboBox()
        Me._cboPayFrequency_2 = New System.Windows.Forms.ComboBox()
        Me._cboPayFrequency_1 = New System.Windows.Forms.ComboBox()
        Me._cboPayFrequency_0 = New System.Windows.Forms.ComboBox()
        Me.lblEmployeeLabel = New System.Windows.Forms.Label()
        Me._lblFormLabel_4 = New System.Windows.Forms.Label()
        Me.lblEarningDate = New System.Windows.Forms.Label()
        Me._lblFormLabel_2 = New System.Windows.Forms.Label()
        Me._lblFormLabel_1 = New System.Windows.Forms.Label()
        Me._lblFormLabel_0 = New System.Windows.Forms.Label()
        Me.cboPayFrequency = New Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray(Me.components)
        Me.lblFormLabel = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.mecPayDate = New Microsoft.VisualBasic.Compatibility.VB6.MaskedTextBoxArray(Me.components)
        Me.txtAmount = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.mecPayDate1 = New System.Windows.Forms.MaskedTextBox()
        Me.mecPayDate2 = New System.Windows.Forms.MaskedTextBox()
        Me.mecPayDate3 = New System.Windows.Forms.MaskedTextBox()
        Me.mecPayDate4 = New System.Windows.Forms.MaskedTextBox()
        Me.mecPayDate5 = New System.Windows.Forms.MaskedTextBox()
        Me.mecPayDate6 = New System.Windows.Forms.MaskedTextBox()
        Me.mecPayDate7 = New System.Windows.Forms.MaskedTextBox()
        Me.mecPayDate8 = New System.Windows.Forms.MaskedTextBox()
        CType(Me.cboPayFrequency, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblFormLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mecPayDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAmount, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdCalculate
        '
        Me.cmdCalculate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCalculate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCalculate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCalculate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCalculate.Location = New System.Drawing.Point(159, 400)
        Me.cmdCalculate.Name = "cmdCalculate"
        Me.cmdCalculate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCalculate.Size = New System.Drawing.Size(81, 33)
        Me.cmdCalculate.TabIndex = 270
        Me.cmdCalculate.Text = "C&alculate"
        Me.cmdCalculate.UseVisualStyleBackColor = False
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(71, 400)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(81, 33)
        Me.cmdCancel.TabIndex = 260
        Me.cmdCancel.Text = "&Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'cmdContinue
        '
        Me.cmdContinue.BackColor = System.Drawing.SystemColors.Control
        Me.cmdContinue.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdContinue.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdContinue.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdContinue.Location = New System.Drawing.Point(247, 400)
        Me.cmdContinue.Name = "cmdContinue"
        Me.cmdContinue.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdContinue.Size = New System.Drawing.Size(81, 33)
        Me.cmdContinue.TabIndex = 280
        Me.cmdContinue.Text = "C&ontinue"
        Me.cmdContinue.UseVisualStyleBackColor = False
        '
        'txtAverageWeeklyEarnings
        '
        Me.txtAverageWeeklyEarnings.AcceptsReturn = True
        Me.txtAverageWeeklyEarnings.BackColor = System.Drawing.SystemColors.Window
        Me.txtAverageWeeklyEarnings.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAverageWeeklyEarnings.Enabled = False
        Me.txtAverageWeeklyEarnings.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAverageWeeklyEarnings.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAverageWeeklyEarnings.Location = New System.Drawing.Point(167, 368)
        Me.txtAverageWeeklyEarnings.MaxLength = 0
        Me.txtAverageWeeklyEarnings.Name = "txtAverageWeeklyEarnings"
        Me.txtAverageWeeklyEarnings.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAverageWeeklyEarnings.Size = New System.Drawing.Size(81, 20)
        Me.txtAverageWeeklyEarnings.TabIndex = 250
        Me.txtAverageWeeklyEarnings.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_txtAmount_7
        '
        Me._txtAmount_7.AcceptsReturn = True
        Me._txtAmount_7.BackColor = System.Drawing.SystemColors.Window
        Me._txtAmount_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtAmount_7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtAmount_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAmount.SetIndex(Me._txtAmount_7, CType(7, Short))
        Me._txtAmount_7.Location = New System.Drawing.Point(248, 248)
        Me._txtAmount_7.MaxLength = 10
        Me._txtAmount_7.Name = "_txtAmount_7"
        Me._txtAmount_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtAmount_7.Size = New System.Drawing.Size(73, 20)
        Me._txtAmount_7.TabIndex = 240
        Me._txtAmount_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_txtAmount_6
        '
        Me._txtAmount_6.AcceptsReturn = True
        Me._txtAmount_6.BackColor = System.Drawing.SystemColors.Window
        Me._txtAmount_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtAmount_6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtAmount_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAmount.SetIndex(Me._txtAmount_6, CType(6, Short))
        Me._txtAmount_6.Location = New System.Drawing.Point(248, 224)
        Me._txtAmount_6.MaxLength = 10
        Me._txtAmount_6.Name = "_txtAmount_6"
        Me._txtAmount_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtAmount_6.Size = New System.Drawing.Size(73, 20)
        Me._txtAmount_6.TabIndex = 210
        Me._txtAmount_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_txtAmount_5
        '
        Me._txtAmount_5.AcceptsReturn = True
        Me._txtAmount_5.BackColor = System.Drawing.SystemColors.Window
        Me._txtAmount_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtAmount_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtAmount_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAmount.SetIndex(Me._txtAmount_5, CType(5, Short))
        Me._txtAmount_5.Location = New System.Drawing.Point(248, 200)
        Me._txtAmount_5.MaxLength = 10
        Me._txtAmount_5.Name = "_txtAmount_5"
        Me._txtAmount_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtAmount_5.Size = New System.Drawing.Size(73, 20)
        Me._txtAmount_5.TabIndex = 180
        Me._txtAmount_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_txtAmount_4
        '
        Me._txtAmount_4.AcceptsReturn = True
        Me._txtAmount_4.BackColor = System.Drawing.SystemColors.Window
        Me._txtAmount_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtAmount_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtAmount_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAmount.SetIndex(Me._txtAmount_4, CType(4, Short))
        Me._txtAmount_4.Location = New System.Drawing.Point(248, 176)
        Me._txtAmount_4.MaxLength = 10
        Me._txtAmount_4.Name = "_txtAmount_4"
        Me._txtAmount_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtAmount_4.Size = New System.Drawing.Size(73, 20)
        Me._txtAmount_4.TabIndex = 150
        Me._txtAmount_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_txtAmount_3
        '
        Me._txtAmount_3.AcceptsReturn = True
        Me._txtAmount_3.BackColor = System.Drawing.SystemColors.Window
        Me._txtAmount_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtAmount_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtAmount_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAmount.SetIndex(Me._txtAmount_3, CType(3, Short))
        Me._txtAmount_3.Location = New System.Drawing.Point(248, 152)
        Me._txtAmount_3.MaxLength = 10
        Me._txtAmount_3.Name = "_txtAmount_3"
        Me._txtAmount_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtAmount_3.Size = New System.Drawing.Size(73, 20)
        Me._txtAmount_3.TabIndex = 120
        Me._txtAmount_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_txtAmount_2
        '
        Me._txtAmount_2.AcceptsReturn = True
        Me._txtAmount_2.BackColor = System.Drawing.SystemColors.Window
        Me._txtAmount_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtAmount_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtAmount_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAmount.SetIndex(Me._txtAmount_2, CType(2, Short))
        Me._txtAmount_2.Location = New System.Drawing.Point(248, 128)
        Me._txtAmount_2.MaxLength = 10
        Me._txtAmount_2.Name = "_txtAmount_2"
        Me._txtAmount_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtAmount_2.Size = New System.Drawing.Size(73, 20)
        Me._txtAmount_2.TabIndex = 90
        Me._txtAmount_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_txtAmount_1
        '
        Me._txtAmount_1.AcceptsReturn = True
        Me._txtAmount_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtAmount_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtAmount_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtAmount_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAmount.SetIndex(Me._txtAmount_1, CType(1, Short))
        Me._txtAmount_1.Location = New System.Drawing.Point(248, 104)
        Me._txtAmount_1.MaxLength = 10
        Me._txtAmount_1.Name = "_txtAmount_1"
        Me._txtAmount_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtAmount_1.Size = New System.Drawing.Size(73, 20)
        Me._txtAmount_1.TabIndex = 60
        Me._txtAmount_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_txtAmount_0
        '
        Me._txtAmount_0.AcceptsReturn = True
        Me._txtAmount_0.BackColor = System.Drawing.SystemColors.Window
        Me._txtAmount_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtAmount_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtAmount_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAmount.SetIndex(Me._txtAmount_0, CType(0, Short))
        Me._txtAmount_0.Location = New System.Drawing.Point(248, 80)
        Me._txtAmount_0.MaxLength = 10
        Me._txtAmount_0.Name = "_txtAmount_0"
        Me._txtAmount_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtAmount_0.Size = New System.Drawing.Size(73, 20)
        Me._txtAmount_0.TabIndex = 30
        Me._txtAmount_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_cboPayFrequency_7
        '
        Me._cboPayFrequency_7.BackColor = System.Drawing.SystemColors.Window
        Me._cboPayFrequency_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboPayFrequency_7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboPayFrequency_7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cboPayFrequency_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboPayFrequency.SetIndex(Me._cboPayFrequency_7, CType(7, Short))
        Me._cboPayFrequency_7.Location = New System.Drawing.Point(128, 248)
        Me._cboPayFrequency_7.Name = "_cboPayFrequency_7"
        Me._cboPayFrequency_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboPayFrequency_7.Size = New System.Drawing.Size(89, 22)
        Me._cboPayFrequency_7.TabIndex = 230
        '
        '_cboPayFrequency_6
        '
        Me._cboPayFrequency_6.BackColor = System.Drawing.SystemColors.Window
        Me._cboPayFrequency_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboPayFrequency_6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboPayFrequency_6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cboPayFrequency_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboPayFrequency.SetIndex(Me._cboPayFrequency_6, CType(6, Short))
        Me._cboPayFrequency_6.Location = New System.Drawing.Point(128, 224)
        Me._cboPayFrequency_6.Name = "_cboPayFrequency_6"
        Me._cboPayFrequency_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboPayFrequency_6.Size = New System.Drawing.Size(89, 22)
        Me._cboPayFrequency_6.TabIndex = 200
        '
        '_cboPayFrequency_5
        '
        Me._cboPayFrequency_5.BackColor = System.Drawing.SystemColors.Window
        Me._cboPayFrequency_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboPayFrequency_5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboPayFrequency_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cboPayFrequency_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboPayFrequency.SetIndex(Me._cboPayFrequency_5, CType(5, Short))
        Me._cboPayFrequency_5.Location = New System.Drawing.Point(128, 200)
        Me._cboPayFrequency_5.Name = "_cboPayFrequency_5"
        Me._cboPayFrequency_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboPayFrequency_5.Size = New System.Drawing.Size(89, 22)
        Me._cboPayFrequency_5.TabIndex = 170
        '
        '_cboPayFrequency_4
        '
        Me._cboPayFrequency_4.BackColor = System.Drawing.SystemColors.Window
        Me._cboPayFrequency_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboPayFrequency_4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboPayFrequency_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cboPayFrequency_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboPayFrequency.SetIndex(Me._cboPayFrequency_4, CType(4, Short))
        Me._cboPayFrequency_4.Location = New System.Drawing.Point(128, 176)
        Me._cboPayFrequency_4.Name = "_cboPayFrequency_4"
        Me._cboPayFrequency_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboPayFrequency_4.Size = New System.Drawing.Size(89, 22)
        Me._cboPayFrequency_4.TabIndex = 140
        '
        '_cboPayFrequency_3
        '
        Me._cboPayFrequency_3.BackColor = System.Drawing.SystemColors.Window
        Me._cboPayFrequency_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboPayFrequency_3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboPayFrequency_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cboPayFrequency_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboPayFrequency.SetIndex(Me._cboPayFrequency_3, CType(3, Short))
        Me._cboPayFrequency_3.Location = New System.Drawing.Point(128, 152)
        Me._cboPayFrequency_3.Name = "_cboPayFrequency_3"
        Me._cboPayFrequency_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboPayFrequency_3.Size = New System.Drawing.Size(89, 22)
        Me._cboPayFrequency_3.TabIndex = 110
        '
        '_cboPayFrequency_2
        '
        Me._cboPayFrequency_2.BackColor = System.Drawing.SystemColors.Window
        Me._cboPayFrequency_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboPayFrequency_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboPayFrequency_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cboPayFrequency_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboPayFrequency.SetIndex(Me._cboPayFrequency_2, CType(2, Short))
        Me._cboPayFrequency_2.Location = New System.Drawing.Point(128, 128)
        Me._cboPayFrequency_2.Name = "_cboPayFrequency_2"
        Me._cboPayFrequency_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboPayFrequency_2.Size = New System.Drawing.Size(89, 22)
        Me._cboPayFrequency_2.TabIndex = 80
        '
        '_cboPayFrequency_1
        '
        Me._cboPayFrequency_1.BackColor = System.Drawing.SystemColors.Window
        Me._cboPayFrequency_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboPayFrequency_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboPayFrequency_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cboPayFrequency_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboPayFrequency.SetIndex(Me._cboPayFrequency_1, CType(1, Short))
        Me._cboPayFrequency_1.Location = New System.Drawing.Point(128, 104)
        Me._cboPayFrequency_1.Name = "_cboPayFrequency_1"
        Me._cboPayFrequency_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboPayFrequency_1.Size = New System.Drawing.Size(89, 22)
        Me._cboPayFrequency_1.TabIndex = 50
        '
        '_cboPayFrequency_0
        '
        Me._cboPayFrequency_0.BackColor = System.Drawing.SystemColors.Window
        Me._cboPayFrequency_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboPayFrequency_0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboPayFrequency_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cboPayFrequency_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboPayFrequency.SetIndex(Me._cboPayFrequency_0, CType(0, Short))
        Me._cboPayFrequency_0.Location = New System.Drawing.Point(128, 80)
        Me._cboPayFrequency_0.Name = "_cboPayFrequency_0"
        Me._cboPayFrequency_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboPayFrequency_0.Size = New System.Drawing.Size(89, 22)
        Me._cboPayFrequency_0.TabIndex = 20
        '
        'lblEmployeeLabel
        '
        Me.lblEmployeeLabel.BackColor = System.Drawing.SystemColors.Control
        Me.lblEmployeeLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEmployeeLabel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmployeeLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEmployeeLabel.Location = New System.Drawing.Point(32, 8)
        Me.lblEmployeeLabel.Name = "lblEmployeeLabel"
        Me.lblEmployeeLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEmployeeLabel.Size = New System.Drawing.Size(273, 49)
        Me.lblEmployeeLabel.TabIndex = 33
        Me.lblEmployeeLabel.Text = "The Average Weekly Earnings could not be calculated for Jane Sample. Please enter" & _
            " the following details below."
        '
        '_lblFormLabel_4
        '
        Me._lblFormLabel_4.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_4, CType(4, Short))
        Me._lblFormLabel_4.Location = New System.Drawing.Point(23, 368)
        Me._lblFormLabel_4.Name = "_lblFormLabel_4"
        Me._lblFormLabel_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_4.Size = New System.Drawing.Size(138, 29)
        Me._lblFormLabel_4.TabIndex = 32
        Me._lblFormLabel_4.Text = "Average Weekly Earnings"
        '
        'lblEarningDate
        '
        Me.lblEarningDate.BackColor = System.Drawing.SystemColors.Control
        Me.lblEarningDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEarningDate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEarningDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEarningDate.Location = New System.Drawing.Point(24, 280)
        Me.lblEarningDate.Name = "lblEarningDate"
        Me.lblEarningDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEarningDate.Size = New System.Drawing.Size(281, 85)
        Me.lblEarningDate.TabIndex = 31
        Me.lblEarningDate.Text = resources.GetString("lblEarningDate.Text")
        '
        '_lblFormLabel_2
        '
        Me._lblFormLabel_2.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_2, CType(2, Short))
        Me._lblFormLabel_2.Location = New System.Drawing.Point(256, 56)
        Me._lblFormLabel_2.Name = "_lblFormLabel_2"
        Me._lblFormLabel_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_2.Size = New System.Drawing.Size(57, 17)
        Me._lblFormLabel_2.TabIndex = 30
        Me._lblFormLabel_2.Text = "Amount"
        '
        '_lblFormLabel_1
        '
        Me._lblFormLabel_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_1, CType(1, Short))
        Me._lblFormLabel_1.Location = New System.Drawing.Point(128, 56)
        Me._lblFormLabel_1.Name = "_lblFormLabel_1"
        Me._lblFormLabel_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_1.Size = New System.Drawing.Size(81, 17)
        Me._lblFormLabel_1.TabIndex = 29
        Me._lblFormLabel_1.Text = "Pay Frequency"
        '
        '_lblFormLabel_0
        '
        Me._lblFormLabel_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_0, CType(0, Short))
        Me._lblFormLabel_0.Location = New System.Drawing.Point(24, 56)
        Me._lblFormLabel_0.Name = "_lblFormLabel_0"
        Me._lblFormLabel_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_0.Size = New System.Drawing.Size(65, 17)
        Me._lblFormLabel_0.TabIndex = 28
        Me._lblFormLabel_0.Text = "Pay Date"
        '
        'mecPayDate1
        '
        Me.mecPayDate1.Location = New System.Drawing.Point(26, 80)
        Me.mecPayDate1.Mask = mstr_DATE_MASK
        Me.mecPayDate1.Name = "mecPayDate1"
        Me.mecPayDate1.Size = New System.Drawing.Size(72, 20)
        Me.mecPayDate1.TabIndex = 10
        '
        'mecPayDate2
        '
        Me.mecPayDate2.Location = New System.Drawing.Point(26, 104)
        Me.mecPayDate2.Mask = mstr_DATE_MASK
        Me.mecPayDate2.Name = "mecPayDate2"
        Me.mecPayDate2.Size = New System.Drawing.Size(72, 20)
        Me.mecPayDate2.TabIndex = 40
        '
        'mecPayDate3
        '
        Me.mecPayDate3.Location = New System.Drawing.Point(26, 128)
        Me.mecPayDate3.Mask = mstr_DATE_MASK
        Me.mecPayDate3.Name = "mecPayDate3"
        Me.mecPayDate3.Size = New System.Drawing.Size(72, 20)
        Me.mecPayDate3.TabIndex = 70
        '
        'mecPayDate4
        '
        Me.mecPayDate4.Location = New System.Drawing.Point(27, 152)
        Me.mecPayDate4.Mask = mstr_DATE_MASK
        Me.mecPayDate4.Name = "mecPayDate4"
        Me.mecPayDate4.Size = New System.Drawing.Size(72, 20)
        Me.mecPayDate4.TabIndex = 100
        '
        'mecPayDate5
        '
        Me.mecPayDate5.Location = New System.Drawing.Point(27, 176)
        Me.mecPayDate5.Mask = mstr_DATE_MASK
        Me.mecPayDate5.Name = "mecPayDate5"
        Me.mecPayDate5.Size = New System.Drawing.Size(72, 20)
        Me.mecPayDate5.TabIndex = 130
        '
        'mecPayDate6
        '
        Me.mecPayDate6.Location = New System.Drawing.Point(27, 200)
        Me.mecPayDate6.Mask = mstr_DATE_MASK
        Me.mecPayDate6.Name = "mecPayDate6"
        Me.mecPayDate6.Size = New System.Drawing.Size(72, 20)
        Me.mecPayDate6.TabIndex = 160
        '
        'mecPayDate7
        '
        Me.mecPayDate7.Location = New System.Drawing.Point(27, 224)
        Me.mecPayDate7.Mask = mstr_DATE_MASK
        Me.mecPayDate7.Name = "mecPayDate7"
        Me.mecPayDate7.Size = New System.Drawing.Size(72, 20)
        Me.mecPayDate7.TabIndex = 190
        '
        'mecPayDate8
        '
        Me.mecPayDate8.Location = New System.Drawing.Point(27, 248)
        Me.mecPayDate8.Mask = mstr_DATE_MASK
        Me.mecPayDate8.Name = "mecPayDate8"
        Me.mecPayDate8.Size = New System.Drawing.Size(72, 20)
        Me.mecPayDate8.TabIndex = 220
        '
        'frmAverageWeeklyEarnings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(356, 451)
        Me.Controls.Add(Me.mecPayDate8)
        Me.Controls.Add(Me.mecPayDate7)
        Me.Controls.Add(Me.mecPayDate6)
        Me.Controls.Add(Me.mecPayDate5)
        Me.Controls.Add(Me.mecPayDate4)
        Me.Controls.Add(Me.mecPayDate3)
        Me.Controls.Add(Me.mecPayDate2)
        Me.Controls.Add(Me.mecPayDate1)
        Me.Controls.Add(Me.cmdCalculate)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdContinue)
        Me.Controls.Add(Me.txtAverageWeeklyEarnings)
        Me.Controls.Add(Me._txtAmount_7)
        Me.Controls.Add(Me._txtAmount_6)
        Me.Controls.Add(Me._txtAmount_5)
        Me.Controls.Add(Me._txtAmount_4)
        Me.Controls.Add(Me._txtAmount_3)
        Me.Controls.Add(Me._txtAmount_2)
        Me.Controls.Add(Me._txtAmount_1)
        Me.Controls.Add(Me._txtAmount_0)
        Me.Controls.Add(Me._cboPayFrequency_7)
        Me.Controls.Add(Me._cboPayFrequency_6)
        Me.Controls.Add(Me._cboPayFrequency_5)
        Me.Controls.Add(Me._cboPayFrequency_4)
        Me.Controls.Add(Me._cboPayFrequency_3)
        Me.Controls.Add(Me._cboPayFrequency_2)
        Me.Controls.Add(Me._cboPayFrequency_1)
        Me.Controls.Add(Me._cboPayFrequency_0)
        Me.Controls.Add(Me.lblEmployeeLabel)
        Me.Controls.Add(Me._lblFormLabel_4)
        Me.Controls.Add(Me.lblEarningDate)
        Me.Controls.Add(Me._lblFormLabel_2)
        Me.Controls.Add(Me._lblFormLabel_1)
        Me.Controls.Add(Me._lblFormLabel_0)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 29)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAverageWeeklyEarnings"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Could not calculate Average Weekly Earnings"
        CType(Me.cboPayFrequency, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblFormLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mecPayDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAmount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents mecPayDate1 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mecPayDate2 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mecPayDate3 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mecPayDate4 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mecPayDate5 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mecPayDate6 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mecPayDate7 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mecPayDate8 As System.Windows.Forms.MaskedTextBox
#End Region
End Class
