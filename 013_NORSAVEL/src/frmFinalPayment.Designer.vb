<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmFinalPayment
	Inherits System.Windows.Forms.Form

	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub

	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As ToolTip
	Public WithEvents txtMsg As System.Windows.Forms.TextBox
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents fraMessage As System.Windows.Forms.GroupBox
    Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents cmdContinue As System.Windows.Forms.Button
	Public WithEvents optBonusOrArrears As System.Windows.Forms.RadioButton
    Public WithEvents optFinalWagePayment As System.Windows.Forms.RadioButton
    Public WithEvents fra1 As System.Windows.Forms.GroupBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdContinue = New System.Windows.Forms.Button()
        Me.optBonusOrArrears = New System.Windows.Forms.RadioButton()
        Me.optFinalWagePayment = New System.Windows.Forms.RadioButton()
        Me.fraMessage = New System.Windows.Forms.GroupBox()
        Me.txtMsg = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.fra1 = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.fra2 = New System.Windows.Forms.GroupBox()
        Me.cboPaymentMethod = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.fraMessage.SuspendLayout()
        Me.fra1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.fra2.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(246, 255)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(73, 33)
        Me.cmdCancel.TabIndex = 6
        Me.cmdCancel.Text = "&Cancel"
        Me.ToolTip1.SetToolTip(Me.cmdCancel, "Cancel Final Payment process")
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'cmdContinue
        '
        Me.cmdContinue.BackColor = System.Drawing.SystemColors.Control
        Me.cmdContinue.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdContinue.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdContinue.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdContinue.Location = New System.Drawing.Point(151, 255)
        Me.cmdContinue.Name = "cmdContinue"
        Me.cmdContinue.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdContinue.Size = New System.Drawing.Size(73, 33)
        Me.cmdContinue.TabIndex = 5
        Me.cmdContinue.Text = "C&ontinue"
        Me.ToolTip1.SetToolTip(Me.cmdContinue, "Continue with Final Payment")
        Me.cmdContinue.UseVisualStyleBackColor = False
        '
        'optBonusOrArrears
        '
        Me.optBonusOrArrears.BackColor = System.Drawing.SystemColors.Control
        Me.optBonusOrArrears.Cursor = System.Windows.Forms.Cursors.Default
        Me.optBonusOrArrears.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optBonusOrArrears.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optBonusOrArrears.Location = New System.Drawing.Point(16, 98)
        Me.optBonusOrArrears.Name = "optBonusOrArrears"
        Me.optBonusOrArrears.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optBonusOrArrears.Size = New System.Drawing.Size(209, 35)
        Me.optBonusOrArrears.TabIndex = 4
        Me.optBonusOrArrears.Text = "Bonus or Arrears and/or Employment Related Securities"
        Me.ToolTip1.SetToolTip(Me.optBonusOrArrears, "Select to make a final payment of bonus or arrears")
        Me.optBonusOrArrears.UseVisualStyleBackColor = False
        '
        'optFinalWagePayment
        '
        Me.optFinalWagePayment.BackColor = System.Drawing.SystemColors.Control
        Me.optFinalWagePayment.Checked = True
        Me.optFinalWagePayment.Cursor = System.Windows.Forms.Cursors.Default
        Me.optFinalWagePayment.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optFinalWagePayment.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optFinalWagePayment.Location = New System.Drawing.Point(16, 24)
        Me.optFinalWagePayment.Name = "optFinalWagePayment"
        Me.optFinalWagePayment.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optFinalWagePayment.Size = New System.Drawing.Size(201, 25)
        Me.optFinalWagePayment.TabIndex = 3
        Me.optFinalWagePayment.TabStop = True
        Me.optFinalWagePayment.Text = "Final Wage Payment"
        Me.ToolTip1.SetToolTip(Me.optFinalWagePayment, "Select to make a final wage payment")
        Me.optFinalWagePayment.UseVisualStyleBackColor = False
        '
        'fraMessage
        '
        Me.fraMessage.BackColor = System.Drawing.SystemColors.Control
        Me.fraMessage.Controls.Add(Me.txtMsg)
        Me.fraMessage.Controls.Add(Me.Label2)
        Me.fraMessage.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraMessage.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraMessage.Location = New System.Drawing.Point(12, 22)
        Me.fraMessage.Name = "fraMessage"
        Me.fraMessage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraMessage.Size = New System.Drawing.Size(307, 225)
        Me.fraMessage.TabIndex = 11
        Me.fraMessage.TabStop = False
        '
        'txtMsg
        '
        Me.txtMsg.AcceptsReturn = True
        Me.txtMsg.BackColor = System.Drawing.SystemColors.Window
        Me.txtMsg.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMsg.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMsg.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMsg.Location = New System.Drawing.Point(16, 80)
        Me.txtMsg.MaxLength = 0
        Me.txtMsg.Name = "txtMsg"
        Me.txtMsg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMsg.Size = New System.Drawing.Size(257, 20)
        Me.txtMsg.TabIndex = 13
        Me.txtMsg.Text = "**Final Payment**"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(14, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(249, 17)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Add a payslip message."
        '
        'fra1
        '
        Me.fra1.BackColor = System.Drawing.SystemColors.Control
        Me.fra1.Controls.Add(Me.Panel1)
        Me.fra1.Controls.Add(Me.Label7)
        Me.fra1.Controls.Add(Me.Label5)
        Me.fra1.Controls.Add(Me.Label6)
        Me.fra1.Controls.Add(Me.Label4)
        Me.fra1.Controls.Add(Me.Label1)
        Me.fra1.Controls.Add(Me.optBonusOrArrears)
        Me.fra1.Controls.Add(Me.optFinalWagePayment)
        Me.fra1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fra1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fra1.Location = New System.Drawing.Point(12, 22)
        Me.fra1.Name = "fra1"
        Me.fra1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fra1.Size = New System.Drawing.Size(307, 225)
        Me.fra1.TabIndex = 2
        Me.fra1.TabStop = False
        Me.fra1.Text = "Select Option"
        Me.fra1.Visible = False
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Location = New System.Drawing.Point(24, 173)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(255, 40)
        Me.Panel1.TabIndex = 14
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(5, 19)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(222, 14)
        Me.Label9.TabIndex = 14
        Me.Label9.Text = "the tax code will not change for either option"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(5, 5)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(247, 14)
        Me.Label8.TabIndex = 13
        Me.Label8.Text = "If the employee currently has an NT tax code then"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(33, 252)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(0, 14)
        Me.Label7.TabIndex = 11
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(32, 150)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(128, 14)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "NIC Period will be weekly"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(31, 136)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(221, 14)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Tax Code will be set to 0T on a W1/M1 basis"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(32, 65)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(214, 14)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "NIC Period will be the usual payment period"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(31, 51)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(221, 14)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Tax Code will be set to 0T on a W1/M1 basis"
        '
        'fra2
        '
        Me.fra2.BackColor = System.Drawing.SystemColors.Control
        Me.fra2.Controls.Add(Me.cboPaymentMethod)
        Me.fra2.Controls.Add(Me.Label3)
        Me.fra2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fra2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fra2.Location = New System.Drawing.Point(12, 22)
        Me.fra2.Name = "fra2"
        Me.fra2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fra2.Size = New System.Drawing.Size(307, 225)
        Me.fra2.TabIndex = 12
        Me.fra2.TabStop = False
        Me.fra2.Visible = False
        '
        'cboPaymentMethod
        '
        Me.cboPaymentMethod.BackColor = System.Drawing.SystemColors.Window
        Me.cboPaymentMethod.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboPaymentMethod.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPaymentMethod.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboPaymentMethod.Location = New System.Drawing.Point(19, 86)
        Me.cboPaymentMethod.Name = "cboPaymentMethod"
        Me.cboPaymentMethod.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboPaymentMethod.Size = New System.Drawing.Size(193, 22)
        Me.cboPaymentMethod.TabIndex = 11
        Me.cboPaymentMethod.Text = "Combo1"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(16, 64)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(209, 25)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Select Payment Method"
        '
        'frmFinalPayment
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(337, 296)
        Me.Controls.Add(Me.fra1)
        Me.Controls.Add(Me.fra2)
        Me.Controls.Add(Me.fraMessage)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdContinue)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 29)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFinalPayment"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Final Payment"
        Me.fraMessage.ResumeLayout(False)
        Me.fraMessage.PerformLayout()
        Me.fra1.ResumeLayout(False)
        Me.fra1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.fra2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
	Friend WithEvents Label7 As System.Windows.Forms.Label
	Friend WithEvents Label5 As System.Windows.Forms.Label
	Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents fra2 As System.Windows.Forms.GroupBox
	Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents cboPaymentMethod As System.Windows.Forms.ComboBox
	Friend WithEvents Panel1 As System.Windows.Forms.Panel
	Friend WithEvents Label9 As System.Windows.Forms.Label
	Friend WithEvents Label8 As System.Windows.Forms.Label
End Class
