<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAccountManagementManageRecord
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
        Me.pnlHeader = New System.Windows.Forms.Panel
        Me.lblHeaderTitle = New System.Windows.Forms.Label
        Me.pnlFooter = New System.Windows.Forms.Panel
        Me.btnClose = New System.Windows.Forms.Button
        Me.pnlHR = New System.Windows.Forms.Panel
        Me.btnSaveAccount = New System.Windows.Forms.Button
        Me.pnlContainer = New System.Windows.Forms.Panel
        Me.lblFirstElement = New System.Windows.Forms.Label
        Me.pnlNotification = New System.Windows.Forms.Panel
        Me.lnkNotificationClose = New System.Windows.Forms.LinkLabel
        Me.lnkNotificationDetails = New System.Windows.Forms.LinkLabel
        Me.lblNotificationDescription = New System.Windows.Forms.Label
        Me.cboAccountType = New System.Windows.Forms.ComboBox
        Me.txtPassword = New System.Windows.Forms.TextBox
        Me.txtUsername = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.pnlHeader.SuspendLayout()
        Me.pnlFooter.SuspendLayout()
        Me.pnlContainer.SuspendLayout()
        Me.pnlNotification.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlHeader
        '
        Me.pnlHeader.AutoSize = True
        Me.pnlHeader.BackColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.pnlHeader.Controls.Add(Me.lblHeaderTitle)
        Me.pnlHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlHeader.Location = New System.Drawing.Point(0, 0)
        Me.pnlHeader.MinimumSize = New System.Drawing.Size(60, 70)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(558, 70)
        Me.pnlHeader.TabIndex = 71
        '
        'lblHeaderTitle
        '
        Me.lblHeaderTitle.AutoSize = True
        Me.lblHeaderTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblHeaderTitle.Font = New System.Drawing.Font("Segoe UI", 19.0!)
        Me.lblHeaderTitle.ForeColor = System.Drawing.Color.White
        Me.lblHeaderTitle.Location = New System.Drawing.Point(21, 16)
        Me.lblHeaderTitle.Name = "lblHeaderTitle"
        Me.lblHeaderTitle.Size = New System.Drawing.Size(189, 36)
        Me.lblHeaderTitle.TabIndex = 25
        Me.lblHeaderTitle.Tag = "headertitle"
        Me.lblHeaderTitle.Text = "Set At Runtime"
        '
        'pnlFooter
        '
        Me.pnlFooter.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlFooter.Controls.Add(Me.btnClose)
        Me.pnlFooter.Controls.Add(Me.pnlHR)
        Me.pnlFooter.Controls.Add(Me.btnSaveAccount)
        Me.pnlFooter.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlFooter.Location = New System.Drawing.Point(0, 331)
        Me.pnlFooter.Name = "pnlFooter"
        Me.pnlFooter.Size = New System.Drawing.Size(558, 80)
        Me.pnlFooter.TabIndex = 82
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.BackColor = System.Drawing.Color.White
        Me.btnClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnClose.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnClose.ForeColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.btnClose.Location = New System.Drawing.Point(382, 18)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(158, 42)
        Me.btnClose.TabIndex = 14
        Me.btnClose.Tag = "CancelAction"
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'pnlHR
        '
        Me.pnlHR.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlHR.BackColor = System.Drawing.Color.LightGray
        Me.pnlHR.Location = New System.Drawing.Point(-11, 2)
        Me.pnlHR.Name = "pnlHR"
        Me.pnlHR.Size = New System.Drawing.Size(590, 1)
        Me.pnlHR.TabIndex = 13
        Me.pnlHR.Tag = "horizontalrule"
        '
        'btnSaveAccount
        '
        Me.btnSaveAccount.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSaveAccount.BackColor = System.Drawing.Color.White
        Me.btnSaveAccount.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSaveAccount.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnSaveAccount.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSaveAccount.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnSaveAccount.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnSaveAccount.Location = New System.Drawing.Point(218, 18)
        Me.btnSaveAccount.Name = "btnSaveAccount"
        Me.btnSaveAccount.Size = New System.Drawing.Size(158, 42)
        Me.btnSaveAccount.TabIndex = 8
        Me.btnSaveAccount.Tag = "SubAction"
        Me.btnSaveAccount.Text = "Add Account"
        Me.btnSaveAccount.UseVisualStyleBackColor = False
        '
        'pnlContainer
        '
        Me.pnlContainer.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlContainer.Controls.Add(Me.lblFirstElement)
        Me.pnlContainer.Controls.Add(Me.pnlNotification)
        Me.pnlContainer.Controls.Add(Me.cboAccountType)
        Me.pnlContainer.Controls.Add(Me.txtPassword)
        Me.pnlContainer.Controls.Add(Me.txtUsername)
        Me.pnlContainer.Controls.Add(Me.Label2)
        Me.pnlContainer.Controls.Add(Me.Label1)
        Me.pnlContainer.Controls.Add(Me.Label4)
        Me.pnlContainer.Location = New System.Drawing.Point(0, 68)
        Me.pnlContainer.Name = "pnlContainer"
        Me.pnlContainer.Size = New System.Drawing.Size(558, 263)
        Me.pnlContainer.TabIndex = 92
        Me.pnlContainer.Tag = ""
        '
        'lblFirstElement
        '
        Me.lblFirstElement.AutoSize = True
        Me.lblFirstElement.Location = New System.Drawing.Point(4, 0)
        Me.lblFirstElement.Name = "lblFirstElement"
        Me.lblFirstElement.Size = New System.Drawing.Size(0, 13)
        Me.lblFirstElement.TabIndex = 167
        '
        'pnlNotification
        '
        Me.pnlNotification.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlNotification.BackColor = System.Drawing.Color.DodgerBlue
        Me.pnlNotification.Controls.Add(Me.lnkNotificationClose)
        Me.pnlNotification.Controls.Add(Me.lnkNotificationDetails)
        Me.pnlNotification.Controls.Add(Me.lblNotificationDescription)
        Me.pnlNotification.Location = New System.Drawing.Point(0, -7)
        Me.pnlNotification.Name = "pnlNotification"
        Me.pnlNotification.Size = New System.Drawing.Size(558, 42)
        Me.pnlNotification.TabIndex = 166
        '
        'lnkNotificationClose
        '
        Me.lnkNotificationClose.ActiveLinkColor = System.Drawing.Color.White
        Me.lnkNotificationClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnkNotificationClose.AutoSize = True
        Me.lnkNotificationClose.DisabledLinkColor = System.Drawing.Color.White
        Me.lnkNotificationClose.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lnkNotificationClose.ForeColor = System.Drawing.Color.White
        Me.lnkNotificationClose.LinkColor = System.Drawing.Color.White
        Me.lnkNotificationClose.Location = New System.Drawing.Point(479, 15)
        Me.lnkNotificationClose.Name = "lnkNotificationClose"
        Me.lnkNotificationClose.Size = New System.Drawing.Size(46, 20)
        Me.lnkNotificationClose.TabIndex = 3
        Me.lnkNotificationClose.TabStop = True
        Me.lnkNotificationClose.Text = "Close"
        '
        'lnkNotificationDetails
        '
        Me.lnkNotificationDetails.ActiveLinkColor = System.Drawing.Color.White
        Me.lnkNotificationDetails.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnkNotificationDetails.AutoSize = True
        Me.lnkNotificationDetails.DisabledLinkColor = System.Drawing.Color.White
        Me.lnkNotificationDetails.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lnkNotificationDetails.ForeColor = System.Drawing.Color.White
        Me.lnkNotificationDetails.LinkColor = System.Drawing.Color.White
        Me.lnkNotificationDetails.Location = New System.Drawing.Point(273, 12)
        Me.lnkNotificationDetails.Name = "lnkNotificationDetails"
        Me.lnkNotificationDetails.Size = New System.Drawing.Size(0, 20)
        Me.lnkNotificationDetails.TabIndex = 2
        Me.lnkNotificationDetails.Visible = False
        '
        'lblNotificationDescription
        '
        Me.lblNotificationDescription.AutoSize = True
        Me.lblNotificationDescription.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lblNotificationDescription.ForeColor = System.Drawing.Color.White
        Me.lblNotificationDescription.Location = New System.Drawing.Point(60, 15)
        Me.lblNotificationDescription.Name = "lblNotificationDescription"
        Me.lblNotificationDescription.Size = New System.Drawing.Size(277, 20)
        Me.lblNotificationDescription.TabIndex = 1
        Me.lblNotificationDescription.Tag = "nostyle"
        Me.lblNotificationDescription.Text = "An account for this type aready exists."
        '
        'cboAccountType
        '
        Me.cboAccountType.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.cboAccountType.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cboAccountType.FormattingEnabled = True
        Me.cboAccountType.Location = New System.Drawing.Point(216, 74)
        Me.cboAccountType.Name = "cboAccountType"
        Me.cboAccountType.Size = New System.Drawing.Size(208, 28)
        Me.cboAccountType.TabIndex = 165
        Me.cboAccountType.Tag = "!nostyle"
        '
        'txtPassword
        '
        Me.txtPassword.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.txtPassword.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtPassword.Location = New System.Drawing.Point(216, 164)
        Me.txtPassword.MaxLength = 50
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(208, 27)
        Me.txtPassword.TabIndex = 164
        Me.txtPassword.Tag = "!"
        '
        'txtUsername
        '
        Me.txtUsername.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.txtUsername.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtUsername.Location = New System.Drawing.Point(216, 119)
        Me.txtUsername.MaxLength = 50
        Me.txtUsername.Name = "txtUsername"
        Me.txtUsername.Size = New System.Drawing.Size(208, 27)
        Me.txtUsername.TabIndex = 163
        Me.txtUsername.Tag = "!"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(130, 165)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(81, 23)
        Me.Label2.TabIndex = 92
        Me.Label2.Tag = "h4"
        Me.Label2.Text = "Password"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(123, 120)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(87, 23)
        Me.Label1.TabIndex = 91
        Me.Label1.Tag = "h4"
        Me.Label1.Text = "Username"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(97, 75)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(114, 23)
        Me.Label4.TabIndex = 90
        Me.Label4.Tag = "h4"
        Me.Label4.Text = "Account Type"
        '
        'frmAccountManagementManageRecord
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(558, 411)
        Me.Controls.Add(Me.pnlContainer)
        Me.Controls.Add(Me.pnlFooter)
        Me.Controls.Add(Me.pnlHeader)
        Me.Name = "frmAccountManagementManageRecord"
        Me.Text = "Account Management"
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlHeader.PerformLayout()
        Me.pnlFooter.ResumeLayout(False)
        Me.pnlContainer.ResumeLayout(False)
        Me.pnlContainer.PerformLayout()
        Me.pnlNotification.ResumeLayout(False)
        Me.pnlNotification.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents pnlHeader As System.Windows.Forms.Panel
    Private WithEvents lblHeaderTitle As System.Windows.Forms.Label
    Private WithEvents pnlFooter As System.Windows.Forms.Panel
    Private WithEvents pnlHR As System.Windows.Forms.Panel
    Friend WithEvents pnlContainer As System.Windows.Forms.Panel
    Private WithEvents btnSaveAccount As System.Windows.Forms.Button
    Private WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Private WithEvents txtPassword As System.Windows.Forms.TextBox
    Private WithEvents txtUsername As System.Windows.Forms.TextBox
    Private WithEvents cboAccountType As System.Windows.Forms.ComboBox
    Friend WithEvents pnlNotification As System.Windows.Forms.Panel
    Friend WithEvents lnkNotificationClose As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkNotificationDetails As System.Windows.Forms.LinkLabel
    Private WithEvents lblNotificationDescription As System.Windows.Forms.Label
    Friend WithEvents lblFirstElement As System.Windows.Forms.Label
End Class
