<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEOYTotals
    Inherits System.Windows.Forms.Form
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
	Public WithEvents cmdUndo As System.Windows.Forms.Button
	Public WithEvents txtIRPayments As System.Windows.Forms.TextBox
    Public WithEvents txtSubContractors As System.Windows.Forms.TextBox
    Public WithEvents txtCIS As System.Windows.Forms.TextBox
    Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents txtSSPSMPSPPSAPFunding As System.Windows.Forms.TextBox
    Public WithEvents txtTaxFunding As System.Windows.Forms.TextBox
    Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents cmdSave As System.Windows.Forms.Button
	Public WithEvents cmdClose As System.Windows.Forms.Button
	Public WithEvents cboMonth As System.Windows.Forms.ComboBox
	Public WithEvents Label1 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdUndo = New System.Windows.Forms.Button
        Me.txtIRPayments = New System.Windows.Forms.TextBox
        Me.txtSubContractors = New System.Windows.Forms.TextBox
        Me.txtCIS = New System.Windows.Forms.TextBox
        Me.txtSSPSMPSPPSAPFunding = New System.Windows.Forms.TextBox
        Me.txtTaxFunding = New System.Windows.Forms.TextBox
        Me.cmdSave = New System.Windows.Forms.Button
        Me.cmdClose = New System.Windows.Forms.Button
        Me.cboMonth = New System.Windows.Forms.ComboBox
        Me.txtWithheldoverpayments = New System.Windows.Forms.TextBox
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Frame2.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdUndo
        '
        Me.cmdUndo.BackColor = System.Drawing.SystemColors.Control
        Me.cmdUndo.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdUndo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdUndo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdUndo.Location = New System.Drawing.Point(352, 242)
        Me.cmdUndo.Name = "cmdUndo"
        Me.cmdUndo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdUndo.Size = New System.Drawing.Size(65, 33)
        Me.cmdUndo.TabIndex = 18
        Me.cmdUndo.Text = "&Undo"
        Me.ToolTip1.SetToolTip(Me.cmdUndo, "Undo changes")
        Me.cmdUndo.UseVisualStyleBackColor = False
        '
        'txtIRPayments
        '
        Me.txtIRPayments.AcceptsReturn = True
        Me.txtIRPayments.BackColor = System.Drawing.SystemColors.Window
        Me.txtIRPayments.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtIRPayments.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIRPayments.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtIRPayments.Location = New System.Drawing.Point(200, 75)
        Me.txtIRPayments.MaxLength = 20
        Me.txtIRPayments.Name = "txtIRPayments"
        Me.txtIRPayments.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtIRPayments.Size = New System.Drawing.Size(81, 20)
        Me.txtIRPayments.TabIndex = 6
        Me.txtIRPayments.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtIRPayments, "Amount of payment made to HMRC")
        '
        'txtSubContractors
        '
        Me.txtSubContractors.AcceptsReturn = True
        Me.txtSubContractors.BackColor = System.Drawing.SystemColors.Window
        Me.txtSubContractors.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSubContractors.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSubContractors.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSubContractors.Location = New System.Drawing.Point(200, 46)
        Me.txtSubContractors.MaxLength = 20
        Me.txtSubContractors.Name = "txtSubContractors"
        Me.txtSubContractors.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSubContractors.Size = New System.Drawing.Size(81, 20)
        Me.txtSubContractors.TabIndex = 5
        Me.txtSubContractors.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtSubContractors, "Tax deducted from payments received from contractors")
        '
        'txtCIS
        '
        Me.txtCIS.AcceptsReturn = True
        Me.txtCIS.BackColor = System.Drawing.SystemColors.Window
        Me.txtCIS.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCIS.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCIS.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCIS.Location = New System.Drawing.Point(200, 17)
        Me.txtCIS.MaxLength = 20
        Me.txtCIS.Name = "txtCIS"
        Me.txtCIS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCIS.Size = New System.Drawing.Size(81, 20)
        Me.txtCIS.TabIndex = 4
        Me.txtCIS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtCIS, "Tax deductions made from sub-contractors")
        '
        'txtSSPSMPSPPSAPFunding
        '
        Me.txtSSPSMPSPPSAPFunding.AcceptsReturn = True
        Me.txtSSPSMPSPPSAPFunding.BackColor = System.Drawing.SystemColors.Window
        Me.txtSSPSMPSPPSAPFunding.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSSPSMPSPPSAPFunding.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSSPSMPSPPSAPFunding.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSSPSMPSPPSAPFunding.Location = New System.Drawing.Point(148, 64)
        Me.txtSSPSMPSPPSAPFunding.MaxLength = 20
        Me.txtSSPSMPSPPSAPFunding.Name = "txtSSPSMPSPPSAPFunding"
        Me.txtSSPSMPSPPSAPFunding.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSSPSMPSPPSAPFunding.Size = New System.Drawing.Size(81, 20)
        Me.txtSSPSMPSPPSAPFunding.TabIndex = 2
        Me.txtSSPSMPSPPSAPFunding.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtSSPSMPSPPSAPFunding, "The amount of funding received from HMRC to cover statutory payments")
        '
        'txtTaxFunding
        '
        Me.txtTaxFunding.AcceptsReturn = True
        Me.txtTaxFunding.BackColor = System.Drawing.SystemColors.Window
        Me.txtTaxFunding.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTaxFunding.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTaxFunding.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTaxFunding.Location = New System.Drawing.Point(148, 16)
        Me.txtTaxFunding.MaxLength = 20
        Me.txtTaxFunding.Name = "txtTaxFunding"
        Me.txtTaxFunding.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTaxFunding.Size = New System.Drawing.Size(81, 20)
        Me.txtTaxFunding.TabIndex = 1
        Me.txtTaxFunding.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtTaxFunding, "The amount of funding received from HMRC to cover Tax payments")
        '
        'cmdSave
        '
        Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSave.Enabled = False
        Me.cmdSave.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSave.Location = New System.Drawing.Point(496, 242)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSave.Size = New System.Drawing.Size(65, 33)
        Me.cmdSave.TabIndex = 8
        Me.cmdSave.Text = "&Save"
        Me.ToolTip1.SetToolTip(Me.cmdSave, "Save the details")
        Me.cmdSave.UseVisualStyleBackColor = False
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClose.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClose.Location = New System.Drawing.Point(424, 242)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClose.Size = New System.Drawing.Size(65, 33)
        Me.cmdClose.TabIndex = 7
        Me.cmdClose.Text = "&Close"
        Me.ToolTip1.SetToolTip(Me.cmdClose, "Close the form")
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'cboMonth
        '
        Me.cboMonth.BackColor = System.Drawing.SystemColors.Window
        Me.cboMonth.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMonth.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboMonth.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboMonth.Location = New System.Drawing.Point(88, 8)
        Me.cboMonth.Name = "cboMonth"
        Me.cboMonth.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboMonth.Size = New System.Drawing.Size(121, 22)
        Me.cboMonth.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.cboMonth, "Select the month for which you want to enter values")
        '
        'txtWithheldoverpayments
        '
        Me.txtWithheldoverpayments.AcceptsReturn = True
        Me.txtWithheldoverpayments.BackColor = System.Drawing.SystemColors.Window
        Me.txtWithheldoverpayments.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtWithheldoverpayments.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWithheldoverpayments.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtWithheldoverpayments.Location = New System.Drawing.Point(200, 105)
        Me.txtWithheldoverpayments.MaxLength = 20
        Me.txtWithheldoverpayments.Name = "txtWithheldoverpayments"
        Me.txtWithheldoverpayments.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtWithheldoverpayments.Size = New System.Drawing.Size(81, 20)
        Me.txtWithheldoverpayments.TabIndex = 19
        Me.txtWithheldoverpayments.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtWithheldoverpayments, "Amount of payment made to HMRC")
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.txtWithheldoverpayments)
        Me.Frame2.Controls.Add(Me.Label4)
        Me.Frame2.Controls.Add(Me.txtIRPayments)
        Me.Frame2.Controls.Add(Me.txtSubContractors)
        Me.Frame2.Controls.Add(Me.txtCIS)
        Me.Frame2.Controls.Add(Me.Label8)
        Me.Frame2.Controls.Add(Me.Label7)
        Me.Frame2.Controls.Add(Me.Label6)
        Me.Frame2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(262, 40)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(297, 196)
        Me.Frame2.TabIndex = 13
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Payments and Deductions"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(16, 105)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(178, 20)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "Withheld overpayments"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(16, 78)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(178, 20)
        Me.Label8.TabIndex = 17
        Me.Label8.Text = "Payments made to Inland Revenue"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(16, 43)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(145, 33)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "Tax Deducted from Subcontractor Payments"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(16, 19)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(169, 17)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "CIS Deductions Suffered"
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.txtSSPSMPSPPSAPFunding)
        Me.Frame1.Controls.Add(Me.txtTaxFunding)
        Me.Frame1.Controls.Add(Me.Label3)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(8, 40)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(248, 196)
        Me.Frame1.TabIndex = 10
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "HMRC Funding"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(8, 64)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(134, 17)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "SSP/SMP/SPP/SAP/ShPP"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(74, 19)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Tax"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(73, 17)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Select Month"
        '
        'frmEOYTotals
        '
        Me.AcceptButton = Me.cmdSave
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(571, 285)
        Me.Controls.Add(Me.cmdUndo)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cboMonth)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmEOYTotals"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Enter EOY Totals"
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents txtWithheldoverpayments As System.Windows.Forms.TextBox
    Public WithEvents Label4 As System.Windows.Forms.Label
#End Region
End Class
