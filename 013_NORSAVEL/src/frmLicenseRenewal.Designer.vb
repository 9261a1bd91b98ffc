<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLicenseRenewal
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
	Public WithEvents cmdViewBulletins As System.Windows.Forms.Button
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Frame5 As System.Windows.Forms.GroupBox
    Public WithEvents cmdClose As System.Windows.Forms.Button
    Public WithEvents cmdRegisterPIN As System.Windows.Forms.Button
    Public WithEvents lblPINMsg As System.Windows.Forms.Label
    Public WithEvents Frame4 As System.Windows.Forms.GroupBox
    Public WithEvents cmdPrintOrder As System.Windows.Forms.Button
    Public WithEvents lblPostMsg As System.Windows.Forms.Label
    Public WithEvents Frame3 As System.Windows.Forms.GroupBox
    Public WithEvents lblPhone As System.Windows.Forms.Label
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents cmdRenewOnline As System.Windows.Forms.Button
    Public WithEvents lblRenewOnlineMsg As System.Windows.Forms.Label
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents lblExpiresMsg As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Frame5 = New System.Windows.Forms.GroupBox
        Me.cmdViewBulletins = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmdClose = New System.Windows.Forms.Button
        Me.Frame4 = New System.Windows.Forms.GroupBox
        Me.cmdRegisterPIN = New System.Windows.Forms.Button
        Me.lblPINMsg = New System.Windows.Forms.Label
        Me.Frame3 = New System.Windows.Forms.GroupBox
        Me.cmdPrintOrder = New System.Windows.Forms.Button
        Me.lblPostMsg = New System.Windows.Forms.Label
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me.lblTel = New System.Windows.Forms.Label
        Me.lblPhone = New System.Windows.Forms.Label
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.cmdRenewOnline = New System.Windows.Forms.Button
        Me.lblRenewOnlineMsg = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblExpiresMsg = New System.Windows.Forms.Label
        Me.Frame5.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame5
        '
        Me.Frame5.BackColor = System.Drawing.SystemColors.Control
        Me.Frame5.Controls.Add(Me.cmdViewBulletins)
        Me.Frame5.Controls.Add(Me.Label1)
        Me.Frame5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame5.Location = New System.Drawing.Point(20, 452)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame5.Size = New System.Drawing.Size(513, 77)
        Me.Frame5.TabIndex = 15
        Me.Frame5.TabStop = False
        Me.Frame5.Text = "View bulletins ..."
        '
        'cmdViewBulletins
        '
        Me.cmdViewBulletins.BackColor = System.Drawing.SystemColors.Control
        Me.cmdViewBulletins.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdViewBulletins.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdViewBulletins.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdViewBulletins.Location = New System.Drawing.Point(367, 24)
        Me.cmdViewBulletins.Name = "cmdViewBulletins"
        Me.cmdViewBulletins.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdViewBulletins.Size = New System.Drawing.Size(117, 29)
        Me.cmdViewBulletins.TabIndex = 16
        Me.cmdViewBulletins.Text = "&View bulletins"
        Me.cmdViewBulletins.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(24, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(241, 37)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "Make sure that you are connected to the Internet, click the button to view bullet" & _
            "ins"
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClose.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClose.Location = New System.Drawing.Point(460, 552)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClose.Size = New System.Drawing.Size(73, 29)
        Me.cmdClose.TabIndex = 14
        Me.cmdClose.Text = "&Close"
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.cmdRegisterPIN)
        Me.Frame4.Controls.Add(Me.lblPINMsg)
        Me.Frame4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(20, 360)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame4.Size = New System.Drawing.Size(513, 77)
        Me.Frame4.TabIndex = 11
        Me.Frame4.TabStop = False
        Me.Frame4.Text = "To register a PIN ..."
        '
        'cmdRegisterPIN
        '
        Me.cmdRegisterPIN.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRegisterPIN.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRegisterPIN.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRegisterPIN.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRegisterPIN.Location = New System.Drawing.Point(367, 24)
        Me.cmdRegisterPIN.Name = "cmdRegisterPIN"
        Me.cmdRegisterPIN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdRegisterPIN.Size = New System.Drawing.Size(117, 29)
        Me.cmdRegisterPIN.TabIndex = 12
        Me.cmdRegisterPIN.Text = "&Register PIN"
        Me.cmdRegisterPIN.UseVisualStyleBackColor = False
        '
        'lblPINMsg
        '
        Me.lblPINMsg.BackColor = System.Drawing.SystemColors.Control
        Me.lblPINMsg.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPINMsg.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPINMsg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPINMsg.Location = New System.Drawing.Point(24, 24)
        Me.lblPINMsg.Name = "lblPINMsg"
        Me.lblPINMsg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPINMsg.Size = New System.Drawing.Size(241, 37)
        Me.lblPINMsg.TabIndex = 13
        Me.lblPINMsg.Text = "When you have obtained a PIN from TALMEVIK Solutions Ltd, click the button to register" & _
            " your details."
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.cmdPrintOrder)
        Me.Frame3.Controls.Add(Me.lblPostMsg)
        Me.Frame3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(20, 260)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(513, 94)
        Me.Frame3.TabIndex = 8
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "To obtain or renew a license by post ..."
        '
        'cmdPrintOrder
        '
        Me.cmdPrintOrder.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPrintOrder.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPrintOrder.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrintOrder.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPrintOrder.Location = New System.Drawing.Point(367, 24)
        Me.cmdPrintOrder.Name = "cmdPrintOrder"
        Me.cmdPrintOrder.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPrintOrder.Size = New System.Drawing.Size(117, 29)
        Me.cmdPrintOrder.TabIndex = 9
        Me.cmdPrintOrder.Text = "&Print Order"
        Me.cmdPrintOrder.UseVisualStyleBackColor = False
        '
        'lblPostMsg
        '
        Me.lblPostMsg.BackColor = System.Drawing.SystemColors.Control
        Me.lblPostMsg.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPostMsg.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPostMsg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPostMsg.Location = New System.Drawing.Point(19, 24)
        Me.lblPostMsg.Name = "lblPostMsg"
        Me.lblPostMsg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPostMsg.Size = New System.Drawing.Size(342, 58)
        Me.lblPostMsg.TabIndex = 10
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.lblTel)
        Me.Frame2.Controls.Add(Me.lblPhone)
        Me.Frame2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(20, 184)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(513, 61)
        Me.Frame2.TabIndex = 5
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "To obtain or renew a license by telephone ..."
        '
        'lblTel
        '
        Me.lblTel.BackColor = System.Drawing.SystemColors.Control
        Me.lblTel.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTel.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTel.Location = New System.Drawing.Point(344, 20)
        Me.lblTel.Name = "lblTel"
        Me.lblTel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTel.Size = New System.Drawing.Size(161, 33)
        Me.lblTel.TabIndex = 7
        Me.lblTel.Text = "0117 4960123"
        Me.lblTel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblPhone
        '
        Me.lblPhone.BackColor = System.Drawing.SystemColors.Control
        Me.lblPhone.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPhone.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPhone.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPhone.Location = New System.Drawing.Point(24, 24)
        Me.lblPhone.Name = "lblPhone"
        Me.lblPhone.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPhone.Size = New System.Drawing.Size(337, 29)
        Me.lblPhone.TabIndex = 6
        Me.lblPhone.Text = "Have your credit or debit card details to hand and call"
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.cmdRenewOnline)
        Me.Frame1.Controls.Add(Me.lblRenewOnlineMsg)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(20, 92)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(513, 77)
        Me.Frame1.TabIndex = 2
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "To renew a license using the internet ..."
        '
        'cmdRenewOnline
        '
        Me.cmdRenewOnline.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRenewOnline.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRenewOnline.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRenewOnline.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRenewOnline.Location = New System.Drawing.Point(367, 24)
        Me.cmdRenewOnline.Name = "cmdRenewOnline"
        Me.cmdRenewOnline.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdRenewOnline.Size = New System.Drawing.Size(117, 29)
        Me.cmdRenewOnline.TabIndex = 4
        Me.cmdRenewOnline.Text = "Renew &Online"
        Me.cmdRenewOnline.UseVisualStyleBackColor = False
        '
        'lblRenewOnlineMsg
        '
        Me.lblRenewOnlineMsg.BackColor = System.Drawing.SystemColors.Control
        Me.lblRenewOnlineMsg.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRenewOnlineMsg.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRenewOnlineMsg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRenewOnlineMsg.Location = New System.Drawing.Point(24, 24)
        Me.lblRenewOnlineMsg.Name = "lblRenewOnlineMsg"
        Me.lblRenewOnlineMsg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRenewOnlineMsg.Size = New System.Drawing.Size(241, 37)
        Me.lblRenewOnlineMsg.TabIndex = 3
        Me.lblRenewOnlineMsg.Text = "Make sure that you are connected to the Internet, click the button and then follo" & _
            "w the instructions on the website."
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(24, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(517, 17)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "There are several ways in which you can obtain or renew a license...."
        '
        'lblExpiresMsg
        '
        Me.lblExpiresMsg.BackColor = System.Drawing.SystemColors.Control
        Me.lblExpiresMsg.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblExpiresMsg.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExpiresMsg.ForeColor = System.Drawing.Color.Blue
        Me.lblExpiresMsg.Location = New System.Drawing.Point(20, 20)
        Me.lblExpiresMsg.Name = "lblExpiresMsg"
        Me.lblExpiresMsg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblExpiresMsg.Size = New System.Drawing.Size(513, 21)
        Me.lblExpiresMsg.TabIndex = 0
        Me.lblExpiresMsg.Text = "Your Payroll License expires on dd/mm/yyyy"
        Me.lblExpiresMsg.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'frmLicenseRenewal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(560, 593)
        Me.Controls.Add(Me.Frame5)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.Frame4)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblExpiresMsg)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 29)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLicenseRenewal"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "License Renewal"
        Me.Frame5.ResumeLayout(False)
        Me.Frame4.ResumeLayout(False)
        Me.Frame3.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents lblTel As System.Windows.Forms.Label
#End Region 
End Class
