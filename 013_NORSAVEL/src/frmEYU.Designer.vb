<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEYU
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblEmployee = New System.Windows.Forms.Label()
        Me.cboEmployee = New System.Windows.Forms.ComboBox()
        Me.lblTaxYear = New System.Windows.Forms.Label()
        Me.cboTaxYear = New System.Windows.Forms.ComboBox()
        Me.lblTaxCode = New System.Windows.Forms.Label()
        Me.txtTaxCode = New System.Windows.Forms.TextBox()
        Me.lblTaxableGross = New System.Windows.Forms.Label()
        Me.txtTaxableGross = New System.Windows.Forms.TextBox()
        Me.lblTaxPaid = New System.Windows.Forms.Label()
        Me.txtTaxPaid = New System.Windows.Forms.TextBox()
        Me.lblStudentLoan = New System.Windows.Forms.Label()
        Me.txtStudentLoan = New System.Windows.Forms.TextBox()
        Me.lblSSP = New System.Windows.Forms.Label()
        Me.txtSSP = New System.Windows.Forms.TextBox()
        Me.lblSMP = New System.Windows.Forms.Label()
        Me.txtSMP = New System.Windows.Forms.TextBox()
        Me.lblSPP = New System.Windows.Forms.Label()
        Me.txtSPP = New System.Windows.Forms.TextBox()
        Me.lblSAP = New System.Windows.Forms.Label()
        Me.txtSAP = New System.Windows.Forms.TextBox()
        Me.lblShPP = New System.Windows.Forms.Label()
        Me.txtShPP = New System.Windows.Forms.TextBox()
        Me.cmdSubmit = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblEmployee
        '
        Me.lblEmployee.Location = New System.Drawing.Point(12, 15)
        Me.lblEmployee.Size = New System.Drawing.Size(100, 13)
        Me.lblEmployee.Text = "Employee"
        Me.lblEmployee.Name = "lblEmployee"
        '
        'cboEmployee
        '
        Me.cboEmployee.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEmployee.Location = New System.Drawing.Point(120, 12)
        Me.cboEmployee.Size = New System.Drawing.Size(260, 21)
        Me.cboEmployee.TabIndex = 0
        Me.cboEmployee.Name = "cboEmployee"
        '
        'lblTaxYear
        '
        Me.lblTaxYear.Location = New System.Drawing.Point(12, 42)
        Me.lblTaxYear.Size = New System.Drawing.Size(100, 13)
        Me.lblTaxYear.Text = "Tax Year"
        Me.lblTaxYear.Name = "lblTaxYear"
        '
        'cboTaxYear
        '
        Me.cboTaxYear.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTaxYear.Location = New System.Drawing.Point(120, 39)
        Me.cboTaxYear.Size = New System.Drawing.Size(120, 21)
        Me.cboTaxYear.TabIndex = 1
        Me.cboTaxYear.Name = "cboTaxYear"
        '
        'lblTaxCode
        '
        Me.lblTaxCode.Location = New System.Drawing.Point(12, 69)
        Me.lblTaxCode.Size = New System.Drawing.Size(100, 13)
        Me.lblTaxCode.Text = "Tax Code"
        Me.lblTaxCode.Name = "lblTaxCode"
        '
        'txtTaxCode
        '
        Me.txtTaxCode.Location = New System.Drawing.Point(120, 66)
        Me.txtTaxCode.Size = New System.Drawing.Size(80, 20)
        Me.txtTaxCode.TabIndex = 2
        Me.txtTaxCode.Name = "txtTaxCode"
        '
        'lblTaxableGross
        '
        Me.lblTaxableGross.Location = New System.Drawing.Point(12, 99)
        Me.lblTaxableGross.Size = New System.Drawing.Size(100, 13)
        Me.lblTaxableGross.Text = "Taxable Pay"
        Me.lblTaxableGross.Name = "lblTaxableGross"
        '
        'txtTaxableGross
        '
        Me.txtTaxableGross.Location = New System.Drawing.Point(120, 96)
        Me.txtTaxableGross.Size = New System.Drawing.Size(100, 20)
        Me.txtTaxableGross.TabIndex = 3
        Me.txtTaxableGross.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTaxableGross.Name = "txtTaxableGross"
        '
        'lblTaxPaid
        '
        Me.lblTaxPaid.Location = New System.Drawing.Point(12, 126)
        Me.lblTaxPaid.Size = New System.Drawing.Size(100, 13)
        Me.lblTaxPaid.Text = "Tax"
        Me.lblTaxPaid.Name = "lblTaxPaid"
        '
        'txtTaxPaid
        '
        Me.txtTaxPaid.Location = New System.Drawing.Point(120, 123)
        Me.txtTaxPaid.Size = New System.Drawing.Size(100, 20)
        Me.txtTaxPaid.TabIndex = 4
        Me.txtTaxPaid.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTaxPaid.Name = "txtTaxPaid"
        '
        'lblStudentLoan
        '
        Me.lblStudentLoan.Location = New System.Drawing.Point(12, 153)
        Me.lblStudentLoan.Size = New System.Drawing.Size(100, 13)
        Me.lblStudentLoan.Text = "Student Loan"
        Me.lblStudentLoan.Name = "lblStudentLoan"
        '
        'txtStudentLoan
        '
        Me.txtStudentLoan.Location = New System.Drawing.Point(120, 150)
        Me.txtStudentLoan.Size = New System.Drawing.Size(100, 20)
        Me.txtStudentLoan.TabIndex = 5
        Me.txtStudentLoan.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtStudentLoan.Name = "txtStudentLoan"
        '
        'lblSSP
        '
        Me.lblSSP.Location = New System.Drawing.Point(12, 180)
        Me.lblSSP.Size = New System.Drawing.Size(100, 13)
        Me.lblSSP.Text = "SSP"
        Me.lblSSP.Name = "lblSSP"
        '
        'txtSSP
        '
        Me.txtSSP.Location = New System.Drawing.Point(120, 177)
        Me.txtSSP.Size = New System.Drawing.Size(100, 20)
        Me.txtSSP.TabIndex = 6
        Me.txtSSP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtSSP.Name = "txtSSP"
        '
        'lblSMP
        '
        Me.lblSMP.Location = New System.Drawing.Point(12, 207)
        Me.lblSMP.Size = New System.Drawing.Size(100, 13)
        Me.lblSMP.Text = "SMP"
        Me.lblSMP.Name = "lblSMP"
        '
        'txtSMP
        '
        Me.txtSMP.Location = New System.Drawing.Point(120, 204)
        Me.txtSMP.Size = New System.Drawing.Size(100, 20)
        Me.txtSMP.TabIndex = 7
        Me.txtSMP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtSMP.Name = "txtSMP"
        '
        'lblSPP
        '
        Me.lblSPP.Location = New System.Drawing.Point(12, 234)
        Me.lblSPP.Size = New System.Drawing.Size(100, 13)
        Me.lblSPP.Text = "SPP"
        Me.lblSPP.Name = "lblSPP"
        '
        'txtSPP
        '
        Me.txtSPP.Location = New System.Drawing.Point(120, 231)
        Me.txtSPP.Size = New System.Drawing.Size(100, 20)
        Me.txtSPP.TabIndex = 8
        Me.txtSPP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtSPP.Name = "txtSPP"
        '
        'lblSAP
        '
        Me.lblSAP.Location = New System.Drawing.Point(12, 261)
        Me.lblSAP.Size = New System.Drawing.Size(100, 13)
        Me.lblSAP.Text = "SAP"
        Me.lblSAP.Name = "lblSAP"
        '
        'txtSAP
        '
        Me.txtSAP.Location = New System.Drawing.Point(120, 258)
        Me.txtSAP.Size = New System.Drawing.Size(100, 20)
        Me.txtSAP.TabIndex = 9
        Me.txtSAP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtSAP.Name = "txtSAP"
        '
        'lblShPP
        '
        Me.lblShPP.Location = New System.Drawing.Point(12, 288)
        Me.lblShPP.Size = New System.Drawing.Size(100, 13)
        Me.lblShPP.Text = "ShPP"
        Me.lblShPP.Name = "lblShPP"
        '
        'txtShPP
        '
        Me.txtShPP.Location = New System.Drawing.Point(120, 285)
        Me.txtShPP.Size = New System.Drawing.Size(100, 20)
        Me.txtShPP.TabIndex = 10
        Me.txtShPP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtShPP.Name = "txtShPP"
        '
        'cmdSubmit
        '
        Me.cmdSubmit.Location = New System.Drawing.Point(224, 320)
        Me.cmdSubmit.Size = New System.Drawing.Size(75, 25)
        Me.cmdSubmit.TabIndex = 11
        Me.cmdSubmit.Text = "&Submit"
        Me.cmdSubmit.UseVisualStyleBackColor = True
        Me.cmdSubmit.Name = "cmdSubmit"
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(305, 320)
        Me.cmdClose.Size = New System.Drawing.Size(75, 25)
        Me.cmdClose.TabIndex = 12
        Me.cmdClose.Text = "&Close"
        Me.cmdClose.UseVisualStyleBackColor = True
        Me.cmdClose.Name = "cmdClose"
        '
        'frmEYU
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(392, 357)
        Me.Controls.Add(Me.lblEmployee)
        Me.Controls.Add(Me.cboEmployee)
        Me.Controls.Add(Me.lblTaxYear)
        Me.Controls.Add(Me.cboTaxYear)
        Me.Controls.Add(Me.lblTaxCode)
        Me.Controls.Add(Me.txtTaxCode)
        Me.Controls.Add(Me.lblTaxableGross)
        Me.Controls.Add(Me.txtTaxableGross)
        Me.Controls.Add(Me.lblTaxPaid)
        Me.Controls.Add(Me.txtTaxPaid)
        Me.Controls.Add(Me.lblStudentLoan)
        Me.Controls.Add(Me.txtStudentLoan)
        Me.Controls.Add(Me.lblSSP)
        Me.Controls.Add(Me.txtSSP)
        Me.Controls.Add(Me.lblSMP)
        Me.Controls.Add(Me.txtSMP)
        Me.Controls.Add(Me.lblSPP)
        Me.Controls.Add(Me.txtSPP)
        Me.Controls.Add(Me.lblSAP)
        Me.Controls.Add(Me.txtSAP)
        Me.Controls.Add(Me.lblShPP)
        Me.Controls.Add(Me.txtShPP)
        Me.Controls.Add(Me.cmdSubmit)
        Me.Controls.Add(Me.cmdClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmEYU"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Earlier Year Update"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblEmployee As System.Windows.Forms.Label
    Friend WithEvents cboEmployee As System.Windows.Forms.ComboBox
    Friend WithEvents lblTaxYear As System.Windows.Forms.Label
    Friend WithEvents cboTaxYear As System.Windows.Forms.ComboBox
    Friend WithEvents lblTaxCode As System.Windows.Forms.Label
    Friend WithEvents txtTaxCode As System.Windows.Forms.TextBox
    Friend WithEvents lblTaxableGross As System.Windows.Forms.Label
    Friend WithEvents txtTaxableGross As System.Windows.Forms.TextBox
    Friend WithEvents lblTaxPaid As System.Windows.Forms.Label
    Friend WithEvents txtTaxPaid As System.Windows.Forms.TextBox
    Friend WithEvents lblStudentLoan As System.Windows.Forms.Label
    Friend WithEvents txtStudentLoan As System.Windows.Forms.TextBox
    Friend WithEvents lblSSP As System.Windows.Forms.Label
    Friend WithEvents txtSSP As System.Windows.Forms.TextBox
    Friend WithEvents lblSMP As System.Windows.Forms.Label
    Friend WithEvents txtSMP As System.Windows.Forms.TextBox
    Friend WithEvents lblSPP As System.Windows.Forms.Label
    Friend WithEvents txtSPP As System.Windows.Forms.TextBox
    Friend WithEvents lblSAP As System.Windows.Forms.Label
    Friend WithEvents txtSAP As System.Windows.Forms.TextBox
    Friend WithEvents lblShPP As System.Windows.Forms.Label
    Friend WithEvents txtShPP As System.Windows.Forms.TextBox
    Friend WithEvents cmdSubmit As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
End Class
