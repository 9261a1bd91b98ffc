<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Friend Class frmCSVEmployeeImport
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
	Public WithEvents cmdClose As System.Windows.Forms.Button
	Public WithEvents cmdSearch As System.Windows.Forms.Button
	Public WithEvents lblCompany As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.lblCompany = New System.Windows.Forms.Label
		Me.txtCompany = New System.Windows.Forms.TextBox
		Me.lblDestination = New System.Windows.Forms.Label
		Me.cmdSearch = New System.Windows.Forms.Button
		Me.chkP45CheckUsePreBudgetTaxRates = New System.Windows.Forms.CheckBox
		Me.prgEmployeeImport = New System.Windows.Forms.ProgressBar
		Me.lblInfo = New System.Windows.Forms.Label
		Me.cmdImport = New System.Windows.Forms.Button
		Me.cmdClose = New System.Windows.Forms.Button
		Me.SuspendLayout()
		'
		'lblCompany
		'
		Me.lblCompany.BackColor = System.Drawing.SystemColors.Control
		Me.lblCompany.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCompany.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblCompany.Location = New System.Drawing.Point(12, 15)
		Me.lblCompany.Name = "lblCompany"
		Me.lblCompany.Size = New System.Drawing.Size(60, 13)
		Me.lblCompany.TabIndex = 7
		Me.lblCompany.Text = "Company"
		'
		'txtCompany
		'
		Me.txtCompany.BackColor = System.Drawing.SystemColors.Window
		Me.txtCompany.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtCompany.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtCompany.Location = New System.Drawing.Point(78, 12)
		Me.txtCompany.Name = "txtCompany"
		Me.txtCompany.ReadOnly = True
		Me.txtCompany.Size = New System.Drawing.Size(342, 20)
		Me.txtCompany.TabIndex = 0
		Me.txtCompany.TabStop = False
		'
		'lblDestination
		'
		Me.lblDestination.BackColor = System.Drawing.SystemColors.Window
		Me.lblDestination.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblDestination.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblDestination.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblDestination.Location = New System.Drawing.Point(12, 44)
		Me.lblDestination.Name = "lblDestination"
		Me.lblDestination.Size = New System.Drawing.Size(375, 20)
		Me.lblDestination.TabIndex = 8
		Me.ToolTip1.SetToolTip(Me.lblDestination, "Selected folder and file")
		'
		'cmdSearch
		'
		Me.cmdSearch.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSearch.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdSearch.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSearch.Location = New System.Drawing.Point(393, 42)
		Me.cmdSearch.Name = "cmdSearch"
		Me.cmdSearch.Size = New System.Drawing.Size(27, 23)
		Me.cmdSearch.TabIndex = 1
		Me.cmdSearch.Text = "..."
		Me.ToolTip1.SetToolTip(Me.cmdSearch, "Select folder")
		Me.cmdSearch.UseVisualStyleBackColor = False
		'
		'chkP45CheckUsePreBudgetTaxRates
		'
		Me.chkP45CheckUsePreBudgetTaxRates.BackColor = System.Drawing.SystemColors.Control
		Me.chkP45CheckUsePreBudgetTaxRates.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkP45CheckUsePreBudgetTaxRates.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkP45CheckUsePreBudgetTaxRates.Location = New System.Drawing.Point(12, 74)
		Me.chkP45CheckUsePreBudgetTaxRates.Name = "chkP45CheckUsePreBudgetTaxRates"
		Me.chkP45CheckUsePreBudgetTaxRates.Size = New System.Drawing.Size(300, 17)
		Me.chkP45CheckUsePreBudgetTaxRates.TabIndex = 2
		Me.chkP45CheckUsePreBudgetTaxRates.Text = "P45 check uses pre-budget tax rates"
		Me.chkP45CheckUsePreBudgetTaxRates.UseVisualStyleBackColor = False
		'
		'prgEmployeeImport
		'
		Me.prgEmployeeImport.Location = New System.Drawing.Point(12, 100)
		Me.prgEmployeeImport.Name = "prgEmployeeImport"
		Me.prgEmployeeImport.Size = New System.Drawing.Size(408, 17)
		Me.prgEmployeeImport.TabIndex = 9
		Me.prgEmployeeImport.Visible = False
		'
		'lblInfo
		'
		Me.lblInfo.BackColor = System.Drawing.SystemColors.Control
		Me.lblInfo.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblInfo.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblInfo.Location = New System.Drawing.Point(12, 122)
		Me.lblInfo.Name = "lblInfo"
		Me.lblInfo.Size = New System.Drawing.Size(408, 30)
		Me.lblInfo.TabIndex = 10
		'
		'cmdImport
		'
		Me.cmdImport.BackColor = System.Drawing.SystemColors.Control
		Me.cmdImport.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdImport.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdImport.Location = New System.Drawing.Point(276, 160)
		Me.cmdImport.Name = "cmdImport"
		Me.cmdImport.Size = New System.Drawing.Size(69, 25)
		Me.cmdImport.TabIndex = 3
		Me.cmdImport.Text = "&Import"
		Me.cmdImport.UseVisualStyleBackColor = False
		'
		'cmdClose
		'
		Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
		Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdClose.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdClose.Location = New System.Drawing.Point(351, 160)
		Me.cmdClose.Name = "cmdClose"
		Me.cmdClose.Size = New System.Drawing.Size(69, 25)
		Me.cmdClose.TabIndex = 4
		Me.cmdClose.Text = "&Close"
		Me.cmdClose.UseVisualStyleBackColor = False
		'
		'frmCSVEmployeeImport
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.cmdClose
		Me.ClientSize = New System.Drawing.Size(432, 197)
		Me.Controls.Add(Me.lblCompany)
		Me.Controls.Add(Me.txtCompany)
		Me.Controls.Add(Me.lblDestination)
		Me.Controls.Add(Me.cmdSearch)
		Me.Controls.Add(Me.chkP45CheckUsePreBudgetTaxRates)
		Me.Controls.Add(Me.prgEmployeeImport)
		Me.Controls.Add(Me.lblInfo)
		Me.Controls.Add(Me.cmdImport)
		Me.Controls.Add(Me.cmdClose)
		Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.KeyPreview = True
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmCSVEmployeeImport"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Employee Import"
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region
End Class
