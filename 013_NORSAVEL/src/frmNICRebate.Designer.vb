<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNICRebate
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
    Public WithEvents optRecalc As System.Windows.Forms.RadioButton
    Public WithEvents optManual As System.Windows.Forms.RadioButton
    Public WithEvents fraSelectRefundOption As System.Windows.Forms.GroupBox
    Public WithEvents txtUAPtoUEL As System.Windows.Forms.TextBox
    Public WithEvents txtUptoLEL As System.Windows.Forms.TextBox
    Public WithEvents txtAboveUEL As System.Windows.Forms.TextBox
    Public WithEvents txtETtoUAP As System.Windows.Forms.TextBox
    Public WithEvents txtLELtoET As System.Windows.Forms.TextBox
    Public WithEvents cboNICode As System.Windows.Forms.ComboBox
    Public WithEvents txtEmployeesRefund As System.Windows.Forms.TextBox
    Public WithEvents txtEmployersRefund As System.Windows.Forms.TextBox
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents lblUptoLEL As System.Windows.Forms.Label
    Public WithEvents lblAboveUEL As System.Windows.Forms.Label
    Public WithEvents lblPTtoST As System.Windows.Forms.Label
    Public WithEvents lblLELtoPT As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_0 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_1 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_2 As System.Windows.Forms.Label
    Public WithEvents fraManual As System.Windows.Forms.GroupBox
    Public WithEvents txtNICode As System.Windows.Forms.TextBox
    Public WithEvents cboPeriod As System.Windows.Forms.ComboBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents fraReCalc As System.Windows.Forms.GroupBox
    Public WithEvents cmdClear As System.Windows.Forms.Button
    Public WithEvents cmdClose As System.Windows.Forms.Button
    Public WithEvents cmdSave As System.Windows.Forms.Button
	Public WithEvents lblFormLabel As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	   Private Sub InitializeComponent()
         Me.components = New System.ComponentModel.Container
         Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
         Me.fraSelectRefundOption = New System.Windows.Forms.GroupBox
         Me.optRecalc = New System.Windows.Forms.RadioButton
         Me.optManual = New System.Windows.Forms.RadioButton
         Me.fraManual = New System.Windows.Forms.GroupBox
         Me.txtSTtoUEL = New System.Windows.Forms.TextBox
         Me.txtPTtoST = New System.Windows.Forms.TextBox
         Me.txtLELtoPT = New System.Windows.Forms.TextBox
         Me.lblSTtoUEL = New System.Windows.Forms.Label
         Me.txtUAPtoUEL = New System.Windows.Forms.TextBox
         Me.txtUptoLEL = New System.Windows.Forms.TextBox
         Me.txtAboveUEL = New System.Windows.Forms.TextBox
         Me.txtETtoUAP = New System.Windows.Forms.TextBox
         Me.txtLELtoET = New System.Windows.Forms.TextBox
         Me.cboNICode = New System.Windows.Forms.ComboBox
         Me.txtEmployeesRefund = New System.Windows.Forms.TextBox
         Me.txtEmployersRefund = New System.Windows.Forms.TextBox
         Me.Label8 = New System.Windows.Forms.Label
         Me.lblUptoLEL = New System.Windows.Forms.Label
         Me.lblAboveUEL = New System.Windows.Forms.Label
         Me.lblPTtoST = New System.Windows.Forms.Label
         Me.lblLELtoPT = New System.Windows.Forms.Label
         Me.Label3 = New System.Windows.Forms.Label
         Me._lblFormLabel_0 = New System.Windows.Forms.Label
         Me._lblFormLabel_1 = New System.Windows.Forms.Label
         Me._lblFormLabel_2 = New System.Windows.Forms.Label
         Me.lblDirMsg = New System.Windows.Forms.Label
         Me.fraReCalc = New System.Windows.Forms.GroupBox
         Me.txtNICode = New System.Windows.Forms.TextBox
         Me.cboPeriod = New System.Windows.Forms.ComboBox
         Me.Label2 = New System.Windows.Forms.Label
         Me.Label1 = New System.Windows.Forms.Label
         Me.cmdClear = New System.Windows.Forms.Button
         Me.cmdClose = New System.Windows.Forms.Button
         Me.cmdSave = New System.Windows.Forms.Button
         Me.lblFormLabel = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
         Me.fraSelectRefundOption.SuspendLayout()
         Me.fraManual.SuspendLayout()
         Me.fraReCalc.SuspendLayout()
         CType(Me.lblFormLabel, System.ComponentModel.ISupportInitialize).BeginInit()
         Me.SuspendLayout()
         '
         'fraSelectRefundOption
         '
         Me.fraSelectRefundOption.BackColor = System.Drawing.SystemColors.Control
         Me.fraSelectRefundOption.Controls.Add(Me.optRecalc)
         Me.fraSelectRefundOption.Controls.Add(Me.optManual)
         Me.fraSelectRefundOption.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
         Me.fraSelectRefundOption.ForeColor = System.Drawing.SystemColors.ControlText
         Me.fraSelectRefundOption.Location = New System.Drawing.Point(16, 8)
         Me.fraSelectRefundOption.Name = "fraSelectRefundOption"
         Me.fraSelectRefundOption.RightToLeft = System.Windows.Forms.RightToLeft.No
         Me.fraSelectRefundOption.Size = New System.Drawing.Size(253, 61)
         Me.fraSelectRefundOption.TabIndex = 10
         Me.fraSelectRefundOption.TabStop = False
         Me.fraSelectRefundOption.Text = "Select Refund Option"
         '
         'optRecalc
         '
         Me.optRecalc.BackColor = System.Drawing.SystemColors.Control
         Me.optRecalc.Cursor = System.Windows.Forms.Cursors.Default
         Me.optRecalc.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
         Me.optRecalc.ForeColor = System.Drawing.SystemColors.ControlText
         Me.optRecalc.Location = New System.Drawing.Point(132, 16)
         Me.optRecalc.Name = "optRecalc"
         Me.optRecalc.RightToLeft = System.Windows.Forms.RightToLeft.No
         Me.optRecalc.Size = New System.Drawing.Size(97, 33)
         Me.optRecalc.TabIndex = 30
         Me.optRecalc.TabStop = True
         Me.optRecalc.Text = "Re-Calculate NI"
         Me.optRecalc.UseVisualStyleBackColor = False
         '
         'optManual
         '
         Me.optManual.BackColor = System.Drawing.SystemColors.Control
         Me.optManual.Cursor = System.Windows.Forms.Cursors.Default
         Me.optManual.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
         Me.optManual.ForeColor = System.Drawing.SystemColors.ControlText
         Me.optManual.Location = New System.Drawing.Point(12, 16)
         Me.optManual.Name = "optManual"
         Me.optManual.RightToLeft = System.Windows.Forms.RightToLeft.No
         Me.optManual.Size = New System.Drawing.Size(97, 33)
         Me.optManual.TabIndex = 20
         Me.optManual.TabStop = True
         Me.optManual.Text = "Enter Manually"
         Me.optManual.UseVisualStyleBackColor = False
         '
         'fraManual
         '
         Me.fraManual.BackColor = System.Drawing.SystemColors.Control
         Me.fraManual.Controls.Add(Me.txtSTtoUEL)
         Me.fraManual.Controls.Add(Me.txtPTtoST)
         Me.fraManual.Controls.Add(Me.txtLELtoPT)
         Me.fraManual.Controls.Add(Me.lblSTtoUEL)
         Me.fraManual.Controls.Add(Me.txtUAPtoUEL)
         Me.fraManual.Controls.Add(Me.txtUptoLEL)
         Me.fraManual.Controls.Add(Me.txtAboveUEL)
         Me.fraManual.Controls.Add(Me.txtETtoUAP)
         Me.fraManual.Controls.Add(Me.txtLELtoET)
         Me.fraManual.Controls.Add(Me.cboNICode)
         Me.fraManual.Controls.Add(Me.txtEmployeesRefund)
         Me.fraManual.Controls.Add(Me.txtEmployersRefund)
         Me.fraManual.Controls.Add(Me.Label8)
         Me.fraManual.Controls.Add(Me.lblUptoLEL)
         Me.fraManual.Controls.Add(Me.lblAboveUEL)
         Me.fraManual.Controls.Add(Me.lblPTtoST)
         Me.fraManual.Controls.Add(Me.lblLELtoPT)
         Me.fraManual.Controls.Add(Me.Label3)
         Me.fraManual.Controls.Add(Me._lblFormLabel_0)
         Me.fraManual.Controls.Add(Me._lblFormLabel_1)
         Me.fraManual.Controls.Add(Me._lblFormLabel_2)
         Me.fraManual.Controls.Add(Me.lblDirMsg)
         Me.fraManual.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
         Me.fraManual.ForeColor = System.Drawing.SystemColors.ControlText
         Me.fraManual.Location = New System.Drawing.Point(16, 72)
         Me.fraManual.Name = "fraManual"
         Me.fraManual.RightToLeft = System.Windows.Forms.RightToLeft.No
         Me.fraManual.Size = New System.Drawing.Size(253, 261)
         Me.fraManual.TabIndex = 40
         Me.fraManual.TabStop = False
         Me.fraManual.Text = "Enter Manually"
         '
         'txtSTtoUEL
         '
         Me.txtSTtoUEL.AcceptsReturn = True
         Me.txtSTtoUEL.BackColor = System.Drawing.SystemColors.Window
         Me.txtSTtoUEL.Cursor = System.Windows.Forms.Cursors.IBeam
         Me.txtSTtoUEL.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
         Me.txtSTtoUEL.ForeColor = System.Drawing.SystemColors.WindowText
         Me.txtSTtoUEL.Location = New System.Drawing.Point(80, 182)
         Me.txtSTtoUEL.MaxLength = 20
         Me.txtSTtoUEL.Name = "txtSTtoUEL"
         Me.txtSTtoUEL.RightToLeft = System.Windows.Forms.RightToLeft.No
         Me.txtSTtoUEL.Size = New System.Drawing.Size(69, 20)
         Me.txtSTtoUEL.TabIndex = 110
         Me.txtSTtoUEL.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
         '
         'txtPTtoST
         '
         Me.txtPTtoST.AcceptsReturn = True
         Me.txtPTtoST.BackColor = System.Drawing.SystemColors.Window
         Me.txtPTtoST.Cursor = System.Windows.Forms.Cursors.IBeam
         Me.txtPTtoST.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
         Me.txtPTtoST.ForeColor = System.Drawing.SystemColors.WindowText
         Me.txtPTtoST.Location = New System.Drawing.Point(80, 156)
         Me.txtPTtoST.MaxLength = 20
         Me.txtPTtoST.Name = "txtPTtoST"
         Me.txtPTtoST.RightToLeft = System.Windows.Forms.RightToLeft.No
         Me.txtPTtoST.Size = New System.Drawing.Size(69, 20)
         Me.txtPTtoST.TabIndex = 100
         Me.txtPTtoST.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
         '
         'txtLELtoPT
         '
         Me.txtLELtoPT.AcceptsReturn = True
         Me.txtLELtoPT.BackColor = System.Drawing.SystemColors.Window
         Me.txtLELtoPT.Cursor = System.Windows.Forms.Cursors.IBeam
         Me.txtLELtoPT.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
         Me.txtLELtoPT.ForeColor = System.Drawing.SystemColors.WindowText
         Me.txtLELtoPT.Location = New System.Drawing.Point(80, 130)
         Me.txtLELtoPT.MaxLength = 20
         Me.txtLELtoPT.Name = "txtLELtoPT"
         Me.txtLELtoPT.RightToLeft = System.Windows.Forms.RightToLeft.No
         Me.txtLELtoPT.Size = New System.Drawing.Size(69, 20)
         Me.txtLELtoPT.TabIndex = 90
         Me.txtLELtoPT.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
         '
         'lblSTtoUEL
         '
         Me.lblSTtoUEL.BackColor = System.Drawing.SystemColors.Control
         Me.lblSTtoUEL.Cursor = System.Windows.Forms.Cursors.Default
         Me.lblSTtoUEL.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
         Me.lblSTtoUEL.ForeColor = System.Drawing.SystemColors.ControlText
         Me.lblSTtoUEL.Location = New System.Drawing.Point(8, 185)
         Me.lblSTtoUEL.Name = "lblSTtoUEL"
         Me.lblSTtoUEL.RightToLeft = System.Windows.Forms.RightToLeft.No
         Me.lblSTtoUEL.Size = New System.Drawing.Size(65, 17)
         Me.lblSTtoUEL.TabIndex = 31
         Me.lblSTtoUEL.Text = "ST to UEL"
         '
         'txtUAPtoUEL
         '
         Me.txtUAPtoUEL.AcceptsReturn = True
         Me.txtUAPtoUEL.BackColor = System.Drawing.SystemColors.Window
         Me.txtUAPtoUEL.Cursor = System.Windows.Forms.Cursors.IBeam
         Me.txtUAPtoUEL.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
         Me.txtUAPtoUEL.ForeColor = System.Drawing.SystemColors.WindowText
         Me.txtUAPtoUEL.Location = New System.Drawing.Point(172, 236)
         Me.txtUAPtoUEL.MaxLength = 20
         Me.txtUAPtoUEL.Name = "txtUAPtoUEL"
         Me.txtUAPtoUEL.RightToLeft = System.Windows.Forms.RightToLeft.No
         Me.txtUAPtoUEL.Size = New System.Drawing.Size(69, 20)
         Me.txtUAPtoUEL.TabIndex = 120
         Me.txtUAPtoUEL.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
         Me.txtUAPtoUEL.Visible = False
         '
         'txtUptoLEL
         '
         Me.txtUptoLEL.AcceptsReturn = True
         Me.txtUptoLEL.BackColor = System.Drawing.SystemColors.Window
         Me.txtUptoLEL.Cursor = System.Windows.Forms.Cursors.IBeam
         Me.txtUptoLEL.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
         Me.txtUptoLEL.ForeColor = System.Drawing.SystemColors.WindowText
         Me.txtUptoLEL.Location = New System.Drawing.Point(80, 104)
         Me.txtUptoLEL.MaxLength = 20
         Me.txtUptoLEL.Name = "txtUptoLEL"
         Me.txtUptoLEL.RightToLeft = System.Windows.Forms.RightToLeft.No
         Me.txtUptoLEL.Size = New System.Drawing.Size(69, 20)
         Me.txtUptoLEL.TabIndex = 80
         Me.txtUptoLEL.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
         '
         'txtAboveUEL
         '
         Me.txtAboveUEL.AcceptsReturn = True
         Me.txtAboveUEL.BackColor = System.Drawing.SystemColors.Window
         Me.txtAboveUEL.Cursor = System.Windows.Forms.Cursors.IBeam
         Me.txtAboveUEL.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
         Me.txtAboveUEL.ForeColor = System.Drawing.SystemColors.WindowText
         Me.txtAboveUEL.Location = New System.Drawing.Point(80, 209)
         Me.txtAboveUEL.MaxLength = 20
         Me.txtAboveUEL.Name = "txtAboveUEL"
         Me.txtAboveUEL.RightToLeft = System.Windows.Forms.RightToLeft.No
         Me.txtAboveUEL.Size = New System.Drawing.Size(69, 20)
         Me.txtAboveUEL.TabIndex = 130
         Me.txtAboveUEL.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
         '
         'txtETtoUAP
         '
         Me.txtETtoUAP.AcceptsReturn = True
         Me.txtETtoUAP.BackColor = System.Drawing.SystemColors.Window
         Me.txtETtoUAP.Cursor = System.Windows.Forms.Cursors.IBeam
         Me.txtETtoUAP.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
         Me.txtETtoUAP.ForeColor = System.Drawing.SystemColors.WindowText
         Me.txtETtoUAP.Location = New System.Drawing.Point(172, 210)
         Me.txtETtoUAP.MaxLength = 20
         Me.txtETtoUAP.Name = "txtETtoUAP"
         Me.txtETtoUAP.RightToLeft = System.Windows.Forms.RightToLeft.No
         Me.txtETtoUAP.Size = New System.Drawing.Size(69, 20)
         Me.txtETtoUAP.TabIndex = 9
         Me.txtETtoUAP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
         Me.txtETtoUAP.Visible = False
         '
         'txtLELtoET
         '
         Me.txtLELtoET.AcceptsReturn = True
         Me.txtLELtoET.BackColor = System.Drawing.SystemColors.Window
         Me.txtLELtoET.Cursor = System.Windows.Forms.Cursors.IBeam
         Me.txtLELtoET.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
         Me.txtLELtoET.ForeColor = System.Drawing.SystemColors.WindowText
         Me.txtLELtoET.Location = New System.Drawing.Point(172, 77)
         Me.txtLELtoET.MaxLength = 20
         Me.txtLELtoET.Name = "txtLELtoET"
         Me.txtLELtoET.RightToLeft = System.Windows.Forms.RightToLeft.No
         Me.txtLELtoET.Size = New System.Drawing.Size(69, 20)
         Me.txtLELtoET.TabIndex = 8
         Me.txtLELtoET.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
         Me.txtLELtoET.Visible = False
         '
         'cboNICode
         '
         Me.cboNICode.BackColor = System.Drawing.SystemColors.Window
         Me.cboNICode.Cursor = System.Windows.Forms.Cursors.Default
         Me.cboNICode.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
         Me.cboNICode.ForeColor = System.Drawing.SystemColors.WindowText
         Me.cboNICode.Location = New System.Drawing.Point(12, 52)
         Me.cboNICode.Name = "cboNICode"
         Me.cboNICode.RightToLeft = System.Windows.Forms.RightToLeft.No
         Me.cboNICode.Size = New System.Drawing.Size(49, 22)
         Me.cboNICode.TabIndex = 50
         '
         'txtEmployeesRefund
         '
         Me.txtEmployeesRefund.AcceptsReturn = True
         Me.txtEmployeesRefund.BackColor = System.Drawing.SystemColors.Window
         Me.txtEmployeesRefund.Cursor = System.Windows.Forms.Cursors.IBeam
         Me.txtEmployeesRefund.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
         Me.txtEmployeesRefund.ForeColor = System.Drawing.SystemColors.WindowText
         Me.txtEmployeesRefund.Location = New System.Drawing.Point(84, 52)
         Me.txtEmployeesRefund.MaxLength = 20
         Me.txtEmployeesRefund.Name = "txtEmployeesRefund"
         Me.txtEmployeesRefund.RightToLeft = System.Windows.Forms.RightToLeft.No
         Me.txtEmployeesRefund.Size = New System.Drawing.Size(69, 20)
         Me.txtEmployeesRefund.TabIndex = 60
         Me.txtEmployeesRefund.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
         '
         'txtEmployersRefund
         '
         Me.txtEmployersRefund.AcceptsReturn = True
         Me.txtEmployersRefund.BackColor = System.Drawing.SystemColors.Window
         Me.txtEmployersRefund.Cursor = System.Windows.Forms.Cursors.IBeam
         Me.txtEmployersRefund.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
         Me.txtEmployersRefund.ForeColor = System.Drawing.SystemColors.WindowText
         Me.txtEmployersRefund.Location = New System.Drawing.Point(172, 52)
         Me.txtEmployersRefund.MaxLength = 20
         Me.txtEmployersRefund.Name = "txtEmployersRefund"
         Me.txtEmployersRefund.RightToLeft = System.Windows.Forms.RightToLeft.No
         Me.txtEmployersRefund.Size = New System.Drawing.Size(69, 20)
         Me.txtEmployersRefund.TabIndex = 70
         Me.txtEmployersRefund.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
         '
         'Label8
         '
         Me.Label8.BackColor = System.Drawing.SystemColors.Control
         Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
         Me.Label8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
         Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
         Me.Label8.Location = New System.Drawing.Point(103, 239)
         Me.Label8.Name = "Label8"
         Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
         Me.Label8.Size = New System.Drawing.Size(65, 17)
         Me.Label8.TabIndex = 28
         Me.Label8.Text = "UAP to UEL"
         Me.Label8.Visible = False
         '
         'lblUptoLEL
         '
         Me.lblUptoLEL.BackColor = System.Drawing.SystemColors.Control
         Me.lblUptoLEL.Cursor = System.Windows.Forms.Cursors.Default
         Me.lblUptoLEL.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
         Me.lblUptoLEL.ForeColor = System.Drawing.SystemColors.ControlText
         Me.lblUptoLEL.Location = New System.Drawing.Point(8, 104)
         Me.lblUptoLEL.Name = "lblUptoLEL"
         Me.lblUptoLEL.RightToLeft = System.Windows.Forms.RightToLeft.No
         Me.lblUptoLEL.Size = New System.Drawing.Size(65, 17)
         Me.lblUptoLEL.TabIndex = 27
         Me.lblUptoLEL.Text = "Up to LEL"
         '
         'lblAboveUEL
         '
         Me.lblAboveUEL.BackColor = System.Drawing.SystemColors.Control
         Me.lblAboveUEL.Cursor = System.Windows.Forms.Cursors.Default
         Me.lblAboveUEL.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
         Me.lblAboveUEL.ForeColor = System.Drawing.SystemColors.ControlText
         Me.lblAboveUEL.Location = New System.Drawing.Point(8, 210)
         Me.lblAboveUEL.Name = "lblAboveUEL"
         Me.lblAboveUEL.RightToLeft = System.Windows.Forms.RightToLeft.No
         Me.lblAboveUEL.Size = New System.Drawing.Size(65, 17)
         Me.lblAboveUEL.TabIndex = 26
         Me.lblAboveUEL.Text = "Above UEL"
         '
         'lblPTtoST
         '
         Me.lblPTtoST.BackColor = System.Drawing.SystemColors.Control
         Me.lblPTtoST.Cursor = System.Windows.Forms.Cursors.Default
         Me.lblPTtoST.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
         Me.lblPTtoST.ForeColor = System.Drawing.SystemColors.ControlText
         Me.lblPTtoST.Location = New System.Drawing.Point(8, 159)
         Me.lblPTtoST.Name = "lblPTtoST"
         Me.lblPTtoST.RightToLeft = System.Windows.Forms.RightToLeft.No
         Me.lblPTtoST.Size = New System.Drawing.Size(65, 17)
         Me.lblPTtoST.TabIndex = 25
         Me.lblPTtoST.Text = "PT to ST"
         '
         'lblLELtoPT
         '
         Me.lblLELtoPT.BackColor = System.Drawing.SystemColors.Control
         Me.lblLELtoPT.Cursor = System.Windows.Forms.Cursors.Default
         Me.lblLELtoPT.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
         Me.lblLELtoPT.ForeColor = System.Drawing.SystemColors.ControlText
         Me.lblLELtoPT.Location = New System.Drawing.Point(8, 133)
         Me.lblLELtoPT.Name = "lblLELtoPT"
         Me.lblLELtoPT.RightToLeft = System.Windows.Forms.RightToLeft.No
         Me.lblLELtoPT.Size = New System.Drawing.Size(65, 17)
         Me.lblLELtoPT.TabIndex = 24
         Me.lblLELtoPT.Text = "LEL To PT"
         '
         'Label3
         '
         Me.Label3.BackColor = System.Drawing.SystemColors.Control
         Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
         Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
         Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
         Me.Label3.Location = New System.Drawing.Point(8, 80)
         Me.Label3.Name = "Label3"
         Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
         Me.Label3.Size = New System.Drawing.Size(105, 17)
         Me.Label3.TabIndex = 23
         Me.Label3.Text = "Earnings Reduction"
         '
         '_lblFormLabel_0
         '
         Me._lblFormLabel_0.BackColor = System.Drawing.SystemColors.Control
         Me._lblFormLabel_0.Cursor = System.Windows.Forms.Cursors.Default
         Me._lblFormLabel_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
         Me._lblFormLabel_0.ForeColor = System.Drawing.SystemColors.ControlText
         Me.lblFormLabel.SetIndex(Me._lblFormLabel_0, CType(0, Short))
         Me._lblFormLabel_0.Location = New System.Drawing.Point(12, 31)
         Me._lblFormLabel_0.Name = "_lblFormLabel_0"
         Me._lblFormLabel_0.RightToLeft = System.Windows.Forms.RightToLeft.No
         Me._lblFormLabel_0.Size = New System.Drawing.Size(57, 17)
         Me._lblFormLabel_0.TabIndex = 22
         Me._lblFormLabel_0.Text = "NIC Code"
         '
         '_lblFormLabel_1
         '
         Me._lblFormLabel_1.BackColor = System.Drawing.SystemColors.Control
         Me._lblFormLabel_1.Cursor = System.Windows.Forms.Cursors.Default
         Me._lblFormLabel_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
         Me._lblFormLabel_1.ForeColor = System.Drawing.SystemColors.ControlText
         Me.lblFormLabel.SetIndex(Me._lblFormLabel_1, CType(1, Short))
         Me._lblFormLabel_1.Location = New System.Drawing.Point(88, 16)
         Me._lblFormLabel_1.Name = "_lblFormLabel_1"
         Me._lblFormLabel_1.RightToLeft = System.Windows.Forms.RightToLeft.No
         Me._lblFormLabel_1.Size = New System.Drawing.Size(61, 29)
         Me._lblFormLabel_1.TabIndex = 21
         Me._lblFormLabel_1.Text = "Employee's Refund"
         '
         '_lblFormLabel_2
         '
         Me._lblFormLabel_2.BackColor = System.Drawing.SystemColors.Control
         Me._lblFormLabel_2.Cursor = System.Windows.Forms.Cursors.Default
         Me._lblFormLabel_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
         Me._lblFormLabel_2.ForeColor = System.Drawing.SystemColors.ControlText
         Me.lblFormLabel.SetIndex(Me._lblFormLabel_2, CType(2, Short))
         Me._lblFormLabel_2.Location = New System.Drawing.Point(172, 16)
         Me._lblFormLabel_2.Name = "_lblFormLabel_2"
         Me._lblFormLabel_2.RightToLeft = System.Windows.Forms.RightToLeft.No
         Me._lblFormLabel_2.Size = New System.Drawing.Size(69, 29)
         Me._lblFormLabel_2.TabIndex = 20
         Me._lblFormLabel_2.Text = "Employer's Refund"
         '
         'lblDirMsg
         '
         Me.lblDirMsg.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
         Me.lblDirMsg.Location = New System.Drawing.Point(155, 95)
         Me.lblDirMsg.Name = "lblDirMsg"
         Me.lblDirMsg.Size = New System.Drawing.Size(92, 122)
         Me.lblDirMsg.TabIndex = 30
         Me.lblDirMsg.Text = "Directors refunds will be calculated from the changes to the NI Earnings"
         '
         'fraReCalc
         '
         Me.fraReCalc.BackColor = System.Drawing.SystemColors.Control
         Me.fraReCalc.Controls.Add(Me.txtNICode)
         Me.fraReCalc.Controls.Add(Me.cboPeriod)
         Me.fraReCalc.Controls.Add(Me.Label2)
         Me.fraReCalc.Controls.Add(Me.Label1)
         Me.fraReCalc.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
         Me.fraReCalc.ForeColor = System.Drawing.SystemColors.ControlText
         Me.fraReCalc.Location = New System.Drawing.Point(12, 339)
         Me.fraReCalc.Name = "fraReCalc"
         Me.fraReCalc.RightToLeft = System.Windows.Forms.RightToLeft.No
         Me.fraReCalc.Size = New System.Drawing.Size(257, 81)
         Me.fraReCalc.TabIndex = 140
         Me.fraReCalc.TabStop = False
         Me.fraReCalc.Text = "Re-calculate NI"
         '
         'txtNICode
         '
         Me.txtNICode.AcceptsReturn = True
         Me.txtNICode.BackColor = System.Drawing.SystemColors.Window
         Me.txtNICode.Cursor = System.Windows.Forms.Cursors.IBeam
         Me.txtNICode.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
         Me.txtNICode.ForeColor = System.Drawing.SystemColors.WindowText
         Me.txtNICode.Location = New System.Drawing.Point(15, 52)
         Me.txtNICode.MaxLength = 0
         Me.txtNICode.Name = "txtNICode"
         Me.txtNICode.ReadOnly = True
         Me.txtNICode.RightToLeft = System.Windows.Forms.RightToLeft.No
         Me.txtNICode.Size = New System.Drawing.Size(45, 20)
         Me.txtNICode.TabIndex = 150
         '
         'cboPeriod
         '
         Me.cboPeriod.BackColor = System.Drawing.SystemColors.Window
         Me.cboPeriod.Cursor = System.Windows.Forms.Cursors.Default
         Me.cboPeriod.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
         Me.cboPeriod.ForeColor = System.Drawing.SystemColors.WindowText
         Me.cboPeriod.Location = New System.Drawing.Point(107, 52)
         Me.cboPeriod.Name = "cboPeriod"
         Me.cboPeriod.RightToLeft = System.Windows.Forms.RightToLeft.No
         Me.cboPeriod.Size = New System.Drawing.Size(53, 22)
         Me.cboPeriod.TabIndex = 160
         '
         'Label2
         '
         Me.Label2.BackColor = System.Drawing.SystemColors.Control
         Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
         Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
         Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
         Me.Label2.Location = New System.Drawing.Point(104, 28)
         Me.Label2.Name = "Label2"
         Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
         Me.Label2.Size = New System.Drawing.Size(73, 21)
         Me.Label2.TabIndex = 19
         Me.Label2.Text = "From Period"
         '
         'Label1
         '
         Me.Label1.BackColor = System.Drawing.SystemColors.Control
         Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
         Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
         Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
         Me.Label1.Location = New System.Drawing.Point(12, 28)
         Me.Label1.Name = "Label1"
         Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
         Me.Label1.Size = New System.Drawing.Size(85, 21)
         Me.Label1.TabIndex = 17
         Me.Label1.Text = "Apply NI Code"
         '
         'cmdClear
         '
         Me.cmdClear.BackColor = System.Drawing.SystemColors.Control
         Me.cmdClear.Cursor = System.Windows.Forms.Cursors.Default
         Me.cmdClear.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
         Me.cmdClear.ForeColor = System.Drawing.SystemColors.ControlText
         Me.cmdClear.Location = New System.Drawing.Point(40, 430)
         Me.cmdClear.Name = "cmdClear"
         Me.cmdClear.RightToLeft = System.Windows.Forms.RightToLeft.No
         Me.cmdClear.Size = New System.Drawing.Size(73, 33)
         Me.cmdClear.TabIndex = 170
         Me.cmdClear.Text = "&Clear"
         Me.cmdClear.UseVisualStyleBackColor = False
         '
         'cmdClose
         '
         Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
         Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
         Me.cmdClose.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
         Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
         Me.cmdClose.Location = New System.Drawing.Point(122, 430)
         Me.cmdClose.Name = "cmdClose"
         Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
         Me.cmdClose.Size = New System.Drawing.Size(73, 33)
         Me.cmdClose.TabIndex = 180
         Me.cmdClose.Text = "C&lose"
         Me.cmdClose.UseVisualStyleBackColor = False
         '
         'cmdSave
         '
         Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
         Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
         Me.cmdSave.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
         Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
         Me.cmdSave.Location = New System.Drawing.Point(204, 430)
         Me.cmdSave.Name = "cmdSave"
         Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
         Me.cmdSave.Size = New System.Drawing.Size(65, 33)
         Me.cmdSave.TabIndex = 190
         Me.cmdSave.Text = "&Save"
         Me.cmdSave.UseVisualStyleBackColor = False
         '
         'frmNICRebate
         '
         Me.AcceptButton = Me.cmdSave
         Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
         Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
         Me.BackColor = System.Drawing.SystemColors.Control
         Me.ClientSize = New System.Drawing.Size(282, 469)
         Me.ControlBox = False
         Me.Controls.Add(Me.fraSelectRefundOption)
         Me.Controls.Add(Me.fraManual)
         Me.Controls.Add(Me.fraReCalc)
         Me.Controls.Add(Me.cmdClear)
         Me.Controls.Add(Me.cmdClose)
         Me.Controls.Add(Me.cmdSave)
         Me.Cursor = System.Windows.Forms.Cursors.Default
         Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
         Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
         Me.KeyPreview = True
         Me.Location = New System.Drawing.Point(3, 3)
         Me.MaximizeBox = False
         Me.MinimizeBox = False
         Me.Name = "frmNICRebate"
         Me.RightToLeft = System.Windows.Forms.RightToLeft.No
         Me.ShowInTaskbar = False
         Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
         Me.fraSelectRefundOption.ResumeLayout(False)
         Me.fraManual.ResumeLayout(False)
         Me.fraManual.PerformLayout()
         Me.fraReCalc.ResumeLayout(False)
         Me.fraReCalc.PerformLayout()
         CType(Me.lblFormLabel, System.ComponentModel.ISupportInitialize).EndInit()
         Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblDirMsg As System.Windows.Forms.Label
    Public WithEvents txtSTtoUEL As System.Windows.Forms.TextBox
    Public WithEvents txtPTtoST As System.Windows.Forms.TextBox
    Public WithEvents txtLELtoPT As System.Windows.Forms.TextBox
    Public WithEvents lblSTtoUEL As System.Windows.Forms.Label
#End Region
End Class
