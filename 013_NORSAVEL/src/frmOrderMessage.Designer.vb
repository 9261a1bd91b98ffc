<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmOrderMessage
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
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents chkSuppress As System.Windows.Forms.CheckBox
    Public WithEvents lblMessage As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOrderMessage))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdOK = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.chkSuppress = New System.Windows.Forms.CheckBox
        Me.lblMessage = New System.Windows.Forms.Label
        Me.lblMessage2 = New System.Windows.Forms.Label
        Me.lblMessage3 = New System.Windows.Forms.Label
        Me.btnRenew = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(241, 149)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(73, 34)
        Me.cmdOK.TabIndex = 3
        Me.cmdOK.Text = "&OK"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(321, 150)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(73, 33)
        Me.cmdCancel.TabIndex = 2
        Me.cmdCancel.Text = "&Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'chkSuppress
        '
        Me.chkSuppress.BackColor = System.Drawing.SystemColors.Control
        Me.chkSuppress.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSuppress.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSuppress.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSuppress.Location = New System.Drawing.Point(12, 126)
        Me.chkSuppress.Name = "chkSuppress"
        Me.chkSuppress.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSuppress.Size = New System.Drawing.Size(257, 17)
        Me.chkSuppress.TabIndex = 1
        Me.chkSuppress.Text = "Do not show this message again"
        Me.chkSuppress.UseVisualStyleBackColor = False
        '
        'lblMessage
        '
        Me.lblMessage.BackColor = System.Drawing.SystemColors.Control
        Me.lblMessage.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMessage.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMessage.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMessage.Location = New System.Drawing.Point(12, 8)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMessage.Size = New System.Drawing.Size(378, 33)
        Me.lblMessage.TabIndex = 0
        Me.lblMessage.Text = "Please ensure that you place your order for next year's software as soon as possi" & _
            "ble to avoid delays."
        '
        'lblMessage2
        '
        Me.lblMessage2.BackColor = System.Drawing.SystemColors.Control
        Me.lblMessage2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMessage2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMessage2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMessage2.Location = New System.Drawing.Point(12, 41)
        Me.lblMessage2.Name = "lblMessage2"
        Me.lblMessage2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMessage2.Size = New System.Drawing.Size(378, 42)
        Me.lblMessage2.TabIndex = 4
        Me.lblMessage2.Text = resources.GetString("lblMessage2.Text")
        '
        'lblMessage3
        '
        Me.lblMessage3.BackColor = System.Drawing.SystemColors.Control
        Me.lblMessage3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMessage3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMessage3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMessage3.Location = New System.Drawing.Point(12, 90)
        Me.lblMessage3.Name = "lblMessage3"
        Me.lblMessage3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMessage3.Size = New System.Drawing.Size(358, 33)
        Me.lblMessage3.TabIndex = 5
        Me.lblMessage3.Text = "If you are claiming a £50 refund voucher, then call our sales team on 01632 960 0" & _
            "00 rather than using this on-line service."
        '
        'btnRenew
        '
        Me.btnRenew.BackColor = System.Drawing.SystemColors.Control
        Me.btnRenew.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnRenew.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRenew.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnRenew.Location = New System.Drawing.Point(162, 149)
        Me.btnRenew.Name = "btnRenew"
        Me.btnRenew.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnRenew.Size = New System.Drawing.Size(73, 34)
        Me.btnRenew.TabIndex = 6
        Me.btnRenew.Text = "&Renew Online"
        Me.btnRenew.UseVisualStyleBackColor = False
        '
        'frmOrderMessage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(404, 194)
        Me.Controls.Add(Me.btnRenew)
        Me.Controls.Add(Me.lblMessage3)
        Me.Controls.Add(Me.lblMessage2)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.chkSuppress)
        Me.Controls.Add(Me.lblMessage)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 29)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOrderMessage"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Order Message"
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents lblMessage2 As System.Windows.Forms.Label
    Public WithEvents lblMessage3 As System.Windows.Forms.Label
    Public WithEvents btnRenew As System.Windows.Forms.Button
#End Region 
End Class
