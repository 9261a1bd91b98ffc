<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSubmitPensionSyncMembersAndConts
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSubmitPensionSyncMembersAndConts))
        Me.pnlHeader = New System.Windows.Forms.Panel()
        Me.lblHeaderTitle = New System.Windows.Forms.Label()
        Me.pnlFooter = New System.Windows.Forms.Panel()
        Me.btnPreviewSubmission = New System.Windows.Forms.Button()
        Me.btnSubmit = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.pnlHR = New System.Windows.Forms.Panel()
        Me.chkDoNotDeliver = New System.Windows.Forms.CheckBox()
        Me.chkTestMode = New System.Windows.Forms.CheckBox()
        Me.pnlContainer = New System.Windows.Forms.Panel()
        Me.cboPensionFund = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblPayFrequency = New System.Windows.Forms.Label()
        Me.lblPayPeriod = New System.Windows.Forms.Label()
        Me.lblTo = New System.Windows.Forms.Label()
        Me.cboPayPeriodFrom = New System.Windows.Forms.ComboBox()
        Me.cboPayPeriodTo = New System.Windows.Forms.ComboBox()
        Me.cboPayFrequency = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblFirstElement = New System.Windows.Forms.Label()
        Me.pnlPendingSubmission = New System.Windows.Forms.Panel()
        Me.lblPendingSubmission = New System.Windows.Forms.Label()
        Me.btnRetrievePendingSubmissions = New System.Windows.Forms.Button()
        Me.bwRetrievePendingSubmissions = New System.ComponentModel.BackgroundWorker()
        Me.LoadingPanel = New NORSAVEL.LoadingPanel()
        Me.pnlHeader.SuspendLayout()
        Me.pnlFooter.SuspendLayout()
        Me.pnlContainer.SuspendLayout()
        Me.pnlPendingSubmission.SuspendLayout()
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
        Me.pnlHeader.Size = New System.Drawing.Size(556, 70)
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
        Me.lblHeaderTitle.Size = New System.Drawing.Size(402, 36)
        Me.lblHeaderTitle.TabIndex = 25
        Me.lblHeaderTitle.Tag = "headertitle"
        Me.lblHeaderTitle.Text = "Submit Members && Contributions"
        '
        'pnlFooter
        '
        Me.pnlFooter.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlFooter.Controls.Add(Me.btnPreviewSubmission)
        Me.pnlFooter.Controls.Add(Me.btnSubmit)
        Me.pnlFooter.Controls.Add(Me.btnClose)
        Me.pnlFooter.Controls.Add(Me.pnlHR)
        Me.pnlFooter.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlFooter.Location = New System.Drawing.Point(0, 336)
        Me.pnlFooter.Name = "pnlFooter"
        Me.pnlFooter.Size = New System.Drawing.Size(556, 80)
        Me.pnlFooter.TabIndex = 82
        '
        'btnPreviewSubmission
        '
        Me.btnPreviewSubmission.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPreviewSubmission.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnPreviewSubmission.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPreviewSubmission.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnPreviewSubmission.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnPreviewSubmission.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnPreviewSubmission.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPreviewSubmission.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnPreviewSubmission.ForeColor = System.Drawing.Color.White
        Me.btnPreviewSubmission.Location = New System.Drawing.Point(12, 18)
        Me.btnPreviewSubmission.Name = "btnPreviewSubmission"
        Me.btnPreviewSubmission.Size = New System.Drawing.Size(198, 42)
        Me.btnPreviewSubmission.TabIndex = 125
        Me.btnPreviewSubmission.Tag = "SubAction"
        Me.btnPreviewSubmission.Text = "Preview Submission"
        Me.btnPreviewSubmission.UseVisualStyleBackColor = False
        '
        'btnSubmit
        '
        Me.btnSubmit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSubmit.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnSubmit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSubmit.FlatAppearance.BorderSize = 0
        Me.btnSubmit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSubmit.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnSubmit.ForeColor = System.Drawing.Color.White
        Me.btnSubmit.Location = New System.Drawing.Point(216, 18)
        Me.btnSubmit.Name = "btnSubmit"
        Me.btnSubmit.Size = New System.Drawing.Size(158, 42)
        Me.btnSubmit.TabIndex = 124
        Me.btnSubmit.Tag = "MainAction"
        Me.btnSubmit.Text = "Submit"
        Me.btnSubmit.UseVisualStyleBackColor = False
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
        Me.btnClose.Location = New System.Drawing.Point(380, 18)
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
        Me.pnlHR.Size = New System.Drawing.Size(588, 1)
        Me.pnlHR.TabIndex = 13
        Me.pnlHR.Tag = "horizontalrule"
        '
        'chkDoNotDeliver
        '
        Me.chkDoNotDeliver.AutoSize = True
        Me.chkDoNotDeliver.Location = New System.Drawing.Point(199, 216)
        Me.chkDoNotDeliver.Name = "chkDoNotDeliver"
        Me.chkDoNotDeliver.Size = New System.Drawing.Size(161, 17)
        Me.chkDoNotDeliver.TabIndex = 126
        Me.chkDoNotDeliver.Text = "Do Not Deliver To End Point"
        Me.chkDoNotDeliver.UseVisualStyleBackColor = True
        '
        'chkTestMode
        '
        Me.chkTestMode.AutoSize = True
        Me.chkTestMode.Location = New System.Drawing.Point(199, 192)
        Me.chkTestMode.Name = "chkTestMode"
        Me.chkTestMode.Size = New System.Drawing.Size(77, 17)
        Me.chkTestMode.TabIndex = 125
        Me.chkTestMode.Text = "Test Mode"
        Me.chkTestMode.UseVisualStyleBackColor = True
        '
        'pnlContainer
        '
        Me.pnlContainer.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
        Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlContainer.Controls.Add(Me.cboPensionFund)
        Me.pnlContainer.Controls.Add(Me.Label1)
        Me.pnlContainer.Controls.Add(Me.lblPayFrequency)
        Me.pnlContainer.Controls.Add(Me.lblPayPeriod)
        Me.pnlContainer.Controls.Add(Me.lblTo)
        Me.pnlContainer.Controls.Add(Me.cboPayPeriodFrom)
        Me.pnlContainer.Controls.Add(Me.cboPayPeriodTo)
        Me.pnlContainer.Controls.Add(Me.cboPayFrequency)
        Me.pnlContainer.Controls.Add(Me.Label5)
        Me.pnlContainer.Controls.Add(Me.lblFirstElement)
        Me.pnlContainer.Controls.Add(Me.chkTestMode)
        Me.pnlContainer.Controls.Add(Me.chkDoNotDeliver)
        Me.pnlContainer.Controls.Add(Me.pnlPendingSubmission)
        Me.pnlContainer.Location = New System.Drawing.Point(0, 68)
        Me.pnlContainer.Name = "pnlContainer"
        Me.pnlContainer.Size = New System.Drawing.Size(556, 268)
        Me.pnlContainer.TabIndex = 92
        Me.pnlContainer.Tag = ""
        '
        'cboPensionFund
        '
        Me.cboPensionFund.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.cboPensionFund.FormattingEnabled = True
        Me.cboPensionFund.Location = New System.Drawing.Point(200, 78)
        Me.cboPensionFund.Name = "cboPensionFund"
        Me.cboPensionFund.Size = New System.Drawing.Size(262, 25)
        Me.cboPensionFund.TabIndex = 178
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(87, 79)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 20)
        Me.Label1.TabIndex = 177
        Me.Label1.Tag = "controltitle"
        Me.Label1.Text = "Pension Fund"
        '
        'lblPayFrequency
        '
        Me.lblPayFrequency.AutoSize = True
        Me.lblPayFrequency.BackColor = System.Drawing.Color.Transparent
        Me.lblPayFrequency.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.lblPayFrequency.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblPayFrequency.Location = New System.Drawing.Point(80, 118)
        Me.lblPayFrequency.Name = "lblPayFrequency"
        Me.lblPayFrequency.Size = New System.Drawing.Size(103, 20)
        Me.lblPayFrequency.TabIndex = 172
        Me.lblPayFrequency.Tag = "controltitle"
        Me.lblPayFrequency.Text = "Pay Frequency"
        '
        'lblPayPeriod
        '
        Me.lblPayPeriod.AutoSize = True
        Me.lblPayPeriod.BackColor = System.Drawing.Color.Transparent
        Me.lblPayPeriod.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.lblPayPeriod.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblPayPeriod.Location = New System.Drawing.Point(104, 155)
        Me.lblPayPeriod.Name = "lblPayPeriod"
        Me.lblPayPeriod.Size = New System.Drawing.Size(79, 20)
        Me.lblPayPeriod.TabIndex = 171
        Me.lblPayPeriod.Tag = "controltitle"
        Me.lblPayPeriod.Text = "Tax Period"
        '
        'lblTo
        '
        Me.lblTo.AutoSize = True
        Me.lblTo.BackColor = System.Drawing.Color.Transparent
        Me.lblTo.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.lblTo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblTo.Location = New System.Drawing.Point(256, 156)
        Me.lblTo.Name = "lblTo"
        Me.lblTo.Size = New System.Drawing.Size(23, 20)
        Me.lblTo.TabIndex = 181
        Me.lblTo.Tag = "controltitle"
        Me.lblTo.Text = "to"
        '
        'cboPayPeriodFrom
        '
        Me.cboPayPeriodFrom.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.cboPayPeriodFrom.FormattingEnabled = True
        Me.cboPayPeriodFrom.Location = New System.Drawing.Point(200, 153)
        Me.cboPayPeriodFrom.Name = "cboPayPeriodFrom"
        Me.cboPayPeriodFrom.Size = New System.Drawing.Size(50, 28)
        Me.cboPayPeriodFrom.TabIndex = 182
        '
        'cboPayPeriodTo
        '
        Me.cboPayPeriodTo.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.cboPayPeriodTo.FormattingEnabled = True
        Me.cboPayPeriodTo.Location = New System.Drawing.Point(285, 153)
        Me.cboPayPeriodTo.Name = "cboPayPeriodTo"
        Me.cboPayPeriodTo.Size = New System.Drawing.Size(50, 28)
        Me.cboPayPeriodTo.TabIndex = 174
        '
        'cboPayFrequency
        '
        Me.cboPayFrequency.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.cboPayFrequency.FormattingEnabled = True
        Me.cboPayFrequency.Location = New System.Drawing.Point(200, 115)
        Me.cboPayFrequency.Name = "cboPayFrequency"
        Me.cboPayFrequency.Size = New System.Drawing.Size(135, 28)
        Me.cboPayFrequency.TabIndex = 173
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(23, 27)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(517, 48)
        Me.Label5.TabIndex = 170
        Me.Label5.Tag = "h5"
        Me.Label5.Text = "Select the pay frequency and tax period for which this submission is due."
        '
        'lblFirstElement
        '
        Me.lblFirstElement.AutoSize = True
        Me.lblFirstElement.Location = New System.Drawing.Point(4, 0)
        Me.lblFirstElement.Name = "lblFirstElement"
        Me.lblFirstElement.Size = New System.Drawing.Size(0, 13)
        Me.lblFirstElement.TabIndex = 167
        '
        'pnlPendingSubmission
        '
        Me.pnlPendingSubmission.Controls.Add(Me.lblPendingSubmission)
        Me.pnlPendingSubmission.Controls.Add(Me.btnRetrievePendingSubmissions)
        Me.pnlPendingSubmission.Location = New System.Drawing.Point(10, 8)
        Me.pnlPendingSubmission.Name = "pnlPendingSubmission"
        Me.pnlPendingSubmission.Size = New System.Drawing.Size(533, 248)
        Me.pnlPendingSubmission.TabIndex = 175
        Me.pnlPendingSubmission.Visible = False
        '
        'lblPendingSubmission
        '
        Me.lblPendingSubmission.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPendingSubmission.Location = New System.Drawing.Point(14, 11)
        Me.lblPendingSubmission.Name = "lblPendingSubmission"
        Me.lblPendingSubmission.Size = New System.Drawing.Size(513, 142)
        Me.lblPendingSubmission.TabIndex = 0
        Me.lblPendingSubmission.Tag = "H2"
        Me.lblPendingSubmission.Text = "There is an outstanding submission due!"
        Me.lblPendingSubmission.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnRetrievePendingSubmissions
        '
        Me.btnRetrievePendingSubmissions.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRetrievePendingSubmissions.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnRetrievePendingSubmissions.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnRetrievePendingSubmissions.FlatAppearance.BorderSize = 0
        Me.btnRetrievePendingSubmissions.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRetrievePendingSubmissions.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnRetrievePendingSubmissions.ForeColor = System.Drawing.Color.White
        Me.btnRetrievePendingSubmissions.Location = New System.Drawing.Point(150, 158)
        Me.btnRetrievePendingSubmissions.Name = "btnRetrievePendingSubmissions"
        Me.btnRetrievePendingSubmissions.Size = New System.Drawing.Size(250, 42)
        Me.btnRetrievePendingSubmissions.TabIndex = 125
        Me.btnRetrievePendingSubmissions.Tag = "MainAction"
        Me.btnRetrievePendingSubmissions.Text = "Retrieve Pending Submissions"
        Me.btnRetrievePendingSubmissions.UseVisualStyleBackColor = False
        '
        'bwRetrievePendingSubmissions
        '
        Me.bwRetrievePendingSubmissions.WorkerReportsProgress = True
        '
        'LoadingPanel
        '
        Me.LoadingPanel.BackColor = System.Drawing.Color.White
        Me.LoadingPanel.ErrorFormTitle = Nothing
        Me.LoadingPanel.ErrorList = Nothing
        Me.LoadingPanel.ErrorMessage = Nothing
        Me.LoadingPanel.ErrorPanelVisible = False
        Me.LoadingPanel.Location = New System.Drawing.Point(0, 72)
        Me.LoadingPanel.Message1 = Nothing
        Me.LoadingPanel.Message2 = Nothing
        Me.LoadingPanel.Message3 = Nothing
        Me.LoadingPanel.MessagePanelVisible = False
        Me.LoadingPanel.Name = "LoadingPanel"
        Me.LoadingPanel.Size = New System.Drawing.Size(558, 231)
        Me.LoadingPanel.TabIndex = 171
        '
        'frmSubmitPensionSyncMembersAndConts
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(556, 416)
        Me.Controls.Add(Me.pnlContainer)
        Me.Controls.Add(Me.pnlFooter)
        Me.Controls.Add(Me.pnlHeader)
        Me.Controls.Add(Me.LoadingPanel)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSubmitPensionSyncMembersAndConts"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Submit Members & Contributions"
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlHeader.PerformLayout()
        Me.pnlFooter.ResumeLayout(False)
        Me.pnlContainer.ResumeLayout(False)
        Me.pnlContainer.PerformLayout()
        Me.pnlPendingSubmission.ResumeLayout(False)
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
    Private WithEvents lblPayFrequency As System.Windows.Forms.Label
    Private WithEvents cboPayPeriodTo As System.Windows.Forms.ComboBox
    Private WithEvents lblPayPeriod As System.Windows.Forms.Label
    Private WithEvents cboPayFrequency As System.Windows.Forms.ComboBox
    Private WithEvents btnSubmit As System.Windows.Forms.Button
    Friend WithEvents pnlPendingSubmission As System.Windows.Forms.Panel
    Private WithEvents btnRetrievePendingSubmissions As System.Windows.Forms.Button
    Friend WithEvents lblPendingSubmission As System.Windows.Forms.Label
    Friend WithEvents bwRetrievePendingSubmissions As System.ComponentModel.BackgroundWorker
    Private WithEvents cboPensionFund As System.Windows.Forms.ComboBox
    Private WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkDoNotDeliver As System.Windows.Forms.CheckBox
    Friend WithEvents chkTestMode As System.Windows.Forms.CheckBox
    Private WithEvents btnPreviewSubmission As Button
    Private WithEvents lblTo As Label
    Private WithEvents cboPayPeriodFrom As ComboBox
End Class
