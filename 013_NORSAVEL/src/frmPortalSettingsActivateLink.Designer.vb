<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPortalSettingsActivateLink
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
        Me.pnlHeading_ph1 = New System.Windows.Forms.Panel
        Me.lblHeader = New System.Windows.Forms.Label
        Me.lblPassword = New System.Windows.Forms.Label
        Me.lblActivationKey = New System.Windows.Forms.Label
        Me.lblUserCredentials = New System.Windows.Forms.Label
        Me.pnlStep1 = New System.Windows.Forms.Panel
        Me.txtActivationKey = New System.Windows.Forms.TextBox
        Me.imgActivateStatus = New System.Windows.Forms.PictureBox
        Me.lblActivationStatus_body = New System.Windows.Forms.Label
        Me.txtUsername = New System.Windows.Forms.TextBox
        Me.lblUsername = New System.Windows.Forms.Label
        Me.txtPassword = New System.Windows.Forms.TextBox
        Me.pnlStep2 = New System.Windows.Forms.Panel
        Me.lblActivationOptions_h2 = New System.Windows.Forms.Label
        Me.radSyncLater_body = New System.Windows.Forms.RadioButton
        Me.radSyncNow_body = New System.Windows.Forms.RadioButton
        Me.pnlStep3 = New System.Windows.Forms.Panel
        Me.LoadingPanel = New NORSAVEL.LoadingPanel
        Me.pnlFooter = New System.Windows.Forms.Panel
        Me.pnlHR = New System.Windows.Forms.Panel
        Me.btnNext = New System.Windows.Forms.Button
        Me.btnBack = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.bgWorker = New System.ComponentModel.BackgroundWorker
        Me.pnlStep4 = New System.Windows.Forms.Panel
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.pnlHeading_ph1.SuspendLayout()
        Me.pnlStep1.SuspendLayout()
        CType(Me.imgActivateStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlStep2.SuspendLayout()
        Me.pnlStep3.SuspendLayout()
        Me.pnlFooter.SuspendLayout()
        Me.pnlStep4.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlHeading_ph1
        '
        Me.pnlHeading_ph1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(41, Byte), Integer), CType(CType(143, Byte), Integer))
        Me.pnlHeading_ph1.Controls.Add(Me.lblHeader)
        Me.pnlHeading_ph1.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlHeading_ph1.Location = New System.Drawing.Point(0, 0)
        Me.pnlHeading_ph1.Name = "pnlHeading_ph1"
        Me.pnlHeading_ph1.Size = New System.Drawing.Size(666, 77)
        Me.pnlHeading_ph1.TabIndex = 20
        '
        'lblHeader
        '
        Me.lblHeader.BackColor = System.Drawing.Color.Transparent
        Me.lblHeader.Font = New System.Drawing.Font("Segoe UI", 19.0!)
        Me.lblHeader.ForeColor = System.Drawing.Color.White
        Me.lblHeader.Location = New System.Drawing.Point(12, 19)
        Me.lblHeader.Name = "lblHeader"
        Me.lblHeader.Size = New System.Drawing.Size(637, 36)
        Me.lblHeader.TabIndex = 26
        Me.lblHeader.Tag = "headertitle"
        Me.lblHeader.Text = "Header Title"
        '
        'lblPassword
        '
        Me.lblPassword.AutoSize = True
        Me.lblPassword.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPassword.Location = New System.Drawing.Point(137, 106)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.Size = New System.Drawing.Size(73, 17)
        Me.lblPassword.TabIndex = 36
        Me.lblPassword.Tag = "controltitle"
        Me.lblPassword.Text = "Password:"
        '
        'lblActivationKey
        '
        Me.lblActivationKey.AutoSize = True
        Me.lblActivationKey.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblActivationKey.Location = New System.Drawing.Point(137, 143)
        Me.lblActivationKey.Name = "lblActivationKey"
        Me.lblActivationKey.Size = New System.Drawing.Size(101, 17)
        Me.lblActivationKey.TabIndex = 38
        Me.lblActivationKey.Tag = "controltitle"
        Me.lblActivationKey.Text = "Activation Key:"
        '
        'lblUserCredentials
        '
        Me.lblUserCredentials.AutoSize = True
        Me.lblUserCredentials.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUserCredentials.Location = New System.Drawing.Point(136, 24)
        Me.lblUserCredentials.Name = "lblUserCredentials"
        Me.lblUserCredentials.Size = New System.Drawing.Size(144, 22)
        Me.lblUserCredentials.TabIndex = 33
        Me.lblUserCredentials.Tag = "h3"
        Me.lblUserCredentials.Text = "User Credentials"
        '
        'pnlStep1
        '
        Me.pnlStep1.Controls.Add(Me.txtActivationKey)
        Me.pnlStep1.Controls.Add(Me.imgActivateStatus)
        Me.pnlStep1.Controls.Add(Me.lblActivationStatus_body)
        Me.pnlStep1.Controls.Add(Me.lblUserCredentials)
        Me.pnlStep1.Controls.Add(Me.lblActivationKey)
        Me.pnlStep1.Controls.Add(Me.txtUsername)
        Me.pnlStep1.Controls.Add(Me.lblUsername)
        Me.pnlStep1.Controls.Add(Me.lblPassword)
        Me.pnlStep1.Controls.Add(Me.txtPassword)
        Me.pnlStep1.Location = New System.Drawing.Point(12, 83)
        Me.pnlStep1.Name = "pnlStep1"
        Me.pnlStep1.Size = New System.Drawing.Size(636, 240)
        Me.pnlStep1.TabIndex = 39
        '
        'txtActivationKey
        '
        Me.txtActivationKey.Location = New System.Drawing.Point(264, 143)
        Me.txtActivationKey.MaxLength = 12
        Me.txtActivationKey.Name = "txtActivationKey"
        Me.txtActivationKey.Size = New System.Drawing.Size(166, 20)
        Me.txtActivationKey.TabIndex = 41
        '
        'imgActivateStatus
        '
        Me.imgActivateStatus.Image = My.Resources.Resources.AnimatedLoadingPurple_30x30
        Me.imgActivateStatus.Location = New System.Drawing.Point(142, 182)
        Me.imgActivateStatus.Name = "imgActivateStatus"
        Me.imgActivateStatus.Size = New System.Drawing.Size(33, 32)
        Me.imgActivateStatus.TabIndex = 40
        Me.imgActivateStatus.TabStop = False
        Me.imgActivateStatus.Visible = False
        '
        'lblActivationStatus_body
        '
        Me.lblActivationStatus_body.AutoSize = True
        Me.lblActivationStatus_body.Location = New System.Drawing.Point(187, 189)
        Me.lblActivationStatus_body.Name = "lblActivationStatus_body"
        Me.lblActivationStatus_body.Size = New System.Drawing.Size(87, 13)
        Me.lblActivationStatus_body.TabIndex = 39
        Me.lblActivationStatus_body.Tag = "h5"
        Me.lblActivationStatus_body.Text = "Activation Status"
        Me.lblActivationStatus_body.Visible = False
        '
        'txtUsername
        '
        Me.txtUsername.Location = New System.Drawing.Point(264, 70)
        Me.txtUsername.Name = "txtUsername"
        Me.txtUsername.Size = New System.Drawing.Size(166, 20)
        Me.txtUsername.TabIndex = 32
        '
        'lblUsername
        '
        Me.lblUsername.AutoSize = True
        Me.lblUsername.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUsername.Location = New System.Drawing.Point(137, 73)
        Me.lblUsername.Name = "lblUsername"
        Me.lblUsername.Size = New System.Drawing.Size(102, 17)
        Me.lblUsername.TabIndex = 34
        Me.lblUsername.Tag = "controltitle"
        Me.lblUsername.Text = "Email Address:"
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(264, 106)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(166, 20)
        Me.txtPassword.TabIndex = 35
        Me.txtPassword.UseSystemPasswordChar = True
        '
        'pnlStep2
        '
        Me.pnlStep2.Controls.Add(Me.lblActivationOptions_h2)
        Me.pnlStep2.Controls.Add(Me.radSyncLater_body)
        Me.pnlStep2.Controls.Add(Me.radSyncNow_body)
        Me.pnlStep2.Location = New System.Drawing.Point(12, 83)
        Me.pnlStep2.Name = "pnlStep2"
        Me.pnlStep2.Size = New System.Drawing.Size(637, 240)
        Me.pnlStep2.TabIndex = 40
        '
        'lblActivationOptions_h2
        '
        Me.lblActivationOptions_h2.AutoSize = True
        Me.lblActivationOptions_h2.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.lblActivationOptions_h2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblActivationOptions_h2.Location = New System.Drawing.Point(98, 61)
        Me.lblActivationOptions_h2.Name = "lblActivationOptions_h2"
        Me.lblActivationOptions_h2.Size = New System.Drawing.Size(450, 21)
        Me.lblActivationOptions_h2.TabIndex = 2
        Me.lblActivationOptions_h2.Text = "Would you like to synchronise all companies within TALMEVIK now?"
        '
        'radSyncLater_body
        '
        Me.radSyncLater_body.AutoSize = True
        Me.radSyncLater_body.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.radSyncLater_body.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.radSyncLater_body.Location = New System.Drawing.Point(105, 127)
        Me.radSyncLater_body.Name = "radSyncLater_body"
        Me.radSyncLater_body.Size = New System.Drawing.Size(236, 24)
        Me.radSyncLater_body.TabIndex = 1
        Me.radSyncLater_body.TabStop = True
        Me.radSyncLater_body.Text = "No - I'd like to synchronise later"
        Me.radSyncLater_body.UseVisualStyleBackColor = True
        '
        'radSyncNow_body
        '
        Me.radSyncNow_body.AutoSize = True
        Me.radSyncNow_body.Checked = True
        Me.radSyncNow_body.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.radSyncNow_body.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.radSyncNow_body.Location = New System.Drawing.Point(105, 98)
        Me.radSyncNow_body.Name = "radSyncNow_body"
        Me.radSyncNow_body.Size = New System.Drawing.Size(236, 24)
        Me.radSyncNow_body.TabIndex = 0
        Me.radSyncNow_body.TabStop = True
        Me.radSyncNow_body.Text = "Yes - I'd like to synchronise now"
        Me.radSyncNow_body.UseVisualStyleBackColor = True
        '
        'pnlStep3
        '
        Me.pnlStep3.Controls.Add(Me.LoadingPanel)
        Me.pnlStep3.Location = New System.Drawing.Point(12, 83)
        Me.pnlStep3.Name = "pnlStep3"
        Me.pnlStep3.Size = New System.Drawing.Size(637, 240)
        Me.pnlStep3.TabIndex = 40
        '
        'LoadingPanel
        '
        Me.LoadingPanel.BackColor = System.Drawing.Color.White
        Me.LoadingPanel.ErrorFormTitle = Nothing
        Me.LoadingPanel.ErrorList = Nothing
        Me.LoadingPanel.ErrorMessage = Nothing
        Me.LoadingPanel.ErrorPanelVisible = True
        Me.LoadingPanel.Location = New System.Drawing.Point(79, 4)
        Me.LoadingPanel.Message1 = "Preparing to synchronise with Portal"
        Me.LoadingPanel.Message2 = Nothing
        Me.LoadingPanel.Message3 = Nothing
        Me.LoadingPanel.MessagePanelVisible = True
        Me.LoadingPanel.Name = "LoadingPanel"
        Me.LoadingPanel.Size = New System.Drawing.Size(500, 233)
        Me.LoadingPanel.TabIndex = 0
        '
        'pnlFooter
        '
        Me.pnlFooter.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlFooter.Controls.Add(Me.pnlHR)
        Me.pnlFooter.Controls.Add(Me.btnNext)
        Me.pnlFooter.Controls.Add(Me.btnBack)
        Me.pnlFooter.Controls.Add(Me.btnClose)
        Me.pnlFooter.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlFooter.Location = New System.Drawing.Point(0, 341)
        Me.pnlFooter.Name = "pnlFooter"
        Me.pnlFooter.Size = New System.Drawing.Size(666, 80)
        Me.pnlFooter.TabIndex = 83
        '
        'pnlHR
        '
        Me.pnlHR.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlHR.BackColor = System.Drawing.Color.LightGray
        Me.pnlHR.Location = New System.Drawing.Point(-11, 2)
        Me.pnlHR.Name = "pnlHR"
        Me.pnlHR.Size = New System.Drawing.Size(698, 1)
        Me.pnlHR.TabIndex = 13
        Me.pnlHR.Tag = "horizontalrule"
        '
        'btnNext
        '
        Me.btnNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNext.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnNext.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnNext.FlatAppearance.BorderSize = 0
        Me.btnNext.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNext.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnNext.ForeColor = System.Drawing.Color.White
        Me.btnNext.Location = New System.Drawing.Point(493, 18)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(158, 42)
        Me.btnNext.TabIndex = 11
        Me.btnNext.Tag = "MainAction"
        Me.btnNext.Text = "Next >>"
        Me.btnNext.UseVisualStyleBackColor = False
        '
        'btnBack
        '
        Me.btnBack.BackColor = System.Drawing.Color.White
        Me.btnBack.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnBack.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnBack.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBack.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnBack.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnBack.Location = New System.Drawing.Point(329, 18)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(158, 42)
        Me.btnBack.TabIndex = 8
        Me.btnBack.Tag = "SubAction"
        Me.btnBack.Text = "<< Back"
        Me.btnBack.UseVisualStyleBackColor = False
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
        Me.btnClose.Location = New System.Drawing.Point(493, 18)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(158, 42)
        Me.btnClose.TabIndex = 7
        Me.btnClose.Tag = "CancelAction"
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'bgWorker
        '
        Me.bgWorker.WorkerReportsProgress = True
        Me.bgWorker.WorkerSupportsCancellation = True
        '
        'pnlStep4
        '
        Me.pnlStep4.Controls.Add(Me.Label5)
        Me.pnlStep4.Controls.Add(Me.Label2)
        Me.pnlStep4.Location = New System.Drawing.Point(14, 84)
        Me.pnlStep4.Name = "pnlStep4"
        Me.pnlStep4.Size = New System.Drawing.Size(637, 240)
        Me.pnlStep4.TabIndex = 84
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(99, 66)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(401, 21)
        Me.Label5.TabIndex = 91
        Me.Label5.Tag = "h5"
        Me.Label5.Text = "Information here on how to sync companies with portal. "
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 17.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(132, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(329, 31)
        Me.Label2.TabIndex = 88
        Me.Label2.Tag = "h2"
        Me.Label2.Text = "Successfully Activated Account"
        '
        'frmPortalSettingsActivateLink
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(666, 421)
        Me.Controls.Add(Me.pnlStep1)
        Me.Controls.Add(Me.pnlStep3)
        Me.Controls.Add(Me.pnlStep4)
        Me.Controls.Add(Me.pnlStep2)
        Me.Controls.Add(Me.pnlFooter)
        Me.Controls.Add(Me.pnlHeading_ph1)
        Me.Name = "frmPortalSettingsActivateLink"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Active Link to Portal"
        Me.pnlHeading_ph1.ResumeLayout(False)
        Me.pnlStep1.ResumeLayout(False)
        Me.pnlStep1.PerformLayout()
        CType(Me.imgActivateStatus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlStep2.ResumeLayout(False)
        Me.pnlStep2.PerformLayout()
        Me.pnlStep3.ResumeLayout(False)
        Me.pnlFooter.ResumeLayout(False)
        Me.pnlStep4.ResumeLayout(False)
        Me.pnlStep4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlHeading_ph1 As System.Windows.Forms.Panel
    Friend WithEvents lblPassword As System.Windows.Forms.Label
    Friend WithEvents lblActivationKey As System.Windows.Forms.Label
    Friend WithEvents lblUserCredentials As System.Windows.Forms.Label
    Friend WithEvents pnlStep1 As System.Windows.Forms.Panel
    Friend WithEvents txtUsername As System.Windows.Forms.TextBox
    Friend WithEvents lblUsername As System.Windows.Forms.Label
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents pnlStep2 As System.Windows.Forms.Panel
    Friend WithEvents radSyncLater_body As System.Windows.Forms.RadioButton
    Friend WithEvents radSyncNow_body As System.Windows.Forms.RadioButton
    Friend WithEvents lblActivationOptions_h2 As System.Windows.Forms.Label
    Friend WithEvents lblActivationStatus_body As System.Windows.Forms.Label
    Friend WithEvents pnlStep3 As System.Windows.Forms.Panel
    Friend WithEvents imgActivateStatus As System.Windows.Forms.PictureBox
    Private WithEvents pnlFooter As System.Windows.Forms.Panel
    Private WithEvents pnlHR As System.Windows.Forms.Panel
    Private WithEvents btnNext As System.Windows.Forms.Button
    Private WithEvents btnBack As System.Windows.Forms.Button
    Private WithEvents btnClose As System.Windows.Forms.Button
    Private WithEvents lblHeader As System.Windows.Forms.Label
    Friend WithEvents bgWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents LoadingPanel As NORSAVEL.LoadingPanel
    Friend WithEvents pnlStep4 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtActivationKey As System.Windows.Forms.TextBox
End Class
