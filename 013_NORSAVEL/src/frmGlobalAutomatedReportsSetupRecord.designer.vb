<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGlobalAutomatedReportsSetupRecord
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
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.lblHeaderTitle = New System.Windows.Forms.Label()
        Me.cboReportCategory = New System.Windows.Forms.ComboBox()
        Me.lblReportType = New System.Windows.Forms.Label()
        Me.cboReport = New System.Windows.Forms.ComboBox()
        Me.lblReport = New System.Windows.Forms.Label()
        Me.cboAction = New System.Windows.Forms.ComboBox()
        Me.lblAction = New System.Windows.Forms.Label()
        Me.chkChecking = New System.Windows.Forms.CheckBox()
        Me.chkFinalReport = New System.Windows.Forms.CheckBox()
        Me.pnlFooter = New System.Windows.Forms.Panel()
        Me.pnlHR = New System.Windows.Forms.Panel()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.lblRecipient = New System.Windows.Forms.Label()
        Me.cboRecipient = New System.Windows.Forms.ComboBox()
        Me.Panel3.SuspendLayout()
        Me.pnlFooter.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(41, Byte), Integer), CType(CType(143, Byte), Integer))
        Me.Panel3.Controls.Add(Me.lblHeaderTitle)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(579, 77)
        Me.Panel3.TabIndex = 20
        '
        'lblHeaderTitle
        '
        Me.lblHeaderTitle.AutoSize = True
        Me.lblHeaderTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblHeaderTitle.Font = New System.Drawing.Font("Segoe UI", 19.0!)
        Me.lblHeaderTitle.ForeColor = System.Drawing.Color.White
        Me.lblHeaderTitle.Location = New System.Drawing.Point(13, 18)
        Me.lblHeaderTitle.Name = "lblHeaderTitle"
        Me.lblHeaderTitle.Size = New System.Drawing.Size(396, 36)
        Me.lblHeaderTitle.TabIndex = 26
        Me.lblHeaderTitle.Tag = "headertitle"
        Me.lblHeaderTitle.Text = "Automated Reports - Add Report"
        '
        'cboReportCategory
        '
        Me.cboReportCategory.FormattingEnabled = True
        Me.cboReportCategory.Location = New System.Drawing.Point(212, 125)
        Me.cboReportCategory.Name = "cboReportCategory"
        Me.cboReportCategory.Size = New System.Drawing.Size(213, 21)
        Me.cboReportCategory.TabIndex = 31
        '
        'lblReportType
        '
        Me.lblReportType.AutoSize = True
        Me.lblReportType.Location = New System.Drawing.Point(87, 125)
        Me.lblReportType.Name = "lblReportType"
        Me.lblReportType.Size = New System.Drawing.Size(84, 13)
        Me.lblReportType.TabIndex = 32
        Me.lblReportType.Tag = "controltitle"
        Me.lblReportType.Text = "Report Category"
        Me.lblReportType.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboReport
        '
        Me.cboReport.FormattingEnabled = True
        Me.cboReport.Location = New System.Drawing.Point(212, 162)
        Me.cboReport.Name = "cboReport"
        Me.cboReport.Size = New System.Drawing.Size(213, 21)
        Me.cboReport.TabIndex = 33
        '
        'lblReport
        '
        Me.lblReport.AutoSize = True
        Me.lblReport.Location = New System.Drawing.Point(141, 162)
        Me.lblReport.Name = "lblReport"
        Me.lblReport.Size = New System.Drawing.Size(39, 13)
        Me.lblReport.TabIndex = 34
        Me.lblReport.Tag = "controltitle"
        Me.lblReport.Text = "Report"
        Me.lblReport.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboAction
        '
        Me.cboAction.FormattingEnabled = True
        Me.cboAction.Location = New System.Drawing.Point(212, 198)
        Me.cboAction.Name = "cboAction"
        Me.cboAction.Size = New System.Drawing.Size(213, 21)
        Me.cboAction.TabIndex = 35
        '
        'lblAction
        '
        Me.lblAction.AutoSize = True
        Me.lblAction.Location = New System.Drawing.Point(143, 198)
        Me.lblAction.Name = "lblAction"
        Me.lblAction.Size = New System.Drawing.Size(37, 13)
        Me.lblAction.TabIndex = 36
        Me.lblAction.Tag = "controltitle"
        Me.lblAction.Text = "Action"
        Me.lblAction.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkChecking
        '
        Me.chkChecking.AutoSize = True
        Me.chkChecking.Location = New System.Drawing.Point(155, 274)
        Me.chkChecking.Name = "chkChecking"
        Me.chkChecking.Size = New System.Drawing.Size(106, 17)
        Me.chkChecking.TabIndex = 37
        Me.chkChecking.Tag = "controltitle"
        Me.chkChecking.Text = "Checking Report"
        Me.chkChecking.UseVisualStyleBackColor = True
        '
        'chkFinalReport
        '
        Me.chkFinalReport.AutoSize = True
        Me.chkFinalReport.Checked = True
        Me.chkFinalReport.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFinalReport.Location = New System.Drawing.Point(289, 274)
        Me.chkFinalReport.Name = "chkFinalReport"
        Me.chkFinalReport.Size = New System.Drawing.Size(83, 17)
        Me.chkFinalReport.TabIndex = 38
        Me.chkFinalReport.Tag = "controltitle"
        Me.chkFinalReport.Text = "Final Report"
        Me.chkFinalReport.UseVisualStyleBackColor = True
        '
        'pnlFooter
        '
        Me.pnlFooter.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlFooter.Controls.Add(Me.pnlHR)
        Me.pnlFooter.Controls.Add(Me.btnAdd)
        Me.pnlFooter.Controls.Add(Me.btnClose)
        Me.pnlFooter.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlFooter.Location = New System.Drawing.Point(0, 326)
        Me.pnlFooter.Name = "pnlFooter"
        Me.pnlFooter.Size = New System.Drawing.Size(579, 80)
        Me.pnlFooter.TabIndex = 83
        '
        'pnlHR
        '
        Me.pnlHR.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlHR.BackColor = System.Drawing.Color.LightGray
        Me.pnlHR.Location = New System.Drawing.Point(-11, 2)
        Me.pnlHR.Name = "pnlHR"
        Me.pnlHR.Size = New System.Drawing.Size(611, 1)
        Me.pnlHR.TabIndex = 13
        Me.pnlHR.Tag = "horizontalrule"
        '
        'btnAdd
        '
        Me.btnAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAdd.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnAdd.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAdd.FlatAppearance.BorderSize = 0
        Me.btnAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAdd.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnAdd.ForeColor = System.Drawing.Color.White
        Me.btnAdd.Location = New System.Drawing.Point(228, 20)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(158, 42)
        Me.btnAdd.TabIndex = 11
        Me.btnAdd.Tag = "MainAction"
        Me.btnAdd.Text = "Add"
        Me.btnAdd.UseVisualStyleBackColor = False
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
        Me.btnClose.Location = New System.Drawing.Point(396, 20)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(158, 42)
        Me.btnClose.TabIndex = 7
        Me.btnClose.Tag = "CancelAction"
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'lblRecipient
        '
        Me.lblRecipient.AutoSize = True
        Me.lblRecipient.Location = New System.Drawing.Point(128, 231)
        Me.lblRecipient.Name = "lblRecipient"
        Me.lblRecipient.Size = New System.Drawing.Size(52, 13)
        Me.lblRecipient.TabIndex = 85
        Me.lblRecipient.Tag = "controltitle"
        Me.lblRecipient.Text = "Recipient"
        Me.lblRecipient.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboRecipient
        '
        Me.cboRecipient.FormattingEnabled = True
        Me.cboRecipient.Location = New System.Drawing.Point(212, 231)
        Me.cboRecipient.Name = "cboRecipient"
        Me.cboRecipient.Size = New System.Drawing.Size(213, 21)
        Me.cboRecipient.TabIndex = 84
        '
        'frmGlobalAutomatedReportsSetupRecord
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(579, 406)
        Me.Controls.Add(Me.lblRecipient)
        Me.Controls.Add(Me.cboRecipient)
        Me.Controls.Add(Me.pnlFooter)
        Me.Controls.Add(Me.chkFinalReport)
        Me.Controls.Add(Me.chkChecking)
        Me.Controls.Add(Me.lblAction)
        Me.Controls.Add(Me.cboAction)
        Me.Controls.Add(Me.lblReport)
        Me.Controls.Add(Me.cboReport)
        Me.Controls.Add(Me.lblReportType)
        Me.Controls.Add(Me.cboReportCategory)
        Me.Controls.Add(Me.Panel3)
        Me.Name = "frmGlobalAutomatedReportsSetupRecord"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Automated Reports Setup"
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.pnlFooter.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents cboReportCategory As System.Windows.Forms.ComboBox
    Friend WithEvents lblReportType As System.Windows.Forms.Label
    Friend WithEvents cboReport As System.Windows.Forms.ComboBox
    Friend WithEvents lblReport As System.Windows.Forms.Label
    Friend WithEvents cboAction As System.Windows.Forms.ComboBox
    Friend WithEvents lblAction As System.Windows.Forms.Label
    Friend WithEvents chkChecking As System.Windows.Forms.CheckBox
    Friend WithEvents chkFinalReport As System.Windows.Forms.CheckBox
    Private WithEvents lblHeaderTitle As System.Windows.Forms.Label
    Private WithEvents pnlFooter As System.Windows.Forms.Panel
    Private WithEvents pnlHR As System.Windows.Forms.Panel
    Private WithEvents btnAdd As System.Windows.Forms.Button
    Private WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents lblRecipient As System.Windows.Forms.Label
    Friend WithEvents cboRecipient As System.Windows.Forms.ComboBox
End Class
