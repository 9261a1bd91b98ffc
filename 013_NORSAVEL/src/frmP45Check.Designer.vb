<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmP45Check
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
	Public WithEvents chkP45CheckUsePreBudgetTaxRates As System.Windows.Forms.CheckBox
	Public WithEvents cmdClose As System.Windows.Forms.Button
	Public WithEvents cmdP45Check As System.Windows.Forms.Button
	Public WithEvents txtCalculatedTax As System.Windows.Forms.TextBox
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents txtP45GrossPay As System.Windows.Forms.TextBox
	Public WithEvents txtP45TaxPaid As System.Windows.Forms.TextBox
	Public WithEvents _lblFormLabel_19 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_20 As System.Windows.Forms.Label
	Public WithEvents fraPreviousEmployment As System.Windows.Forms.GroupBox
	Public WithEvents txtTaxCode As System.Windows.Forms.TextBox
	Public WithEvents txtPayWM As System.Windows.Forms.TextBox
	Public WithEvents cboPayFrequency As System.Windows.Forms.ComboBox
	Public WithEvents _lblFormLabel_18 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_31 As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents lblFormLabel As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.txtTaxCode = New System.Windows.Forms.TextBox
		Me.chkP45CheckUsePreBudgetTaxRates = New System.Windows.Forms.CheckBox
		Me.cmdClose = New System.Windows.Forms.Button
		Me.cmdP45Check = New System.Windows.Forms.Button
		Me.Frame2 = New System.Windows.Forms.GroupBox
		Me.txtCalculatedTax = New System.Windows.Forms.TextBox
		Me.fraPreviousEmployment = New System.Windows.Forms.GroupBox
		Me.txtP45GrossPay = New System.Windows.Forms.TextBox
		Me.txtP45TaxPaid = New System.Windows.Forms.TextBox
		Me._lblFormLabel_19 = New System.Windows.Forms.Label
		Me._lblFormLabel_20 = New System.Windows.Forms.Label
		Me.Frame1 = New System.Windows.Forms.GroupBox
		Me.txtPayWM = New System.Windows.Forms.TextBox
		Me.cboPayFrequency = New System.Windows.Forms.ComboBox
		Me._lblFormLabel_18 = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me._lblFormLabel_31 = New System.Windows.Forms.Label
		Me.lblFormLabel = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(components)
		Me.Frame2.SuspendLayout()
		Me.fraPreviousEmployment.SuspendLayout()
		Me.Frame1.SuspendLayout()
		CType(Me.lblFormLabel, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'txtTaxCode
		'
		Me.txtTaxCode.AcceptsReturn = True
		Me.txtTaxCode.BackColor = System.Drawing.SystemColors.Window
		Me.txtTaxCode.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtTaxCode.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtTaxCode.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtTaxCode.Location = New System.Drawing.Point(96, 88)
		Me.txtTaxCode.MaxLength = 8
		Me.txtTaxCode.Name = "txtTaxCode"
		Me.txtTaxCode.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtTaxCode.Size = New System.Drawing.Size(47, 20)
		Me.txtTaxCode.TabIndex = 5
		Me.txtTaxCode.Tag = "CurTaxCode|2"
		Me.ToolTip1.SetToolTip(Me.txtTaxCode, "Press F2 to insert Emergency Tax Code for the current tax year")
		'
		'chkP45CheckUsePreBudgetTaxRates
		'
		Me.chkP45CheckUsePreBudgetTaxRates.BackColor = System.Drawing.SystemColors.Control
		Me.chkP45CheckUsePreBudgetTaxRates.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkP45CheckUsePreBudgetTaxRates.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkP45CheckUsePreBudgetTaxRates.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkP45CheckUsePreBudgetTaxRates.Location = New System.Drawing.Point(8, 288)
		Me.chkP45CheckUsePreBudgetTaxRates.Name = "chkP45CheckUsePreBudgetTaxRates"
		Me.chkP45CheckUsePreBudgetTaxRates.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkP45CheckUsePreBudgetTaxRates.Size = New System.Drawing.Size(145, 17)
		Me.chkP45CheckUsePreBudgetTaxRates.TabIndex = 16
		Me.chkP45CheckUsePreBudgetTaxRates.Text = "Pre Budget Tax rates"
		Me.chkP45CheckUsePreBudgetTaxRates.UseVisualStyleBackColor = False
		'
		'cmdClose
		'
		Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
		Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdClose.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdClose.Location = New System.Drawing.Point(168, 280)
		Me.cmdClose.Name = "cmdClose"
		Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdClose.Size = New System.Drawing.Size(73, 33)
		Me.cmdClose.TabIndex = 15
		Me.cmdClose.Text = "&Close"
		Me.cmdClose.UseVisualStyleBackColor = False
		'
		'cmdP45Check
		'
		Me.cmdP45Check.BackColor = System.Drawing.SystemColors.Control
		Me.cmdP45Check.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdP45Check.Enabled = False
		Me.cmdP45Check.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdP45Check.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdP45Check.Location = New System.Drawing.Point(248, 280)
		Me.cmdP45Check.Name = "cmdP45Check"
		Me.cmdP45Check.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdP45Check.Size = New System.Drawing.Size(73, 33)
		Me.cmdP45Check.TabIndex = 14
		Me.cmdP45Check.Text = "&P45  Check"
		Me.cmdP45Check.UseVisualStyleBackColor = False
		'
		'Frame2
		'
		Me.Frame2.BackColor = System.Drawing.SystemColors.Control
		Me.Frame2.Controls.Add(Me.txtCalculatedTax)
		Me.Frame2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame2.Location = New System.Drawing.Point(8, 224)
		Me.Frame2.Name = "Frame2"
		Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame2.Size = New System.Drawing.Size(313, 49)
		Me.Frame2.TabIndex = 12
		Me.Frame2.TabStop = False
		Me.Frame2.Text = "Calculated Tax"
		'
		'txtCalculatedTax
		'
		Me.txtCalculatedTax.AcceptsReturn = True
		Me.txtCalculatedTax.BackColor = System.Drawing.SystemColors.Window
		Me.txtCalculatedTax.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtCalculatedTax.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtCalculatedTax.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtCalculatedTax.Location = New System.Drawing.Point(160, 16)
		Me.txtCalculatedTax.MaxLength = 0
		Me.txtCalculatedTax.Name = "txtCalculatedTax"
		Me.txtCalculatedTax.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtCalculatedTax.Size = New System.Drawing.Size(137, 20)
		Me.txtCalculatedTax.TabIndex = 13
		Me.txtCalculatedTax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'fraPreviousEmployment
		'
		Me.fraPreviousEmployment.BackColor = System.Drawing.SystemColors.Control
		Me.fraPreviousEmployment.Controls.Add(Me.txtP45GrossPay)
		Me.fraPreviousEmployment.Controls.Add(Me.txtP45TaxPaid)
		Me.fraPreviousEmployment.Controls.Add(Me._lblFormLabel_19)
		Me.fraPreviousEmployment.Controls.Add(Me._lblFormLabel_20)
		Me.fraPreviousEmployment.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraPreviousEmployment.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraPreviousEmployment.Location = New System.Drawing.Point(8, 144)
		Me.fraPreviousEmployment.Name = "fraPreviousEmployment"
		Me.fraPreviousEmployment.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraPreviousEmployment.Size = New System.Drawing.Size(317, 73)
		Me.fraPreviousEmployment.TabIndex = 7
		Me.fraPreviousEmployment.TabStop = False
		Me.fraPreviousEmployment.Text = "Previous Employment P45 Pay and Tax"
		'
		'txtP45GrossPay
		'
		Me.txtP45GrossPay.AcceptsReturn = True
		Me.txtP45GrossPay.BackColor = System.Drawing.SystemColors.Window
		Me.txtP45GrossPay.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtP45GrossPay.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtP45GrossPay.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtP45GrossPay.Location = New System.Drawing.Point(8, 40)
		Me.txtP45GrossPay.MaxLength = 20
		Me.txtP45GrossPay.Name = "txtP45GrossPay"
		Me.txtP45GrossPay.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtP45GrossPay.Size = New System.Drawing.Size(137, 20)
		Me.txtP45GrossPay.TabIndex = 9
		Me.txtP45GrossPay.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'txtP45TaxPaid
		'
		Me.txtP45TaxPaid.AcceptsReturn = True
		Me.txtP45TaxPaid.BackColor = System.Drawing.SystemColors.Window
		Me.txtP45TaxPaid.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtP45TaxPaid.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtP45TaxPaid.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtP45TaxPaid.Location = New System.Drawing.Point(160, 40)
		Me.txtP45TaxPaid.MaxLength = 20
		Me.txtP45TaxPaid.Name = "txtP45TaxPaid"
		Me.txtP45TaxPaid.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtP45TaxPaid.Size = New System.Drawing.Size(137, 20)
		Me.txtP45TaxPaid.TabIndex = 8
		Me.txtP45TaxPaid.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'_lblFormLabel_19
		'
		Me._lblFormLabel_19.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_19.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_19.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_19.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_19, CType(19, Short))
		Me._lblFormLabel_19.Location = New System.Drawing.Point(8, 24)
		Me._lblFormLabel_19.Name = "_lblFormLabel_19"
		Me._lblFormLabel_19.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_19.Size = New System.Drawing.Size(133, 17)
		Me._lblFormLabel_19.TabIndex = 11
		Me._lblFormLabel_19.Text = "Gross Pay"
		'
		'_lblFormLabel_20
		'
		Me._lblFormLabel_20.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_20.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_20.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_20.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_20, CType(20, Short))
		Me._lblFormLabel_20.Location = New System.Drawing.Point(160, 24)
		Me._lblFormLabel_20.Name = "_lblFormLabel_20"
		Me._lblFormLabel_20.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_20.Size = New System.Drawing.Size(133, 17)
		Me._lblFormLabel_20.TabIndex = 10
		Me._lblFormLabel_20.Text = "Tax Paid"
		'
		'Frame1
		'
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me.txtTaxCode)
		Me.Frame1.Controls.Add(Me.txtPayWM)
		Me.Frame1.Controls.Add(Me.cboPayFrequency)
		Me.Frame1.Controls.Add(Me._lblFormLabel_18)
		Me.Frame1.Controls.Add(Me.Label1)
		Me.Frame1.Controls.Add(Me._lblFormLabel_31)
		Me.Frame1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(8, 16)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(313, 121)
		Me.Frame1.TabIndex = 0
		Me.Frame1.TabStop = False
		Me.Frame1.Text = "Previous Employment Details"
		'
		'txtPayWM
		'
		Me.txtPayWM.AcceptsReturn = True
		Me.txtPayWM.BackColor = System.Drawing.SystemColors.Window
		Me.txtPayWM.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPayWM.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtPayWM.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPayWM.Location = New System.Drawing.Point(96, 56)
		Me.txtPayWM.MaxLength = 0
		Me.txtPayWM.Name = "txtPayWM"
		Me.txtPayWM.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPayWM.Size = New System.Drawing.Size(49, 20)
		Me.txtPayWM.TabIndex = 4
		Me.txtPayWM.Text = " "
		'
		'cboPayFrequency
		'
		Me.cboPayFrequency.BackColor = System.Drawing.SystemColors.Window
		Me.cboPayFrequency.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboPayFrequency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboPayFrequency.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboPayFrequency.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboPayFrequency.Location = New System.Drawing.Point(96, 24)
		Me.cboPayFrequency.Name = "cboPayFrequency"
		Me.cboPayFrequency.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboPayFrequency.Size = New System.Drawing.Size(121, 22)
		Me.cboPayFrequency.TabIndex = 1
		'
		'_lblFormLabel_18
		'
		Me._lblFormLabel_18.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_18.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_18.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_18.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_18, CType(18, Short))
		Me._lblFormLabel_18.Location = New System.Drawing.Point(8, 88)
		Me._lblFormLabel_18.Name = "_lblFormLabel_18"
		Me._lblFormLabel_18.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_18.Size = New System.Drawing.Size(65, 19)
		Me._lblFormLabel_18.TabIndex = 6
		Me._lblFormLabel_18.Text = "Tax Code"
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(8, 56)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(81, 17)
		Me.Label1.TabIndex = 3
		Me.Label1.Text = "Pay Period"
		'
		'_lblFormLabel_31
		'
		Me._lblFormLabel_31.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_31.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_31.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_31.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_31, CType(31, Short))
		Me._lblFormLabel_31.Location = New System.Drawing.Point(8, 24)
		Me._lblFormLabel_31.Name = "_lblFormLabel_31"
		Me._lblFormLabel_31.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_31.Size = New System.Drawing.Size(105, 17)
		Me._lblFormLabel_31.TabIndex = 2
		Me._lblFormLabel_31.Text = "Pay Frequency"
		'
		'frmP45Check
		'
		Me.AcceptButton = Me.cmdP45Check
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(330, 322)
		Me.Controls.Add(Me.chkP45CheckUsePreBudgetTaxRates)
		Me.Controls.Add(Me.cmdClose)
		Me.Controls.Add(Me.cmdP45Check)
		Me.Controls.Add(Me.Frame2)
		Me.Controls.Add(Me.fraPreviousEmployment)
		Me.Controls.Add(Me.Frame1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.KeyPreview = True
		Me.Location = New System.Drawing.Point(4, 30)
		Me.Name = "frmP45Check"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "P45 Check"
		Me.Frame2.ResumeLayout(False)
		Me.Frame2.PerformLayout()
		Me.fraPreviousEmployment.ResumeLayout(False)
		Me.fraPreviousEmployment.PerformLayout()
		Me.Frame1.ResumeLayout(False)
		Me.Frame1.PerformLayout()
		CType(Me.lblFormLabel, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
#End Region 
End Class
