<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCreatePensionSyncAccount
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCreatePensionSyncAccount))
        Me.pnlHeader = New System.Windows.Forms.Panel
        Me.lblHeaderTitle = New System.Windows.Forms.Label
        Me.pnlFooter = New System.Windows.Forms.Panel
        Me.btnClose = New System.Windows.Forms.Button
        Me.pnlHR = New System.Windows.Forms.Panel
        Me.pnlContainer = New System.Windows.Forms.Panel
        Me.lblFirstElement = New System.Windows.Forms.Label
        Me.btnSaveAccount = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.pnlIntermediaryExists = New System.Windows.Forms.Panel
        Me.btnPensionSyncLogin = New System.Windows.Forms.Button
        Me.lblIntermediaryExists = New System.Windows.Forms.Label
        Me.LoadingPanel = New NORSAVEL.LoadingPanel
        Me.pnlHeader.SuspendLayout()
        Me.pnlFooter.SuspendLayout()
        Me.pnlContainer.SuspendLayout()
        Me.pnlIntermediaryExists.SuspendLayout()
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
        Me.lblHeaderTitle.Size = New System.Drawing.Size(351, 36)
        Me.lblHeaderTitle.TabIndex = 25
        Me.lblHeaderTitle.Tag = "headertitle"
        Me.lblHeaderTitle.Text = "Create Pension Sync Account"
        '
        'pnlFooter
        '
        Me.pnlFooter.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlFooter.Controls.Add(Me.btnClose)
        Me.pnlFooter.Controls.Add(Me.pnlHR)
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
        'pnlContainer
        '
        Me.pnlContainer.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlContainer.Controls.Add(Me.lblFirstElement)
        Me.pnlContainer.Controls.Add(Me.btnSaveAccount)
        Me.pnlContainer.Controls.Add(Me.Label5)
        Me.pnlContainer.Controls.Add(Me.pnlIntermediaryExists)
        Me.pnlContainer.Controls.Add(Me.LoadingPanel)
        Me.pnlContainer.Location = New System.Drawing.Point(0, 68)
        Me.pnlContainer.Name = "pnlContainer"
        Me.pnlContainer.Size = New System.Drawing.Size(558, 263)
        Me.pnlContainer.TabIndex = 92
        Me.pnlContainer.Tag = ""
        '
        'lblFirstElement
        '
        Me.lblFirstElement.AutoSize = True
        Me.lblFirstElement.Location = New System.Drawing.Point(0, 0)
        Me.lblFirstElement.Name = "lblFirstElement"
        Me.lblFirstElement.Size = New System.Drawing.Size(0, 13)
        Me.lblFirstElement.TabIndex = 167
        '
        'btnSaveAccount
        '
        Me.btnSaveAccount.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSaveAccount.BackColor = System.Drawing.Color.White
        Me.btnSaveAccount.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSaveAccount.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnSaveAccount.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnSaveAccount.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnSaveAccount.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSaveAccount.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnSaveAccount.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnSaveAccount.Location = New System.Drawing.Point(203, 183)
        Me.btnSaveAccount.Name = "btnSaveAccount"
        Me.btnSaveAccount.Size = New System.Drawing.Size(158, 42)
        Me.btnSaveAccount.TabIndex = 8
        Me.btnSaveAccount.Tag = "SubAction"
        Me.btnSaveAccount.Text = "Create Account"
        Me.btnSaveAccount.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(22, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(517, 158)
        Me.Label5.TabIndex = 170
        Me.Label5.Tag = "h5"
        Me.Label5.Text = resources.GetString("Label5.Text")
        '
        'pnlIntermediaryExists
        '
        Me.pnlIntermediaryExists.Controls.Add(Me.btnPensionSyncLogin)
        Me.pnlIntermediaryExists.Controls.Add(Me.lblIntermediaryExists)
        Me.pnlIntermediaryExists.Location = New System.Drawing.Point(0, 0)
        Me.pnlIntermediaryExists.Name = "pnlIntermediaryExists"
        Me.pnlIntermediaryExists.Size = New System.Drawing.Size(558, 255)
        Me.pnlIntermediaryExists.TabIndex = 172
        Me.pnlIntermediaryExists.Visible = False
        '
        'btnPensionSyncLogin
        '
        Me.btnPensionSyncLogin.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPensionSyncLogin.BackColor = System.Drawing.Color.White
        Me.btnPensionSyncLogin.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPensionSyncLogin.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnPensionSyncLogin.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPensionSyncLogin.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnPensionSyncLogin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnPensionSyncLogin.Location = New System.Drawing.Point(175, 145)
        Me.btnPensionSyncLogin.Name = "btnPensionSyncLogin"
        Me.btnPensionSyncLogin.Size = New System.Drawing.Size(208, 42)
        Me.btnPensionSyncLogin.TabIndex = 172
        Me.btnPensionSyncLogin.Tag = "SubAction"
        Me.btnPensionSyncLogin.Text = "Log in to Pension Sync"
        Me.btnPensionSyncLogin.UseVisualStyleBackColor = False
        '
        'lblIntermediaryExists
        '
        Me.lblIntermediaryExists.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIntermediaryExists.Location = New System.Drawing.Point(21, 25)
        Me.lblIntermediaryExists.Name = "lblIntermediaryExists"
        Me.lblIntermediaryExists.Size = New System.Drawing.Size(517, 93)
        Me.lblIntermediaryExists.TabIndex = 171
        Me.lblIntermediaryExists.Tag = "h5"
        Me.lblIntermediaryExists.Text = "An Intermediary account for Pension Sync submissions already exists." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "To open your Pe" & _
            "nsion Sync account now click Log into Pension Sync. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'LoadingPanel
        '
        Me.LoadingPanel.BackColor = System.Drawing.Color.White
        Me.LoadingPanel.ErrorFormTitle = Nothing
        Me.LoadingPanel.ErrorList = Nothing
        Me.LoadingPanel.ErrorMessage = Nothing
        Me.LoadingPanel.ErrorPanelVisible = False
        Me.LoadingPanel.Location = New System.Drawing.Point(0, 0)
        Me.LoadingPanel.Message1 = Nothing
        Me.LoadingPanel.Message2 = Nothing
        Me.LoadingPanel.Message3 = Nothing
        Me.LoadingPanel.MessagePanelVisible = False
        Me.LoadingPanel.Name = "LoadingPanel"
        Me.LoadingPanel.Size = New System.Drawing.Size(558, 231)
        Me.LoadingPanel.TabIndex = 171
        '
        'frmCreatePensionSyncAccount
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(558, 411)
        Me.Controls.Add(Me.pnlContainer)
        Me.Controls.Add(Me.pnlFooter)
        Me.Controls.Add(Me.pnlHeader)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmCreatePensionSyncAccount"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Create Pension Sync Account"
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlHeader.PerformLayout()
        Me.pnlFooter.ResumeLayout(False)
        Me.pnlContainer.ResumeLayout(False)
        Me.pnlContainer.PerformLayout()
        Me.pnlIntermediaryExists.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents pnlHeader As System.Windows.Forms.Panel
    Private WithEvents lblHeaderTitle As System.Windows.Forms.Label
    Private WithEvents pnlFooter As System.Windows.Forms.Panel
    Private WithEvents pnlHR As System.Windows.Forms.Panel
    Friend WithEvents pnlContainer As System.Windows.Forms.Panel
    Private WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents lblFirstElement As System.Windows.Forms.Label
    Friend WithEvents LoadingPanel As NORSAVEL.LoadingPanel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Private WithEvents btnSaveAccount As System.Windows.Forms.Button
    Friend WithEvents pnlIntermediaryExists As System.Windows.Forms.Panel
    Private WithEvents btnPensionSyncLogin As System.Windows.Forms.Button
    Friend WithEvents lblIntermediaryExists As System.Windows.Forms.Label
End Class
