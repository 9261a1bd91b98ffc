<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAEReEnrolment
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
        Me.pnlHR = New System.Windows.Forms.Panel
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.pnlKey = New System.Windows.Forms.Panel
        Me.lblAnnual = New System.Windows.Forms.Label
        Me.txtAnnual = New System.Windows.Forms.TextBox
        Me.lblHalfYearly = New System.Windows.Forms.Label
        Me.txtHalfYearly = New System.Windows.Forms.TextBox
        Me.lblQuarterly = New System.Windows.Forms.Label
        Me.txtQuarterly = New System.Windows.Forms.TextBox
        Me.lblMonthly = New System.Windows.Forms.Label
        Me.txtMonthly = New System.Windows.Forms.TextBox
        Me.lbl4Weekly = New System.Windows.Forms.Label
        Me.txt4Weekly = New System.Windows.Forms.TextBox
        Me.lbl2Weekly = New System.Windows.Forms.Label
        Me.txt2Weekly = New System.Windows.Forms.TextBox
        Me.lblWeekly = New System.Windows.Forms.Label
        Me.txtWeekly = New System.Windows.Forms.TextBox
        Me.lblMatching = New System.Windows.Forms.Label
        Me.txtMatching = New System.Windows.Forms.TextBox
        Me.lblSelectedDate = New System.Windows.Forms.Label
        Me.lblMessage1 = New System.Windows.Forms.Label
        Me.lblMessage2 = New System.Windows.Forms.Label
        Me.lblMessage3 = New System.Windows.Forms.Label
        Me.lblInfo = New System.Windows.Forms.Label
        Me.pnlHeader.SuspendLayout()
        Me.pnlFooter.SuspendLayout()
        Me.pnlKey.SuspendLayout()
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
        Me.pnlHeader.Size = New System.Drawing.Size(970, 70)
        Me.pnlHeader.TabIndex = 72
        '
        'lblHeaderTitle
        '
        Me.lblHeaderTitle.AutoSize = True
        Me.lblHeaderTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblHeaderTitle.Font = New System.Drawing.Font("Segoe UI", 19.0!)
        Me.lblHeaderTitle.ForeColor = System.Drawing.Color.White
        Me.lblHeaderTitle.Location = New System.Drawing.Point(29, 19)
        Me.lblHeaderTitle.Name = "lblHeaderTitle"
        Me.lblHeaderTitle.Size = New System.Drawing.Size(656, 36)
        Me.lblHeaderTitle.TabIndex = 25
        Me.lblHeaderTitle.Tag = "headertitle"
        Me.lblHeaderTitle.Text = "Select new re-enrolment date for three year anniversary"
        '
        'pnlFooter
        '
        Me.pnlFooter.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlFooter.Controls.Add(Me.pnlHR)
        Me.pnlFooter.Controls.Add(Me.btnSave)
        Me.pnlFooter.Controls.Add(Me.btnClose)
        Me.pnlFooter.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlFooter.Location = New System.Drawing.Point(0, 615)
        Me.pnlFooter.Name = "pnlFooter"
        Me.pnlFooter.Size = New System.Drawing.Size(970, 56)
        Me.pnlFooter.TabIndex = 83
        '
        'pnlHR
        '
        Me.pnlHR.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlHR.BackColor = System.Drawing.Color.LightGray
        Me.pnlHR.Location = New System.Drawing.Point(-11, -22)
        Me.pnlHR.Name = "pnlHR"
        Me.pnlHR.Size = New System.Drawing.Size(1002, 1)
        Me.pnlHR.TabIndex = 13
        Me.pnlHR.Tag = "horizontalrule"
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnSave.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSave.Enabled = False
        Me.btnSave.FlatAppearance.BorderSize = 0
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnSave.ForeColor = System.Drawing.Color.White
        Me.btnSave.Location = New System.Drawing.Point(619, 10)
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
        Me.btnClose.Location = New System.Drawing.Point(787, 10)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(158, 42)
        Me.btnClose.TabIndex = 7
        Me.btnClose.Tag = "CancelAction"
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'pnlKey
        '
        Me.pnlKey.Controls.Add(Me.lblAnnual)
        Me.pnlKey.Controls.Add(Me.txtAnnual)
        Me.pnlKey.Controls.Add(Me.lblHalfYearly)
        Me.pnlKey.Controls.Add(Me.txtHalfYearly)
        Me.pnlKey.Controls.Add(Me.lblQuarterly)
        Me.pnlKey.Controls.Add(Me.txtQuarterly)
        Me.pnlKey.Controls.Add(Me.lblMonthly)
        Me.pnlKey.Controls.Add(Me.txtMonthly)
        Me.pnlKey.Controls.Add(Me.lbl4Weekly)
        Me.pnlKey.Controls.Add(Me.txt4Weekly)
        Me.pnlKey.Controls.Add(Me.lbl2Weekly)
        Me.pnlKey.Controls.Add(Me.txt2Weekly)
        Me.pnlKey.Controls.Add(Me.lblWeekly)
        Me.pnlKey.Controls.Add(Me.txtWeekly)
        Me.pnlKey.Controls.Add(Me.lblMatching)
        Me.pnlKey.Controls.Add(Me.txtMatching)
        Me.pnlKey.Location = New System.Drawing.Point(810, 219)
        Me.pnlKey.Name = "pnlKey"
        Me.pnlKey.Size = New System.Drawing.Size(148, 233)
        Me.pnlKey.TabIndex = 175
        '
        'lblAnnual
        '
        Me.lblAnnual.AutoSize = True
        Me.lblAnnual.Location = New System.Drawing.Point(56, 199)
        Me.lblAnnual.Name = "lblAnnual"
        Me.lblAnnual.Size = New System.Drawing.Size(40, 13)
        Me.lblAnnual.TabIndex = 190
        Me.lblAnnual.Text = "Annual"
        Me.lblAnnual.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtAnnual
        '
        Me.txtAnnual.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtAnnual.Location = New System.Drawing.Point(114, 199)
        Me.txtAnnual.Name = "txtAnnual"
        Me.txtAnnual.Size = New System.Drawing.Size(5, 13)
        Me.txtAnnual.TabIndex = 189
        Me.txtAnnual.Tag = "calendar08"
        '
        'lblHalfYearly
        '
        Me.lblHalfYearly.AutoSize = True
        Me.lblHalfYearly.Location = New System.Drawing.Point(36, 171)
        Me.lblHalfYearly.Name = "lblHalfYearly"
        Me.lblHalfYearly.Size = New System.Drawing.Size(56, 13)
        Me.lblHalfYearly.TabIndex = 188
        Me.lblHalfYearly.Text = "Half-yearly"
        Me.lblHalfYearly.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtHalfYearly
        '
        Me.txtHalfYearly.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtHalfYearly.Location = New System.Drawing.Point(114, 171)
        Me.txtHalfYearly.Name = "txtHalfYearly"
        Me.txtHalfYearly.Size = New System.Drawing.Size(5, 13)
        Me.txtHalfYearly.TabIndex = 187
        Me.txtHalfYearly.Tag = "calendar07"
        '
        'lblQuarterly
        '
        Me.lblQuarterly.AutoSize = True
        Me.lblQuarterly.Location = New System.Drawing.Point(43, 143)
        Me.lblQuarterly.Name = "lblQuarterly"
        Me.lblQuarterly.Size = New System.Drawing.Size(49, 13)
        Me.lblQuarterly.TabIndex = 186
        Me.lblQuarterly.Text = "Quarterly"
        Me.lblQuarterly.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtQuarterly
        '
        Me.txtQuarterly.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtQuarterly.Location = New System.Drawing.Point(114, 143)
        Me.txtQuarterly.Name = "txtQuarterly"
        Me.txtQuarterly.Size = New System.Drawing.Size(5, 13)
        Me.txtQuarterly.TabIndex = 185
        Me.txtQuarterly.Tag = "calendar06"
        '
        'lblMonthly
        '
        Me.lblMonthly.AutoSize = True
        Me.lblMonthly.Location = New System.Drawing.Point(48, 115)
        Me.lblMonthly.Name = "lblMonthly"
        Me.lblMonthly.Size = New System.Drawing.Size(44, 13)
        Me.lblMonthly.TabIndex = 184
        Me.lblMonthly.Text = "Monthly"
        Me.lblMonthly.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtMonthly
        '
        Me.txtMonthly.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMonthly.Location = New System.Drawing.Point(114, 115)
        Me.txtMonthly.Name = "txtMonthly"
        Me.txtMonthly.Size = New System.Drawing.Size(5, 13)
        Me.txtMonthly.TabIndex = 183
        Me.txtMonthly.Tag = "calendar05"
        '
        'lbl4Weekly
        '
        Me.lbl4Weekly.AutoSize = True
        Me.lbl4Weekly.Location = New System.Drawing.Point(43, 87)
        Me.lbl4Weekly.Name = "lbl4Weekly"
        Me.lbl4Weekly.Size = New System.Drawing.Size(49, 13)
        Me.lbl4Weekly.TabIndex = 182
        Me.lbl4Weekly.Text = "4-weekly"
        Me.lbl4Weekly.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txt4Weekly
        '
        Me.txt4Weekly.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt4Weekly.Location = New System.Drawing.Point(114, 87)
        Me.txt4Weekly.Name = "txt4Weekly"
        Me.txt4Weekly.Size = New System.Drawing.Size(5, 13)
        Me.txt4Weekly.TabIndex = 181
        Me.txt4Weekly.Tag = "calendar04"
        '
        'lbl2Weekly
        '
        Me.lbl2Weekly.AutoSize = True
        Me.lbl2Weekly.Location = New System.Drawing.Point(43, 59)
        Me.lbl2Weekly.Name = "lbl2Weekly"
        Me.lbl2Weekly.Size = New System.Drawing.Size(49, 13)
        Me.lbl2Weekly.TabIndex = 180
        Me.lbl2Weekly.Text = "2-weekly"
        Me.lbl2Weekly.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txt2Weekly
        '
        Me.txt2Weekly.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt2Weekly.Location = New System.Drawing.Point(114, 59)
        Me.txt2Weekly.Name = "txt2Weekly"
        Me.txt2Weekly.Size = New System.Drawing.Size(5, 13)
        Me.txt2Weekly.TabIndex = 179
        Me.txt2Weekly.Tag = "calendar03"
        '
        'lblWeekly
        '
        Me.lblWeekly.AutoSize = True
        Me.lblWeekly.Location = New System.Drawing.Point(49, 31)
        Me.lblWeekly.Name = "lblWeekly"
        Me.lblWeekly.Size = New System.Drawing.Size(43, 13)
        Me.lblWeekly.TabIndex = 178
        Me.lblWeekly.Text = "Weekly"
        Me.lblWeekly.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtWeekly
        '
        Me.txtWeekly.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtWeekly.Location = New System.Drawing.Point(114, 31)
        Me.txtWeekly.Name = "txtWeekly"
        Me.txtWeekly.Size = New System.Drawing.Size(5, 13)
        Me.txtWeekly.TabIndex = 177
        Me.txtWeekly.Tag = "calendar02"
        '
        'lblMatching
        '
        Me.lblMatching.AutoSize = True
        Me.lblMatching.Location = New System.Drawing.Point(1, 3)
        Me.lblMatching.Name = "lblMatching"
        Me.lblMatching.Size = New System.Drawing.Size(80, 13)
        Me.lblMatching.TabIndex = 176
        Me.lblMatching.Text = "Matching dates"
        Me.lblMatching.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtMatching
        '
        Me.txtMatching.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMatching.Location = New System.Drawing.Point(114, 3)
        Me.txtMatching.Name = "txtMatching"
        Me.txtMatching.Size = New System.Drawing.Size(5, 13)
        Me.txtMatching.TabIndex = 175
        Me.txtMatching.Tag = "Calendar1"
        '
        'lblSelectedDate
        '
        Me.lblSelectedDate.AutoSize = True
        Me.lblSelectedDate.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lblSelectedDate.Location = New System.Drawing.Point(31, 73)
        Me.lblSelectedDate.Name = "lblSelectedDate"
        Me.lblSelectedDate.Size = New System.Drawing.Size(130, 20)
        Me.lblSelectedDate.TabIndex = 177
        Me.lblSelectedDate.Tag = "h3"
        Me.lblSelectedDate.Text = "No date selected."
        Me.lblSelectedDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblMessage1
        '
        Me.lblMessage1.AutoSize = True
        Me.lblMessage1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblMessage1.Location = New System.Drawing.Point(31, 110)
        Me.lblMessage1.Name = "lblMessage1"
        Me.lblMessage1.Size = New System.Drawing.Size(59, 15)
        Me.lblMessage1.TabIndex = 178
        Me.lblMessage1.Tag = "h5"
        Me.lblMessage1.Text = "Message1"
        '
        'lblMessage2
        '
        Me.lblMessage2.AutoSize = True
        Me.lblMessage2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblMessage2.Location = New System.Drawing.Point(31, 135)
        Me.lblMessage2.Name = "lblMessage2"
        Me.lblMessage2.Size = New System.Drawing.Size(59, 15)
        Me.lblMessage2.TabIndex = 179
        Me.lblMessage2.Tag = "h5"
        Me.lblMessage2.Text = "Message2"
        '
        'lblMessage3
        '
        Me.lblMessage3.AutoSize = True
        Me.lblMessage3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblMessage3.Location = New System.Drawing.Point(31, 160)
        Me.lblMessage3.Name = "lblMessage3"
        Me.lblMessage3.Size = New System.Drawing.Size(59, 15)
        Me.lblMessage3.TabIndex = 180
        Me.lblMessage3.Tag = "h5"
        Me.lblMessage3.Text = "Message3"
        '
        'lblInfo
        '
        Me.lblInfo.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lblInfo.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfo.Location = New System.Drawing.Point(31, 185)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(563, 21)
        Me.lblInfo.TabIndex = 181
        Me.lblInfo.Tag = "h5"
        Me.lblInfo.Text = "Information"
        Me.lblInfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmAEReEnrolment
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(970, 671)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.lblMessage3)
        Me.Controls.Add(Me.lblMessage2)
        Me.Controls.Add(Me.lblMessage1)
        Me.Controls.Add(Me.lblSelectedDate)
        Me.Controls.Add(Me.pnlKey)
        Me.Controls.Add(Me.pnlFooter)
        Me.Controls.Add(Me.pnlHeader)
        Me.Name = "frmAEReEnrolment"
        Me.Text = "AE Re-Enrolment"
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlHeader.PerformLayout()
        Me.pnlFooter.ResumeLayout(False)
        Me.pnlKey.ResumeLayout(False)
        Me.pnlKey.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents pnlHeader As System.Windows.Forms.Panel
    Private WithEvents lblHeaderTitle As System.Windows.Forms.Label
    Private WithEvents pnlFooter As System.Windows.Forms.Panel
    Private WithEvents pnlHR As System.Windows.Forms.Panel
    Private WithEvents btnSave As System.Windows.Forms.Button
    Private WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents pnlKey As System.Windows.Forms.Panel
    Friend WithEvents lblAnnual As System.Windows.Forms.Label
    Friend WithEvents txtAnnual As System.Windows.Forms.TextBox
    Friend WithEvents lblHalfYearly As System.Windows.Forms.Label
    Friend WithEvents txtHalfYearly As System.Windows.Forms.TextBox
    Friend WithEvents lblQuarterly As System.Windows.Forms.Label
    Friend WithEvents txtQuarterly As System.Windows.Forms.TextBox
    Friend WithEvents lblMonthly As System.Windows.Forms.Label
    Friend WithEvents txtMonthly As System.Windows.Forms.TextBox
    Friend WithEvents lbl4Weekly As System.Windows.Forms.Label
    Friend WithEvents txt4Weekly As System.Windows.Forms.TextBox
    Friend WithEvents lbl2Weekly As System.Windows.Forms.Label
    Friend WithEvents txt2Weekly As System.Windows.Forms.TextBox
    Friend WithEvents lblWeekly As System.Windows.Forms.Label
    Friend WithEvents txtWeekly As System.Windows.Forms.TextBox
    Friend WithEvents lblMatching As System.Windows.Forms.Label
    Friend WithEvents txtMatching As System.Windows.Forms.TextBox
    Friend WithEvents lblSelectedDate As System.Windows.Forms.Label
    Friend WithEvents lblMessage1 As System.Windows.Forms.Label
    Friend WithEvents lblMessage2 As System.Windows.Forms.Label
    Friend WithEvents lblMessage3 As System.Windows.Forms.Label
    Friend WithEvents lblInfo As System.Windows.Forms.Label
End Class
