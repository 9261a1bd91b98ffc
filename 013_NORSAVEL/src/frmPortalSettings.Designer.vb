<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPortalSettings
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
        Me.pnlHeading_ph1 = New System.Windows.Forms.Panel()
        Me.lblHeaderTitle = New System.Windows.Forms.Label()
        Me.pnlFooter = New System.Windows.Forms.Panel()
        Me.pnlHR = New System.Windows.Forms.Panel()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.pnlActivate = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnSubAction = New System.Windows.Forms.Button()
        Me.pnlPortalAccount = New System.Windows.Forms.Panel()
        Me.btnUndo = New System.Windows.Forms.Button()
        Me.btnSaveAccount = New System.Windows.Forms.Button()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.txtUsername = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pnlHeading_ph1.SuspendLayout()
        Me.pnlFooter.SuspendLayout()
        Me.pnlActivate.SuspendLayout()
        Me.pnlPortalAccount.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlHeading_ph1
        '
        Me.pnlHeading_ph1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(41, Byte), Integer), CType(CType(143, Byte), Integer))
        Me.pnlHeading_ph1.Controls.Add(Me.lblHeaderTitle)
        Me.pnlHeading_ph1.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlHeading_ph1.Location = New System.Drawing.Point(0, 0)
        Me.pnlHeading_ph1.Name = "pnlHeading_ph1"
        Me.pnlHeading_ph1.Size = New System.Drawing.Size(759, 77)
        Me.pnlHeading_ph1.TabIndex = 20
        '
        'lblHeaderTitle
        '
        Me.lblHeaderTitle.AutoSize = True
        Me.lblHeaderTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblHeaderTitle.Font = New System.Drawing.Font("Segoe UI", 19.0!)
        Me.lblHeaderTitle.ForeColor = System.Drawing.Color.White
        Me.lblHeaderTitle.Location = New System.Drawing.Point(29, 18)
        Me.lblHeaderTitle.Name = "lblHeaderTitle"
        Me.lblHeaderTitle.Size = New System.Drawing.Size(182, 36)
        Me.lblHeaderTitle.TabIndex = 26
        Me.lblHeaderTitle.Tag = "headertitle"
        Me.lblHeaderTitle.Text = "Portal Settings"
        '
        'pnlFooter
        '
        Me.pnlFooter.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlFooter.Controls.Add(Me.pnlHR)
        Me.pnlFooter.Controls.Add(Me.btnSave)
        Me.pnlFooter.Controls.Add(Me.btnClose)
        Me.pnlFooter.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlFooter.Location = New System.Drawing.Point(0, 510)
        Me.pnlFooter.Name = "pnlFooter"
        Me.pnlFooter.Size = New System.Drawing.Size(759, 80)
        Me.pnlFooter.TabIndex = 83
        '
        'pnlHR
        '
        Me.pnlHR.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlHR.BackColor = System.Drawing.Color.LightGray
        Me.pnlHR.Location = New System.Drawing.Point(-11, 2)
        Me.pnlHR.Name = "pnlHR"
        Me.pnlHR.Size = New System.Drawing.Size(791, 1)
        Me.pnlHR.TabIndex = 13
        Me.pnlHR.Tag = "horizontalrule"
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnSave.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSave.FlatAppearance.BorderSize = 0
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnSave.ForeColor = System.Drawing.Color.White
        Me.btnSave.Location = New System.Drawing.Point(408, 20)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(158, 42)
        Me.btnSave.TabIndex = 11
        Me.btnSave.Tag = "MainAction"
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = False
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
        Me.btnClose.Location = New System.Drawing.Point(576, 20)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(158, 42)
        Me.btnClose.TabIndex = 7
        Me.btnClose.Tag = "CancelAction"
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'pnlActivate
        '
        Me.pnlActivate.Controls.Add(Me.Label5)
        Me.pnlActivate.Controls.Add(Me.Label3)
        Me.pnlActivate.Controls.Add(Me.btnSubAction)
        Me.pnlActivate.Location = New System.Drawing.Point(24, 93)
        Me.pnlActivate.Name = "pnlActivate"
        Me.pnlActivate.Size = New System.Drawing.Size(712, 160)
        Me.pnlActivate.TabIndex = 92
        Me.pnlActivate.Visible = False
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(7, 44)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(700, 56)
        Me.Label5.TabIndex = 94
        Me.Label5.Tag = "h5"
        Me.Label5.Text = "The link between Talmevik Portal and Talmevik Payroll has not yet been configured. Click " & _
            "'Configure Link' below to complete this process."
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(6, 5)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(180, 28)
        Me.Label3.TabIndex = 93
        Me.Label3.Tag = "h3"
        Me.Label3.Text = "Activate Portal Link"
        '
        'btnSubAction
        '
        Me.btnSubAction.BackColor = System.Drawing.Color.White
        Me.btnSubAction.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSubAction.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnSubAction.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSubAction.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnSubAction.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnSubAction.Location = New System.Drawing.Point(11, 113)
        Me.btnSubAction.Name = "btnSubAction"
        Me.btnSubAction.Size = New System.Drawing.Size(158, 42)
        Me.btnSubAction.TabIndex = 92
        Me.btnSubAction.Tag = "SubAction"
        Me.btnSubAction.Text = "Configure Link"
        Me.btnSubAction.UseVisualStyleBackColor = False
        '
        'pnlPortalAccount
        '
        Me.pnlPortalAccount.Controls.Add(Me.btnUndo)
        Me.pnlPortalAccount.Controls.Add(Me.btnSaveAccount)
        Me.pnlPortalAccount.Controls.Add(Me.txtPassword)
        Me.pnlPortalAccount.Controls.Add(Me.txtUsername)
        Me.pnlPortalAccount.Controls.Add(Me.Label2)
        Me.pnlPortalAccount.Controls.Add(Me.Label1)
        Me.pnlPortalAccount.Location = New System.Drawing.Point(24, 93)
        Me.pnlPortalAccount.Name = "pnlPortalAccount"
        Me.pnlPortalAccount.Size = New System.Drawing.Size(712, 200)
        Me.pnlPortalAccount.TabIndex = 93
        Me.pnlPortalAccount.Visible = False
        '
        'btnUndo
        '
        Me.btnUndo.BackColor = System.Drawing.Color.White
        Me.btnUndo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnUndo.Enabled = False
        Me.btnUndo.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.btnUndo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnUndo.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnUndo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.btnUndo.Location = New System.Drawing.Point(177, 144)
        Me.btnUndo.Name = "btnUndo"
        Me.btnUndo.Size = New System.Drawing.Size(134, 42)
        Me.btnUndo.TabIndex = 99
        Me.btnUndo.Tag = "CancelAction"
        Me.btnUndo.Text = "Undo"
        Me.btnUndo.UseVisualStyleBackColor = False
        '
        'btnSaveAccount
        '
        Me.btnSaveAccount.BackColor = System.Drawing.Color.White
        Me.btnSaveAccount.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSaveAccount.Enabled = False
        Me.btnSaveAccount.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnSaveAccount.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSaveAccount.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnSaveAccount.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnSaveAccount.Location = New System.Drawing.Point(13, 144)
        Me.btnSaveAccount.Name = "btnSaveAccount"
        Me.btnSaveAccount.Size = New System.Drawing.Size(158, 42)
        Me.btnSaveAccount.TabIndex = 98
        Me.btnSaveAccount.Tag = "SubAction"
        Me.btnSaveAccount.Text = "Save Account"
        Me.btnSaveAccount.UseVisualStyleBackColor = False
        '
        'txtPassword
        '
        Me.txtPassword.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPassword.Location = New System.Drawing.Point(13, 113)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(298, 25)
        Me.txtPassword.TabIndex = 97
        '
        'txtUsername
        '
        Me.txtUsername.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUsername.Location = New System.Drawing.Point(13, 82)
        Me.txtUsername.Name = "txtUsername"
        Me.txtUsername.Size = New System.Drawing.Size(298, 25)
        Me.txtUsername.TabIndex = 96
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(9, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(700, 28)
        Me.Label2.TabIndex = 95
        Me.Label2.Tag = "h5"
        Me.Label2.Text = "This account must be part of the Portal Administrator role within the Talmevik portal" & _
            "."
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(7, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(229, 28)
        Me.Label1.TabIndex = 94
        Me.Label1.Tag = "h3"
        Me.Label1.Text = "Synchronisation Account"
        '
        'frmPortalSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(759, 590)
        Me.Controls.Add(Me.pnlFooter)
        Me.Controls.Add(Me.pnlHeading_ph1)
        Me.Controls.Add(Me.pnlPortalAccount)
        Me.Controls.Add(Me.pnlActivate)
        Me.MinimumSize = New System.Drawing.Size(775, 628)
        Me.Name = "frmPortalSettings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Portal Settings"
        Me.pnlHeading_ph1.ResumeLayout(False)
        Me.pnlHeading_ph1.PerformLayout()
        Me.pnlFooter.ResumeLayout(False)
        Me.pnlActivate.ResumeLayout(False)
        Me.pnlActivate.PerformLayout()
        Me.pnlPortalAccount.ResumeLayout(False)
        Me.pnlPortalAccount.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlHeading_ph1 As System.Windows.Forms.Panel
    Private WithEvents pnlFooter As System.Windows.Forms.Panel
    Private WithEvents pnlHR As System.Windows.Forms.Panel
    Private WithEvents btnSave As System.Windows.Forms.Button
    Private WithEvents btnClose As System.Windows.Forms.Button
    Private WithEvents lblHeaderTitle As System.Windows.Forms.Label
    Friend WithEvents pnlActivate As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Private WithEvents btnSubAction As System.Windows.Forms.Button
    Friend WithEvents pnlPortalAccount As System.Windows.Forms.Panel
    Private WithEvents btnSaveAccount As System.Windows.Forms.Button
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents txtUsername As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents btnUndo As System.Windows.Forms.Button
End Class
