<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNESTRetrieveResponses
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
        Me.pnlHeader = New System.Windows.Forms.Panel()
        Me.lblHeaderTitle = New System.Windows.Forms.Label()
        Me.pnlFooter = New System.Windows.Forms.Panel()
        Me.pnlHR = New System.Windows.Forms.Panel()
        Me.btnViewErrors = New System.Windows.Forms.Button()
        Me.btnPollResponses = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.lblIntro = New System.Windows.Forms.Label()
        Me.dgvNestResults = New System.Windows.Forms.DataGridView()
        Me.lblNoSubmissions = New System.Windows.Forms.Label()
        Me.chkUseExpectedDate = New System.Windows.Forms.CheckBox()
        Me.pnlHeader.SuspendLayout()
        Me.pnlFooter.SuspendLayout()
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
        Me.pnlHeader.Size = New System.Drawing.Size(775, 70)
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
        Me.lblHeaderTitle.Size = New System.Drawing.Size(429, 36)
        Me.lblHeaderTitle.TabIndex = 25
        Me.lblHeaderTitle.Tag = "headertitle"
        Me.lblHeaderTitle.Text = "Retrieve NEST Pending Submissions"
        '
        'pnlFooter
        '
        Me.pnlFooter.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlFooter.Controls.Add(Me.pnlHR)
        Me.pnlFooter.Controls.Add(Me.btnViewErrors)
        Me.pnlFooter.Controls.Add(Me.btnPollResponses)
        Me.pnlFooter.Controls.Add(Me.btnClose)
        Me.pnlFooter.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlFooter.Location = New System.Drawing.Point(0, 420)
        Me.pnlFooter.Name = "pnlFooter"
        Me.pnlFooter.Size = New System.Drawing.Size(775, 80)
        Me.pnlFooter.TabIndex = 82
        '
        'pnlHR
        '
        Me.pnlHR.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlHR.BackColor = System.Drawing.Color.LightGray
        Me.pnlHR.Location = New System.Drawing.Point(-11, 2)
        Me.pnlHR.Name = "pnlHR"
        Me.pnlHR.Size = New System.Drawing.Size(807, 1)
        Me.pnlHR.TabIndex = 13
        Me.pnlHR.Tag = "horizontalrule"
        '
        'btnViewErrors
        '
        Me.btnViewErrors.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnViewErrors.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnViewErrors.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnViewErrors.FlatAppearance.BorderSize = 0
        Me.btnViewErrors.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnViewErrors.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnViewErrors.ForeColor = System.Drawing.Color.White
        Me.btnViewErrors.Location = New System.Drawing.Point(256, 19)
        Me.btnViewErrors.Name = "btnViewErrors"
        Me.btnViewErrors.Size = New System.Drawing.Size(158, 43)
        Me.btnViewErrors.TabIndex = 11
        Me.btnViewErrors.Tag = "SubAction"
        Me.btnViewErrors.Text = "View Errors"
        Me.btnViewErrors.UseVisualStyleBackColor = False
        '
        'btnPollResponses
        '
        Me.btnPollResponses.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPollResponses.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnPollResponses.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPollResponses.FlatAppearance.BorderSize = 0
        Me.btnPollResponses.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPollResponses.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnPollResponses.ForeColor = System.Drawing.Color.White
        Me.btnPollResponses.Location = New System.Drawing.Point(424, 19)
        Me.btnPollResponses.Name = "btnPollResponses"
        Me.btnPollResponses.Size = New System.Drawing.Size(158, 43)
        Me.btnPollResponses.TabIndex = 11
        Me.btnPollResponses.Tag = "MainAction"
        Me.btnPollResponses.Text = "Retrieve Responses"
        Me.btnPollResponses.UseVisualStyleBackColor = False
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
        Me.btnClose.Location = New System.Drawing.Point(592, 19)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(158, 43)
        Me.btnClose.TabIndex = 7
        Me.btnClose.Tag = "CancelAction"
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'lblIntro
        '
        Me.lblIntro.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblIntro.BackColor = System.Drawing.Color.Transparent
        Me.lblIntro.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.lblIntro.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblIntro.Location = New System.Drawing.Point(24, 84)
        Me.lblIntro.Name = "lblIntro"
        Me.lblIntro.Size = New System.Drawing.Size(725, 45)
        Me.lblIntro.TabIndex = 139
        Me.lblIntro.Tag = "h5"
        Me.lblIntro.Text = "The submissions below are still awaiting a response from NEST. Retrieve Response" & _
            "s asks NEST for each result."
        '
        'dgvNestResults
        '
        Me.dgvNestResults.AllowUserToAddRows = False
        Me.dgvNestResults.AllowUserToDeleteRows = False
        Me.dgvNestResults.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvNestResults.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvNestResults.BackgroundColor = System.Drawing.Color.White
        Me.dgvNestResults.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvNestResults.Location = New System.Drawing.Point(24, 135)
        Me.dgvNestResults.Name = "dgvNestResults"
        Me.dgvNestResults.ReadOnly = True
        Me.dgvNestResults.RowHeadersVisible = False
        Me.dgvNestResults.Size = New System.Drawing.Size(725, 240)
        Me.dgvNestResults.TabIndex = 141
        '
        'lblNoSubmissions
        '
        Me.lblNoSubmissions.AutoSize = True
        Me.lblNoSubmissions.BackColor = System.Drawing.Color.Transparent
        Me.lblNoSubmissions.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.lblNoSubmissions.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblNoSubmissions.Location = New System.Drawing.Point(24, 140)
        Me.lblNoSubmissions.Name = "lblNoSubmissions"
        Me.lblNoSubmissions.Size = New System.Drawing.Size(360, 20)
        Me.lblNoSubmissions.TabIndex = 133
        Me.lblNoSubmissions.Tag = "h5"
        Me.lblNoSubmissions.Text = "There are no NEST submissions awaiting a response."
        '
        'chkUseExpectedDate
        '
        Me.chkUseExpectedDate.AutoSize = True
        Me.chkUseExpectedDate.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.chkUseExpectedDate.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.chkUseExpectedDate.Location = New System.Drawing.Point(24, 385)
        Me.chkUseExpectedDate.Checked = True
        Me.chkUseExpectedDate.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkUseExpectedDate.Name = "chkUseExpectedDate"
        Me.chkUseExpectedDate.Size = New System.Drawing.Size(300, 24)
        Me.chkUseExpectedDate.TabIndex = 138
        Me.chkUseExpectedDate.Text = "Do Not Send Until Expected Wait Time"
        Me.chkUseExpectedDate.UseVisualStyleBackColor = True
        '
        'frmNESTRetrieveResponses
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CausesValidation = False
        Me.ClientSize = New System.Drawing.Size(775, 500)
        Me.Controls.Add(Me.lblIntro)
        Me.Controls.Add(Me.lblNoSubmissions)
        Me.Controls.Add(Me.dgvNestResults)
        Me.Controls.Add(Me.chkUseExpectedDate)
        Me.Controls.Add(Me.pnlFooter)
        Me.Controls.Add(Me.pnlHeader)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmNESTRetrieveResponses"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Retrieve NEST Pending Submissions"
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlHeader.PerformLayout()
        Me.pnlFooter.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents pnlHeader As System.Windows.Forms.Panel
    Private WithEvents lblHeaderTitle As System.Windows.Forms.Label
    Private WithEvents pnlFooter As System.Windows.Forms.Panel
    Private WithEvents pnlHR As System.Windows.Forms.Panel
    Private WithEvents btnViewErrors As System.Windows.Forms.Button
    Private WithEvents btnPollResponses As System.Windows.Forms.Button
    Private WithEvents btnClose As System.Windows.Forms.Button
    Private WithEvents lblIntro As System.Windows.Forms.Label
    Private WithEvents dgvNestResults As System.Windows.Forms.DataGridView
    Private WithEvents lblNoSubmissions As System.Windows.Forms.Label
    Private WithEvents chkUseExpectedDate As System.Windows.Forms.CheckBox
End Class
