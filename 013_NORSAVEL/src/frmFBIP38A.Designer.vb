<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFBIP38A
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
    Public WithEvents optNoPayments As System.Windows.Forms.RadioButton
    Public WithEvents optDeclaration As System.Windows.Forms.RadioButton
    Public WithEvents fraP38A As System.Windows.Forms.GroupBox
    Public WithEvents cmdPrint As System.Windows.Forms.Button
    Public WithEvents txtEmployeeCount As System.Windows.Forms.TextBox
    Public WithEvents cmdClose As System.Windows.Forms.Button
    Public WithEvents cmdTransmit As System.Windows.Forms.Button
    Public WithEvents cmdTPVS As System.Windows.Forms.Button
    Public WithEvents cmdFilePreview As System.Windows.Forms.Button
    Public WithEvents cmdVSIPS As System.Windows.Forms.Button
    Public WithEvents lblEmployeeCount As System.Windows.Forms.Label
    Public WithEvents lblInfo As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFBIP38A))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdPrint = New System.Windows.Forms.Button()
        Me.txtEmployeeCount = New System.Windows.Forms.TextBox()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdTransmit = New System.Windows.Forms.Button()
        Me.cmdTPVS = New System.Windows.Forms.Button()
        Me.cmdFilePreview = New System.Windows.Forms.Button()
        Me.cmdVSIPS = New System.Windows.Forms.Button()
        Me.fraP38A = New System.Windows.Forms.GroupBox()
        Me.optNoPayments = New System.Windows.Forms.RadioButton()
        Me.optDeclaration = New System.Windows.Forms.RadioButton()
        Me.lblEmployeeCount = New System.Windows.Forms.Label()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.fraP38A.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdPrint
        '
        Me.cmdPrint.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPrint.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPrint.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrint.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPrint.Location = New System.Drawing.Point(104, 193)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPrint.Size = New System.Drawing.Size(60, 40)
        Me.cmdPrint.TabIndex = 8
        Me.cmdPrint.Text = "&Print"
        Me.ToolTip1.SetToolTip(Me.cmdPrint, "Print P38A details")
        Me.cmdPrint.UseVisualStyleBackColor = False
        '
        'txtEmployeeCount
        '
        Me.txtEmployeeCount.AcceptsReturn = True
        Me.txtEmployeeCount.BackColor = System.Drawing.SystemColors.Window
        Me.txtEmployeeCount.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtEmployeeCount.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmployeeCount.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEmployeeCount.Location = New System.Drawing.Point(112, 168)
        Me.txtEmployeeCount.MaxLength = 0
        Me.txtEmployeeCount.Name = "txtEmployeeCount"
        Me.txtEmployeeCount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEmployeeCount.Size = New System.Drawing.Size(49, 20)
        Me.txtEmployeeCount.TabIndex = 6
        Me.txtEmployeeCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtEmployeeCount, "Number of P38's to be submitted")
        Me.txtEmployeeCount.Visible = False
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClose.CausesValidation = False
        Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClose.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClose.Location = New System.Drawing.Point(296, 193)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClose.Size = New System.Drawing.Size(60, 40)
        Me.cmdClose.TabIndex = 5
        Me.cmdClose.Text = "C&lose"
        Me.ToolTip1.SetToolTip(Me.cmdClose, "Close the form")
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'cmdTransmit
        '
        Me.cmdTransmit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTransmit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdTransmit.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTransmit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTransmit.Location = New System.Drawing.Point(232, 193)
        Me.cmdTransmit.Name = "cmdTransmit"
        Me.cmdTransmit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdTransmit.Size = New System.Drawing.Size(60, 40)
        Me.cmdTransmit.TabIndex = 4
        Me.cmdTransmit.Text = "Transmit &Live"
        Me.ToolTip1.SetToolTip(Me.cmdTransmit, "Transmit P38A's ")
        Me.cmdTransmit.UseVisualStyleBackColor = False
        '
        'cmdTPVS
        '
        Me.cmdTPVS.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTPVS.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdTPVS.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTPVS.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTPVS.Location = New System.Drawing.Point(8, 200)
        Me.cmdTPVS.Name = "cmdTPVS"
        Me.cmdTPVS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdTPVS.Size = New System.Drawing.Size(44, 25)
        Me.cmdTPVS.TabIndex = 3
        Me.cmdTPVS.Text = "&TPVS"
        Me.ToolTip1.SetToolTip(Me.cmdTPVS, "Transmit XMLto TPVS")
        Me.cmdTPVS.UseVisualStyleBackColor = False
        '
        'cmdFilePreview
        '
        Me.cmdFilePreview.BackColor = System.Drawing.SystemColors.Control
        Me.cmdFilePreview.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdFilePreview.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdFilePreview.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdFilePreview.Location = New System.Drawing.Point(168, 193)
        Me.cmdFilePreview.Name = "cmdFilePreview"
        Me.cmdFilePreview.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdFilePreview.Size = New System.Drawing.Size(60, 40)
        Me.cmdFilePreview.TabIndex = 2
        Me.cmdFilePreview.Text = "&File Preview"
        Me.ToolTip1.SetToolTip(Me.cmdFilePreview, "Preview the submission file")
        Me.cmdFilePreview.UseVisualStyleBackColor = False
        '
        'cmdVSIPS
        '
        Me.cmdVSIPS.BackColor = System.Drawing.SystemColors.Control
        Me.cmdVSIPS.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdVSIPS.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdVSIPS.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdVSIPS.Location = New System.Drawing.Point(56, 200)
        Me.cmdVSIPS.Name = "cmdVSIPS"
        Me.cmdVSIPS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdVSIPS.Size = New System.Drawing.Size(44, 25)
        Me.cmdVSIPS.TabIndex = 1
        Me.cmdVSIPS.Text = "&VSIPS"
        Me.ToolTip1.SetToolTip(Me.cmdVSIPS, "Transmit XML to VSIPS")
        Me.cmdVSIPS.UseVisualStyleBackColor = False
        '
        'fraP38A
        '
        Me.fraP38A.BackColor = System.Drawing.SystemColors.Control
        Me.fraP38A.Controls.Add(Me.optNoPayments)
        Me.fraP38A.Controls.Add(Me.optDeclaration)
        Me.fraP38A.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraP38A.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraP38A.Location = New System.Drawing.Point(8, 8)
        Me.fraP38A.Name = "fraP38A"
        Me.fraP38A.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraP38A.Size = New System.Drawing.Size(353, 145)
        Me.fraP38A.TabIndex = 9
        Me.fraP38A.TabStop = False
        '
        'optNoPayments
        '
        Me.optNoPayments.BackColor = System.Drawing.SystemColors.Control
        Me.optNoPayments.Cursor = System.Windows.Forms.Cursors.Default
        Me.optNoPayments.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optNoPayments.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optNoPayments.Location = New System.Drawing.Point(16, 96)
        Me.optNoPayments.Name = "optNoPayments"
        Me.optNoPayments.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optNoPayments.Size = New System.Drawing.Size(321, 41)
        Me.optNoPayments.TabIndex = 11
        Me.optNoPayments.TabStop = True
        Me.optNoPayments.Text = "I declare that to the best of my knowledge and belief I have made no payments that" &
    " need to be submitted"
        Me.optNoPayments.UseVisualStyleBackColor = False
        '
        'optDeclaration
        '
        Me.optDeclaration.BackColor = System.Drawing.SystemColors.Control
        Me.optDeclaration.Checked = True
        Me.optDeclaration.Cursor = System.Windows.Forms.Cursors.Default
        Me.optDeclaration.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optDeclaration.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optDeclaration.Location = New System.Drawing.Point(16, 16)
        Me.optDeclaration.Name = "optDeclaration"
        Me.optDeclaration.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optDeclaration.Size = New System.Drawing.Size(321, 89)
        Me.optDeclaration.TabIndex = 10
        Me.optDeclaration.TabStop = True
        Me.optDeclaration.Text = resources.GetString("optDeclaration.Text")
        Me.optDeclaration.UseVisualStyleBackColor = False
        '
        'lblEmployeeCount
        '
        Me.lblEmployeeCount.BackColor = System.Drawing.SystemColors.Control
        Me.lblEmployeeCount.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEmployeeCount.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmployeeCount.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEmployeeCount.Location = New System.Drawing.Point(8, 168)
        Me.lblEmployeeCount.Name = "lblEmployeeCount"
        Me.lblEmployeeCount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEmployeeCount.Size = New System.Drawing.Size(97, 17)
        Me.lblEmployeeCount.TabIndex = 7
        Me.lblEmployeeCount.Text = "Employee Count"
        Me.lblEmployeeCount.Visible = False
        '
        'lblInfo
        '
        Me.lblInfo.BackColor = System.Drawing.SystemColors.Control
        Me.lblInfo.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblInfo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblInfo.Location = New System.Drawing.Point(16, 16)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblInfo.Size = New System.Drawing.Size(345, 33)
        Me.lblInfo.TabIndex = 0
        '
        'frmFBIP38A
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(371, 244)
        Me.Controls.Add(Me.fraP38A)
        Me.Controls.Add(Me.cmdPrint)
        Me.Controls.Add(Me.txtEmployeeCount)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdTransmit)
        Me.Controls.Add(Me.cmdTPVS)
        Me.Controls.Add(Me.cmdFilePreview)
        Me.Controls.Add(Me.cmdVSIPS)
        Me.Controls.Add(Me.lblEmployeeCount)
        Me.Controls.Add(Me.lblInfo)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 29)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFBIP38A"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "P38A Declaration"
        Me.fraP38A.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
