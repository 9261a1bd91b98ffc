<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Friend Class frmCompanyUpdate
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		Try
			If disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			MyBase.Dispose(disposing)
		End Try
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	' txtCompany, chkCreateNewCompanies, cmdImport, lblDestination, prgEmployeeImport and lblInfo are
	' declared in frmCompanyUpdate.ImportSearchAndInitialise.vb.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.fraCompany = New System.Windows.Forms.GroupBox()
        Me.lblCompany = New System.Windows.Forms.Label()
        Me.txtCompany = New System.Windows.Forms.TextBox()
        Me.fraFileLocation = New System.Windows.Forms.GroupBox()
        Me.lblDestination = New System.Windows.Forms.Label()
        Me.cmdSearch = New System.Windows.Forms.Button()
        Me.chkCreateNewCompanies = New System.Windows.Forms.CheckBox()
        Me.chkP45CheckUsePreBudgetTaxRates = New System.Windows.Forms.CheckBox()
        Me.prgEmployeeImport = New System.Windows.Forms.ProgressBar()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.cmdImport = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.fraCompany.SuspendLayout()
        Me.fraFileLocation.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraCompany
        '
        Me.fraCompany.BackColor = System.Drawing.SystemColors.Control
        Me.fraCompany.Controls.Add(Me.lblCompany)
        Me.fraCompany.Controls.Add(Me.txtCompany)
        Me.fraCompany.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraCompany.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraCompany.Location = New System.Drawing.Point(12, 12)
        Me.fraCompany.Name = "fraCompany"
        Me.fraCompany.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraCompany.Size = New System.Drawing.Size(644, 50)
        Me.fraCompany.TabIndex = 0
        Me.fraCompany.TabStop = False
        Me.fraCompany.Text = "Company"
        '
        'lblCompany
        '
        Me.lblCompany.BackColor = System.Drawing.SystemColors.Control
        Me.lblCompany.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCompany.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompany.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCompany.Location = New System.Drawing.Point(8, 21)
        Me.lblCompany.Name = "lblCompany"
        Me.lblCompany.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCompany.Size = New System.Drawing.Size(90, 17)
        Me.lblCompany.TabIndex = 0
        Me.lblCompany.Text = "Company Name"
        '
        'txtCompany
        '
        Me.txtCompany.AcceptsReturn = True
        Me.txtCompany.BackColor = System.Drawing.SystemColors.Window
        Me.txtCompany.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCompany.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCompany.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCompany.Location = New System.Drawing.Point(104, 18)
        Me.txtCompany.MaxLength = 0
        Me.txtCompany.Name = "txtCompany"
        Me.txtCompany.ReadOnly = True
        Me.txtCompany.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCompany.Size = New System.Drawing.Size(473, 20)
        Me.txtCompany.TabIndex = 1
        Me.txtCompany.TabStop = False
        '
        'fraFileLocation
        '
        Me.fraFileLocation.BackColor = System.Drawing.SystemColors.Control
        Me.fraFileLocation.Controls.Add(Me.lblDestination)
        Me.fraFileLocation.Controls.Add(Me.cmdSearch)
        Me.fraFileLocation.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraFileLocation.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraFileLocation.Location = New System.Drawing.Point(12, 68)
        Me.fraFileLocation.Name = "fraFileLocation"
        Me.fraFileLocation.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraFileLocation.Size = New System.Drawing.Size(644, 50)
        Me.fraFileLocation.TabIndex = 1
        Me.fraFileLocation.TabStop = False
        Me.fraFileLocation.Text = "File Location"
        '
        'lblDestination
        '
        Me.lblDestination.BackColor = System.Drawing.SystemColors.Info
        Me.lblDestination.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDestination.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDestination.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDestination.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDestination.Location = New System.Drawing.Point(8, 18)
        Me.lblDestination.Name = "lblDestination"
        Me.lblDestination.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDestination.Size = New System.Drawing.Size(569, 20)
        Me.lblDestination.TabIndex = 0
        '
        'cmdSearch
        '
        Me.cmdSearch.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSearch.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSearch.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSearch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSearch.Location = New System.Drawing.Point(588, 14)
        Me.cmdSearch.Name = "cmdSearch"
        Me.cmdSearch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSearch.Size = New System.Drawing.Size(46, 28)
        Me.cmdSearch.TabIndex = 1
        Me.cmdSearch.Text = "..."
        Me.cmdSearch.UseVisualStyleBackColor = False
        '
        'chkCreateNewCompanies
        '
        Me.chkCreateNewCompanies.BackColor = System.Drawing.SystemColors.Control
        Me.chkCreateNewCompanies.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCreateNewCompanies.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCreateNewCompanies.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCreateNewCompanies.Location = New System.Drawing.Point(20, 128)
        Me.chkCreateNewCompanies.Name = "chkCreateNewCompanies"
        Me.chkCreateNewCompanies.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCreateNewCompanies.Size = New System.Drawing.Size(300, 18)
        Me.chkCreateNewCompanies.TabIndex = 2
        Me.chkCreateNewCompanies.Text = "Create companies that do not exist"
        Me.chkCreateNewCompanies.UseVisualStyleBackColor = False
        '
        'chkP45CheckUsePreBudgetTaxRates
        '
        Me.chkP45CheckUsePreBudgetTaxRates.BackColor = System.Drawing.SystemColors.Control
        Me.chkP45CheckUsePreBudgetTaxRates.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkP45CheckUsePreBudgetTaxRates.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkP45CheckUsePreBudgetTaxRates.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkP45CheckUsePreBudgetTaxRates.Location = New System.Drawing.Point(20, 150)
        Me.chkP45CheckUsePreBudgetTaxRates.Name = "chkP45CheckUsePreBudgetTaxRates"
        Me.chkP45CheckUsePreBudgetTaxRates.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkP45CheckUsePreBudgetTaxRates.Size = New System.Drawing.Size(300, 18)
        Me.chkP45CheckUsePreBudgetTaxRates.TabIndex = 3
        Me.chkP45CheckUsePreBudgetTaxRates.Text = "P45 check uses pre-Budget tax rates"
        Me.chkP45CheckUsePreBudgetTaxRates.UseVisualStyleBackColor = False
        '
        'prgEmployeeImport
        '
        Me.prgEmployeeImport.Location = New System.Drawing.Point(12, 176)
        Me.prgEmployeeImport.Name = "prgEmployeeImport"
        Me.prgEmployeeImport.Size = New System.Drawing.Size(644, 18)
        Me.prgEmployeeImport.TabIndex = 4
        Me.prgEmployeeImport.Visible = False
        '
        'lblInfo
        '
        Me.lblInfo.BackColor = System.Drawing.SystemColors.Control
        Me.lblInfo.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblInfo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblInfo.Location = New System.Drawing.Point(12, 202)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblInfo.Size = New System.Drawing.Size(502, 52)
        Me.lblInfo.TabIndex = 5
        '
        'cmdImport
        '
        Me.cmdImport.BackColor = System.Drawing.SystemColors.Control
        Me.cmdImport.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdImport.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdImport.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdImport.Location = New System.Drawing.Point(520, 208)
        Me.cmdImport.Name = "cmdImport"
        Me.cmdImport.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdImport.Size = New System.Drawing.Size(65, 43)
        Me.cmdImport.TabIndex = 6
        Me.cmdImport.Text = "Import"
        Me.cmdImport.UseVisualStyleBackColor = False
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClose.Location = New System.Drawing.Point(591, 208)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClose.Size = New System.Drawing.Size(65, 43)
        Me.cmdClose.TabIndex = 7
        Me.cmdClose.Text = "&Close"
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'frmCompanyUpdate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdClose
        Me.ClientSize = New System.Drawing.Size(668, 263)
        Me.Controls.Add(Me.fraCompany)
        Me.Controls.Add(Me.fraFileLocation)
        Me.Controls.Add(Me.chkCreateNewCompanies)
        Me.Controls.Add(Me.chkP45CheckUsePreBudgetTaxRates)
        Me.Controls.Add(Me.prgEmployeeImport)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.cmdImport)
        Me.Controls.Add(Me.cmdClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCompanyUpdate"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Company Update Import"
        Me.fraCompany.ResumeLayout(False)
        Me.fraCompany.PerformLayout()
        Me.fraFileLocation.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents fraCompany As System.Windows.Forms.GroupBox
    Public WithEvents lblCompany As System.Windows.Forms.Label
    Public WithEvents fraFileLocation As System.Windows.Forms.GroupBox
    Public WithEvents cmdSearch As System.Windows.Forms.Button
    Public WithEvents chkP45CheckUsePreBudgetTaxRates As System.Windows.Forms.CheckBox
    Public WithEvents cmdClose As System.Windows.Forms.Button
#End Region
End Class
