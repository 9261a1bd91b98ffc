<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPayrollLabels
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
	Public WithEvents _txtLabelSelection_20 As System.Windows.Forms.TextBox
	Public WithEvents _txtLabelSelection_19 As System.Windows.Forms.TextBox
	Public WithEvents _txtLabelSelection_18 As System.Windows.Forms.TextBox
	Public WithEvents _txtLabelSelection_6 As System.Windows.Forms.TextBox
	Public WithEvents _txtLabelSelection_1 As System.Windows.Forms.TextBox
	Public WithEvents _txtLabelSelection_17 As System.Windows.Forms.TextBox
	Public WithEvents _txtLabelSelection_16 As System.Windows.Forms.TextBox
	Public WithEvents _txtLabelSelection_15 As System.Windows.Forms.TextBox
	Public WithEvents _txtLabelSelection_14 As System.Windows.Forms.TextBox
	Public WithEvents _txtLabelSelection_13 As System.Windows.Forms.TextBox
	Public WithEvents _txtLabelSelection_12 As System.Windows.Forms.TextBox
	Public WithEvents _txtLabelSelection_11 As System.Windows.Forms.TextBox
	Public WithEvents _txtLabelSelection_10 As System.Windows.Forms.TextBox
	Public WithEvents _txtLabelSelection_9 As System.Windows.Forms.TextBox
	Public WithEvents _txtLabelSelection_8 As System.Windows.Forms.TextBox
	Public WithEvents _txtLabelSelection_7 As System.Windows.Forms.TextBox
	Public WithEvents _txtLabelSelection_5 As System.Windows.Forms.TextBox
	Public WithEvents _txtLabelSelection_4 As System.Windows.Forms.TextBox
	Public WithEvents _txtLabelSelection_3 As System.Windows.Forms.TextBox
	Public WithEvents _txtLabelSelection_2 As System.Windows.Forms.TextBox
	Public WithEvents _txtLabelSelection_0 As System.Windows.Forms.TextBox
	Public WithEvents cmdContinue As System.Windows.Forms.Button
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents txtLabelSelection As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.cmdContinue = New System.Windows.Forms.Button
		Me._txtLabelSelection_20 = New System.Windows.Forms.TextBox
		Me._txtLabelSelection_19 = New System.Windows.Forms.TextBox
		Me._txtLabelSelection_18 = New System.Windows.Forms.TextBox
		Me._txtLabelSelection_6 = New System.Windows.Forms.TextBox
		Me._txtLabelSelection_1 = New System.Windows.Forms.TextBox
		Me._txtLabelSelection_17 = New System.Windows.Forms.TextBox
		Me._txtLabelSelection_16 = New System.Windows.Forms.TextBox
		Me._txtLabelSelection_15 = New System.Windows.Forms.TextBox
		Me._txtLabelSelection_14 = New System.Windows.Forms.TextBox
		Me._txtLabelSelection_13 = New System.Windows.Forms.TextBox
		Me._txtLabelSelection_12 = New System.Windows.Forms.TextBox
		Me._txtLabelSelection_11 = New System.Windows.Forms.TextBox
		Me._txtLabelSelection_10 = New System.Windows.Forms.TextBox
		Me._txtLabelSelection_9 = New System.Windows.Forms.TextBox
		Me._txtLabelSelection_8 = New System.Windows.Forms.TextBox
		Me._txtLabelSelection_7 = New System.Windows.Forms.TextBox
		Me._txtLabelSelection_5 = New System.Windows.Forms.TextBox
		Me._txtLabelSelection_4 = New System.Windows.Forms.TextBox
		Me._txtLabelSelection_3 = New System.Windows.Forms.TextBox
		Me._txtLabelSelection_2 = New System.Windows.Forms.TextBox
		Me._txtLabelSelection_0 = New System.Windows.Forms.TextBox
		Me.Label1 = New System.Windows.Forms.Label
		Me.txtLabelSelection = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
		CType(Me.txtLabelSelection, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		Me.cmdContinue.BackColor = System.Drawing.SystemColors.Control
		Me.cmdContinue.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdContinue.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdContinue.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdContinue.Location = New System.Drawing.Point(8, 160)
		Me.cmdContinue.Name = "cmdContinue"
		Me.cmdContinue.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdContinue.Size = New System.Drawing.Size(65, 25)
		Me.cmdContinue.TabIndex = 0
		Me.cmdContinue.Text = "&Continue"
		Me.ToolTip1.SetToolTip(Me.cmdContinue, "Start printing")
		Me.cmdContinue.UseVisualStyleBackColor = False
		Me._txtLabelSelection_20.AcceptsReturn = True
		Me._txtLabelSelection_20.BackColor = System.Drawing.SystemColors.Window
		Me._txtLabelSelection_20.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtLabelSelection_20.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtLabelSelection_20.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtLabelSelection.SetIndex(Me._txtLabelSelection_20, CType(20, Short))
		Me._txtLabelSelection_20.Location = New System.Drawing.Point(187, 161)
		Me._txtLabelSelection_20.MaxLength = 0
		Me._txtLabelSelection_20.Name = "_txtLabelSelection_20"
		Me._txtLabelSelection_20.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtLabelSelection_20.Size = New System.Drawing.Size(33, 20)
		Me._txtLabelSelection_20.TabIndex = 22
		Me._txtLabelSelection_19.AcceptsReturn = True
		Me._txtLabelSelection_19.BackColor = System.Drawing.SystemColors.Window
		Me._txtLabelSelection_19.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtLabelSelection_19.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtLabelSelection_19.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtLabelSelection.SetIndex(Me._txtLabelSelection_19, CType(19, Short))
		Me._txtLabelSelection_19.Location = New System.Drawing.Point(154, 161)
		Me._txtLabelSelection_19.MaxLength = 0
		Me._txtLabelSelection_19.Name = "_txtLabelSelection_19"
		Me._txtLabelSelection_19.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtLabelSelection_19.Size = New System.Drawing.Size(33, 20)
		Me._txtLabelSelection_19.TabIndex = 21
		Me._txtLabelSelection_18.AcceptsReturn = True
		Me._txtLabelSelection_18.BackColor = System.Drawing.SystemColors.Window
		Me._txtLabelSelection_18.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtLabelSelection_18.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtLabelSelection_18.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtLabelSelection.SetIndex(Me._txtLabelSelection_18, CType(18, Short))
		Me._txtLabelSelection_18.Location = New System.Drawing.Point(120, 161)
		Me._txtLabelSelection_18.MaxLength = 0
		Me._txtLabelSelection_18.Name = "_txtLabelSelection_18"
		Me._txtLabelSelection_18.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtLabelSelection_18.Size = New System.Drawing.Size(33, 20)
		Me._txtLabelSelection_18.TabIndex = 20
		Me._txtLabelSelection_6.AcceptsReturn = True
		Me._txtLabelSelection_6.BackColor = System.Drawing.SystemColors.Window
		Me._txtLabelSelection_6.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtLabelSelection_6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtLabelSelection_6.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtLabelSelection.SetIndex(Me._txtLabelSelection_6, CType(6, Short))
		Me._txtLabelSelection_6.Location = New System.Drawing.Point(120, 59)
		Me._txtLabelSelection_6.MaxLength = 0
		Me._txtLabelSelection_6.Name = "_txtLabelSelection_6"
		Me._txtLabelSelection_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtLabelSelection_6.Size = New System.Drawing.Size(33, 20)
		Me._txtLabelSelection_6.TabIndex = 19
		Me._txtLabelSelection_1.AcceptsReturn = True
		Me._txtLabelSelection_1.BackColor = System.Drawing.SystemColors.Window
		Me._txtLabelSelection_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtLabelSelection_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtLabelSelection_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtLabelSelection.SetIndex(Me._txtLabelSelection_1, CType(1, Short))
		Me._txtLabelSelection_1.Location = New System.Drawing.Point(154, 8)
		Me._txtLabelSelection_1.MaxLength = 0
		Me._txtLabelSelection_1.Name = "_txtLabelSelection_1"
		Me._txtLabelSelection_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtLabelSelection_1.Size = New System.Drawing.Size(33, 20)
		Me._txtLabelSelection_1.TabIndex = 18
		Me._txtLabelSelection_17.AcceptsReturn = True
		Me._txtLabelSelection_17.BackColor = System.Drawing.SystemColors.Window
		Me._txtLabelSelection_17.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtLabelSelection_17.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtLabelSelection_17.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtLabelSelection.SetIndex(Me._txtLabelSelection_17, CType(17, Short))
		Me._txtLabelSelection_17.Location = New System.Drawing.Point(187, 136)
		Me._txtLabelSelection_17.MaxLength = 0
		Me._txtLabelSelection_17.Name = "_txtLabelSelection_17"
		Me._txtLabelSelection_17.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtLabelSelection_17.Size = New System.Drawing.Size(33, 20)
		Me._txtLabelSelection_17.TabIndex = 17
		Me._txtLabelSelection_16.AcceptsReturn = True
		Me._txtLabelSelection_16.BackColor = System.Drawing.SystemColors.Window
		Me._txtLabelSelection_16.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtLabelSelection_16.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtLabelSelection_16.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtLabelSelection.SetIndex(Me._txtLabelSelection_16, CType(16, Short))
		Me._txtLabelSelection_16.Location = New System.Drawing.Point(154, 136)
		Me._txtLabelSelection_16.MaxLength = 0
		Me._txtLabelSelection_16.Name = "_txtLabelSelection_16"
		Me._txtLabelSelection_16.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtLabelSelection_16.Size = New System.Drawing.Size(33, 20)
		Me._txtLabelSelection_16.TabIndex = 16
		Me._txtLabelSelection_15.AcceptsReturn = True
		Me._txtLabelSelection_15.BackColor = System.Drawing.SystemColors.Window
		Me._txtLabelSelection_15.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtLabelSelection_15.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtLabelSelection_15.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtLabelSelection.SetIndex(Me._txtLabelSelection_15, CType(15, Short))
		Me._txtLabelSelection_15.Location = New System.Drawing.Point(120, 136)
		Me._txtLabelSelection_15.MaxLength = 0
		Me._txtLabelSelection_15.Name = "_txtLabelSelection_15"
		Me._txtLabelSelection_15.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtLabelSelection_15.Size = New System.Drawing.Size(33, 20)
		Me._txtLabelSelection_15.TabIndex = 15
		Me._txtLabelSelection_14.AcceptsReturn = True
		Me._txtLabelSelection_14.BackColor = System.Drawing.SystemColors.Window
		Me._txtLabelSelection_14.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtLabelSelection_14.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtLabelSelection_14.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtLabelSelection.SetIndex(Me._txtLabelSelection_14, CType(14, Short))
		Me._txtLabelSelection_14.Location = New System.Drawing.Point(187, 110)
		Me._txtLabelSelection_14.MaxLength = 0
		Me._txtLabelSelection_14.Name = "_txtLabelSelection_14"
		Me._txtLabelSelection_14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtLabelSelection_14.Size = New System.Drawing.Size(33, 20)
		Me._txtLabelSelection_14.TabIndex = 14
		Me._txtLabelSelection_13.AcceptsReturn = True
		Me._txtLabelSelection_13.BackColor = System.Drawing.SystemColors.Window
		Me._txtLabelSelection_13.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtLabelSelection_13.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtLabelSelection_13.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtLabelSelection.SetIndex(Me._txtLabelSelection_13, CType(13, Short))
		Me._txtLabelSelection_13.Location = New System.Drawing.Point(154, 110)
		Me._txtLabelSelection_13.MaxLength = 0
		Me._txtLabelSelection_13.Name = "_txtLabelSelection_13"
		Me._txtLabelSelection_13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtLabelSelection_13.Size = New System.Drawing.Size(33, 20)
		Me._txtLabelSelection_13.TabIndex = 13
		Me._txtLabelSelection_12.AcceptsReturn = True
		Me._txtLabelSelection_12.BackColor = System.Drawing.SystemColors.Window
		Me._txtLabelSelection_12.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtLabelSelection_12.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtLabelSelection_12.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtLabelSelection.SetIndex(Me._txtLabelSelection_12, CType(12, Short))
		Me._txtLabelSelection_12.Location = New System.Drawing.Point(120, 110)
		Me._txtLabelSelection_12.MaxLength = 0
		Me._txtLabelSelection_12.Name = "_txtLabelSelection_12"
		Me._txtLabelSelection_12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtLabelSelection_12.Size = New System.Drawing.Size(33, 20)
		Me._txtLabelSelection_12.TabIndex = 12
		Me._txtLabelSelection_11.AcceptsReturn = True
		Me._txtLabelSelection_11.BackColor = System.Drawing.SystemColors.Window
		Me._txtLabelSelection_11.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtLabelSelection_11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtLabelSelection_11.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtLabelSelection.SetIndex(Me._txtLabelSelection_11, CType(11, Short))
		Me._txtLabelSelection_11.Location = New System.Drawing.Point(187, 85)
		Me._txtLabelSelection_11.MaxLength = 0
		Me._txtLabelSelection_11.Name = "_txtLabelSelection_11"
		Me._txtLabelSelection_11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtLabelSelection_11.Size = New System.Drawing.Size(33, 20)
		Me._txtLabelSelection_11.TabIndex = 11
		Me._txtLabelSelection_10.AcceptsReturn = True
		Me._txtLabelSelection_10.BackColor = System.Drawing.SystemColors.Window
		Me._txtLabelSelection_10.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtLabelSelection_10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtLabelSelection_10.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtLabelSelection.SetIndex(Me._txtLabelSelection_10, CType(10, Short))
		Me._txtLabelSelection_10.Location = New System.Drawing.Point(154, 85)
		Me._txtLabelSelection_10.MaxLength = 0
		Me._txtLabelSelection_10.Name = "_txtLabelSelection_10"
		Me._txtLabelSelection_10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtLabelSelection_10.Size = New System.Drawing.Size(33, 20)
		Me._txtLabelSelection_10.TabIndex = 10
		Me._txtLabelSelection_9.AcceptsReturn = True
		Me._txtLabelSelection_9.BackColor = System.Drawing.SystemColors.Window
		Me._txtLabelSelection_9.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtLabelSelection_9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtLabelSelection_9.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtLabelSelection.SetIndex(Me._txtLabelSelection_9, CType(9, Short))
		Me._txtLabelSelection_9.Location = New System.Drawing.Point(120, 85)
		Me._txtLabelSelection_9.MaxLength = 0
		Me._txtLabelSelection_9.Name = "_txtLabelSelection_9"
		Me._txtLabelSelection_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtLabelSelection_9.Size = New System.Drawing.Size(33, 20)
		Me._txtLabelSelection_9.TabIndex = 9
		Me._txtLabelSelection_8.AcceptsReturn = True
		Me._txtLabelSelection_8.BackColor = System.Drawing.SystemColors.Window
		Me._txtLabelSelection_8.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtLabelSelection_8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtLabelSelection_8.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtLabelSelection.SetIndex(Me._txtLabelSelection_8, CType(8, Short))
		Me._txtLabelSelection_8.Location = New System.Drawing.Point(187, 59)
		Me._txtLabelSelection_8.MaxLength = 0
		Me._txtLabelSelection_8.Name = "_txtLabelSelection_8"
		Me._txtLabelSelection_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtLabelSelection_8.Size = New System.Drawing.Size(33, 20)
		Me._txtLabelSelection_8.TabIndex = 8
		Me._txtLabelSelection_7.AcceptsReturn = True
		Me._txtLabelSelection_7.BackColor = System.Drawing.SystemColors.Window
		Me._txtLabelSelection_7.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtLabelSelection_7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtLabelSelection_7.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtLabelSelection.SetIndex(Me._txtLabelSelection_7, CType(7, Short))
		Me._txtLabelSelection_7.Location = New System.Drawing.Point(154, 59)
		Me._txtLabelSelection_7.MaxLength = 0
		Me._txtLabelSelection_7.Name = "_txtLabelSelection_7"
		Me._txtLabelSelection_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtLabelSelection_7.Size = New System.Drawing.Size(33, 20)
		Me._txtLabelSelection_7.TabIndex = 7
		Me._txtLabelSelection_5.AcceptsReturn = True
		Me._txtLabelSelection_5.BackColor = System.Drawing.SystemColors.Window
		Me._txtLabelSelection_5.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtLabelSelection_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtLabelSelection_5.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtLabelSelection.SetIndex(Me._txtLabelSelection_5, CType(5, Short))
		Me._txtLabelSelection_5.Location = New System.Drawing.Point(187, 34)
		Me._txtLabelSelection_5.MaxLength = 0
		Me._txtLabelSelection_5.Name = "_txtLabelSelection_5"
		Me._txtLabelSelection_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtLabelSelection_5.Size = New System.Drawing.Size(33, 20)
		Me._txtLabelSelection_5.TabIndex = 6
		Me._txtLabelSelection_4.AcceptsReturn = True
		Me._txtLabelSelection_4.BackColor = System.Drawing.SystemColors.Window
		Me._txtLabelSelection_4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtLabelSelection_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtLabelSelection_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtLabelSelection.SetIndex(Me._txtLabelSelection_4, CType(4, Short))
		Me._txtLabelSelection_4.Location = New System.Drawing.Point(154, 34)
		Me._txtLabelSelection_4.MaxLength = 0
		Me._txtLabelSelection_4.Name = "_txtLabelSelection_4"
		Me._txtLabelSelection_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtLabelSelection_4.Size = New System.Drawing.Size(33, 20)
		Me._txtLabelSelection_4.TabIndex = 5
		Me._txtLabelSelection_3.AcceptsReturn = True
		Me._txtLabelSelection_3.BackColor = System.Drawing.SystemColors.Window
		Me._txtLabelSelection_3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtLabelSelection_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtLabelSelection_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtLabelSelection.SetIndex(Me._txtLabelSelection_3, CType(3, Short))
		Me._txtLabelSelection_3.Location = New System.Drawing.Point(120, 34)
		Me._txtLabelSelection_3.MaxLength = 0
		Me._txtLabelSelection_3.Name = "_txtLabelSelection_3"
		Me._txtLabelSelection_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtLabelSelection_3.Size = New System.Drawing.Size(33, 20)
		Me._txtLabelSelection_3.TabIndex = 4
		Me._txtLabelSelection_2.AcceptsReturn = True
		Me._txtLabelSelection_2.BackColor = System.Drawing.SystemColors.Window
		Me._txtLabelSelection_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtLabelSelection_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtLabelSelection_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtLabelSelection.SetIndex(Me._txtLabelSelection_2, CType(2, Short))
		Me._txtLabelSelection_2.Location = New System.Drawing.Point(187, 8)
		Me._txtLabelSelection_2.MaxLength = 0
		Me._txtLabelSelection_2.Name = "_txtLabelSelection_2"
		Me._txtLabelSelection_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtLabelSelection_2.Size = New System.Drawing.Size(33, 20)
		Me._txtLabelSelection_2.TabIndex = 3
		Me._txtLabelSelection_0.AcceptsReturn = True
		Me._txtLabelSelection_0.BackColor = System.Drawing.SystemColors.Window
		Me._txtLabelSelection_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtLabelSelection_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtLabelSelection_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtLabelSelection.SetIndex(Me._txtLabelSelection_0, CType(0, Short))
		Me._txtLabelSelection_0.Location = New System.Drawing.Point(120, 8)
		Me._txtLabelSelection_0.MaxLength = 0
		Me._txtLabelSelection_0.Name = "_txtLabelSelection_0"
		Me._txtLabelSelection_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtLabelSelection_0.Size = New System.Drawing.Size(33, 20)
		Me._txtLabelSelection_0.TabIndex = 2
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label1.Location = New System.Drawing.Point(8, 8)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(89, 41)
		Me.Label1.TabIndex = 1
		Me.Label1.Text = "Click the first label to be printed ..."
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(240, 199)
		Me.Controls.Add(Me._txtLabelSelection_20)
		Me.Controls.Add(Me._txtLabelSelection_19)
		Me.Controls.Add(Me._txtLabelSelection_18)
		Me.Controls.Add(Me._txtLabelSelection_6)
		Me.Controls.Add(Me._txtLabelSelection_1)
		Me.Controls.Add(Me._txtLabelSelection_17)
		Me.Controls.Add(Me._txtLabelSelection_16)
		Me.Controls.Add(Me._txtLabelSelection_15)
		Me.Controls.Add(Me._txtLabelSelection_14)
		Me.Controls.Add(Me._txtLabelSelection_13)
		Me.Controls.Add(Me._txtLabelSelection_12)
		Me.Controls.Add(Me._txtLabelSelection_11)
		Me.Controls.Add(Me._txtLabelSelection_10)
		Me.Controls.Add(Me._txtLabelSelection_9)
		Me.Controls.Add(Me._txtLabelSelection_8)
		Me.Controls.Add(Me._txtLabelSelection_7)
		Me.Controls.Add(Me._txtLabelSelection_5)
		Me.Controls.Add(Me._txtLabelSelection_4)
		Me.Controls.Add(Me._txtLabelSelection_3)
		Me.Controls.Add(Me._txtLabelSelection_2)
		Me.Controls.Add(Me._txtLabelSelection_0)
		Me.Controls.Add(Me.cmdContinue)
		Me.Controls.Add(Me.Label1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.KeyPreview = True
		Me.Location = New System.Drawing.Point(3, 22)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmPayrollLabels"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Payroll Labels"
		CType(Me.txtLabelSelection, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 
End Class
