<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUpdateEmployeeHours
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
        Me.pnlMain = New System.Windows.Forms.Panel
        Me.pnlNotification = New System.Windows.Forms.Panel
        Me.lblFirstElement = New System.Windows.Forms.Label
        Me.lnkNotificationClose = New System.Windows.Forms.LinkLabel
        Me.lnkNotificationDetails = New System.Windows.Forms.LinkLabel
        Me.lblNotificationDescription = New System.Windows.Forms.Label
        Me.lblInfo2 = New System.Windows.Forms.Label
        Me.lblInfo = New System.Windows.Forms.Label
        Me.lblAnnuallyUpdateMessage = New System.Windows.Forms.Label
        Me.lblHalfYearlyUpdateMessage = New System.Windows.Forms.Label
        Me.lblQuarterlyUpdateMessage = New System.Windows.Forms.Label
        Me.lblMonthlyUpdateMessage = New System.Windows.Forms.Label
        Me.lbl4WeeklyUpdateMessage = New System.Windows.Forms.Label
        Me.lbl2WeeklyUpdateMessage = New System.Windows.Forms.Label
        Me.lblWeeklyUpdateMessage = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtAnnually = New System.Windows.Forms.TextBox
        Me.lblAnnually = New System.Windows.Forms.Label
        Me.txtHalfYearly = New System.Windows.Forms.TextBox
        Me.lblHalfYearly = New System.Windows.Forms.Label
        Me.txtQuarterly = New System.Windows.Forms.TextBox
        Me.lblQuarterly = New System.Windows.Forms.Label
        Me.txtMonthly = New System.Windows.Forms.TextBox
        Me.lblMonthly = New System.Windows.Forms.Label
        Me.txt4Weekly = New System.Windows.Forms.TextBox
        Me.lbl4Weekly = New System.Windows.Forms.Label
        Me.txt2Weekly = New System.Windows.Forms.TextBox
        Me.lbl2Weekly = New System.Windows.Forms.Label
        Me.txtWeekly = New System.Windows.Forms.TextBox
        Me.lblWeekly = New System.Windows.Forms.Label
        Me.pnlFooter = New System.Windows.Forms.Panel
        Me.btnUpdate = New System.Windows.Forms.Button
        Me.pnlHR = New System.Windows.Forms.Panel
        Me.btnClose = New System.Windows.Forms.Button
        Me.pnlHeader.SuspendLayout()
        Me.pnlMain.SuspendLayout()
        Me.pnlNotification.SuspendLayout()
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
        Me.pnlHeader.Size = New System.Drawing.Size(725, 70)
        Me.pnlHeader.TabIndex = 73
        '
        'lblHeaderTitle
        '
        Me.lblHeaderTitle.AutoSize = True
        Me.lblHeaderTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblHeaderTitle.Font = New System.Drawing.Font("Segoe UI", 19.0!)
        Me.lblHeaderTitle.ForeColor = System.Drawing.Color.White
        Me.lblHeaderTitle.Location = New System.Drawing.Point(22, 14)
        Me.lblHeaderTitle.Name = "lblHeaderTitle"
        Me.lblHeaderTitle.Size = New System.Drawing.Size(293, 36)
        Me.lblHeaderTitle.TabIndex = 25
        Me.lblHeaderTitle.Tag = "headertitle"
        Me.lblHeaderTitle.Text = "Update Employee Hours"
        '
        'pnlMain
        '
        Me.pnlMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlMain.BackColor = System.Drawing.Color.White
        Me.pnlMain.Controls.Add(Me.pnlNotification)
        Me.pnlMain.Controls.Add(Me.lblInfo2)
        Me.pnlMain.Controls.Add(Me.lblInfo)
        Me.pnlMain.Controls.Add(Me.lblAnnuallyUpdateMessage)
        Me.pnlMain.Controls.Add(Me.lblHalfYearlyUpdateMessage)
        Me.pnlMain.Controls.Add(Me.lblQuarterlyUpdateMessage)
        Me.pnlMain.Controls.Add(Me.lblMonthlyUpdateMessage)
        Me.pnlMain.Controls.Add(Me.lbl4WeeklyUpdateMessage)
        Me.pnlMain.Controls.Add(Me.lbl2WeeklyUpdateMessage)
        Me.pnlMain.Controls.Add(Me.lblWeeklyUpdateMessage)
        Me.pnlMain.Controls.Add(Me.Label7)
        Me.pnlMain.Controls.Add(Me.txtAnnually)
        Me.pnlMain.Controls.Add(Me.lblAnnually)
        Me.pnlMain.Controls.Add(Me.txtHalfYearly)
        Me.pnlMain.Controls.Add(Me.lblHalfYearly)
        Me.pnlMain.Controls.Add(Me.txtQuarterly)
        Me.pnlMain.Controls.Add(Me.lblQuarterly)
        Me.pnlMain.Controls.Add(Me.txtMonthly)
        Me.pnlMain.Controls.Add(Me.lblMonthly)
        Me.pnlMain.Controls.Add(Me.txt4Weekly)
        Me.pnlMain.Controls.Add(Me.lbl4Weekly)
        Me.pnlMain.Controls.Add(Me.txt2Weekly)
        Me.pnlMain.Controls.Add(Me.lbl2Weekly)
        Me.pnlMain.Controls.Add(Me.txtWeekly)
        Me.pnlMain.Controls.Add(Me.lblWeekly)
        Me.pnlMain.Controls.Add(Me.pnlFooter)
        Me.pnlMain.Location = New System.Drawing.Point(0, 63)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(725, 492)
        Me.pnlMain.TabIndex = 6237
        '
        'pnlNotification
        '
        Me.pnlNotification.BackColor = System.Drawing.Color.DodgerBlue
        Me.pnlNotification.Controls.Add(Me.lblFirstElement)
        Me.pnlNotification.Controls.Add(Me.lnkNotificationClose)
        Me.pnlNotification.Controls.Add(Me.lnkNotificationDetails)
        Me.pnlNotification.Controls.Add(Me.lblNotificationDescription)
        Me.pnlNotification.Location = New System.Drawing.Point(0, 0)
        Me.pnlNotification.Name = "pnlNotification"
        Me.pnlNotification.Size = New System.Drawing.Size(725, 42)
        Me.pnlNotification.TabIndex = 6235
        '
        'lblFirstElement
        '
        Me.lblFirstElement.AutoSize = True
        Me.lblFirstElement.Location = New System.Drawing.Point(2, 0)
        Me.lblFirstElement.Name = "lblFirstElement"
        Me.lblFirstElement.Size = New System.Drawing.Size(0, 13)
        Me.lblFirstElement.TabIndex = 4
        '
        'lnkNotificationClose
        '
        Me.lnkNotificationClose.ActiveLinkColor = System.Drawing.Color.White
        Me.lnkNotificationClose.AutoSize = True
        Me.lnkNotificationClose.DisabledLinkColor = System.Drawing.Color.White
        Me.lnkNotificationClose.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lnkNotificationClose.ForeColor = System.Drawing.Color.White
        Me.lnkNotificationClose.LinkColor = System.Drawing.Color.White
        Me.lnkNotificationClose.Location = New System.Drawing.Point(667, 10)
        Me.lnkNotificationClose.Name = "lnkNotificationClose"
        Me.lnkNotificationClose.Size = New System.Drawing.Size(46, 20)
        Me.lnkNotificationClose.TabIndex = 3
        Me.lnkNotificationClose.TabStop = True
        Me.lnkNotificationClose.Text = "Close"
        '
        'lnkNotificationDetails
        '
        Me.lnkNotificationDetails.ActiveLinkColor = System.Drawing.Color.White
        Me.lnkNotificationDetails.AutoSize = True
        Me.lnkNotificationDetails.DisabledLinkColor = System.Drawing.Color.White
        Me.lnkNotificationDetails.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lnkNotificationDetails.ForeColor = System.Drawing.Color.White
        Me.lnkNotificationDetails.LinkColor = System.Drawing.Color.White
        Me.lnkNotificationDetails.Location = New System.Drawing.Point(319, 10)
        Me.lnkNotificationDetails.Name = "lnkNotificationDetails"
        Me.lnkNotificationDetails.Size = New System.Drawing.Size(89, 20)
        Me.lnkNotificationDetails.TabIndex = 2
        Me.lnkNotificationDetails.TabStop = True
        Me.lnkNotificationDetails.Text = "View Errors"
        '
        'lblNotificationDescription
        '
        Me.lblNotificationDescription.AutoSize = True
        Me.lblNotificationDescription.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lblNotificationDescription.ForeColor = System.Drawing.Color.White
        Me.lblNotificationDescription.Location = New System.Drawing.Point(24, 10)
        Me.lblNotificationDescription.Name = "lblNotificationDescription"
        Me.lblNotificationDescription.Size = New System.Drawing.Size(190, 20)
        Me.lblNotificationDescription.TabIndex = 1
        Me.lblNotificationDescription.Tag = "nostyle"
        Me.lblNotificationDescription.Text = "lblNotificationDescription"
        '
        'lblInfo2
        '
        Me.lblInfo2.AutoSize = True
        Me.lblInfo2.Location = New System.Drawing.Point(25, 53)
        Me.lblInfo2.Name = "lblInfo2"
        Me.lblInfo2.Size = New System.Drawing.Size(536, 13)
        Me.lblInfo2.TabIndex = 6261
        Me.lblInfo2.Text = "Please enter the standard hours for each pay frequency. Only employees with no sta" & _
            "ndard hours will be updated."
        '
        'lblInfo
        '
        Me.lblInfo.AutoSize = True
        Me.lblInfo.Location = New System.Drawing.Point(25, 26)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(373, 13)
        Me.lblInfo.TabIndex = 6260
        Me.lblInfo.Text = "Standard hours are required for  salaried employees to calculate their pay rate."
        '
        'lblAnnuallyUpdateMessage
        '
        Me.lblAnnuallyUpdateMessage.AutoSize = True
        Me.lblAnnuallyUpdateMessage.Location = New System.Drawing.Point(248, 346)
        Me.lblAnnuallyUpdateMessage.Name = "lblAnnuallyUpdateMessage"
        Me.lblAnnuallyUpdateMessage.Size = New System.Drawing.Size(111, 13)
        Me.lblAnnuallyUpdateMessage.TabIndex = 6259
        Me.lblAnnuallyUpdateMessage.Text = "0 employees updated."
        Me.lblAnnuallyUpdateMessage.Visible = False
        '
        'lblHalfYearlyUpdateMessage
        '
        Me.lblHalfYearlyUpdateMessage.AutoSize = True
        Me.lblHalfYearlyUpdateMessage.Location = New System.Drawing.Point(248, 306)
        Me.lblHalfYearlyUpdateMessage.Name = "lblHalfYearlyUpdateMessage"
        Me.lblHalfYearlyUpdateMessage.Size = New System.Drawing.Size(111, 13)
        Me.lblHalfYearlyUpdateMessage.TabIndex = 6258
        Me.lblHalfYearlyUpdateMessage.Text = "0 employees updated."
        Me.lblHalfYearlyUpdateMessage.Visible = False
        '
        'lblQuarterlyUpdateMessage
        '
        Me.lblQuarterlyUpdateMessage.AutoSize = True
        Me.lblQuarterlyUpdateMessage.Location = New System.Drawing.Point(248, 270)
        Me.lblQuarterlyUpdateMessage.Name = "lblQuarterlyUpdateMessage"
        Me.lblQuarterlyUpdateMessage.Size = New System.Drawing.Size(111, 13)
        Me.lblQuarterlyUpdateMessage.TabIndex = 6257
        Me.lblQuarterlyUpdateMessage.Text = "0 employees updated."
        Me.lblQuarterlyUpdateMessage.Visible = False
        '
        'lblMonthlyUpdateMessage
        '
        Me.lblMonthlyUpdateMessage.AutoSize = True
        Me.lblMonthlyUpdateMessage.Location = New System.Drawing.Point(248, 234)
        Me.lblMonthlyUpdateMessage.Name = "lblMonthlyUpdateMessage"
        Me.lblMonthlyUpdateMessage.Size = New System.Drawing.Size(111, 13)
        Me.lblMonthlyUpdateMessage.TabIndex = 6256
        Me.lblMonthlyUpdateMessage.Text = "0 employees updated."
        Me.lblMonthlyUpdateMessage.Visible = False
        '
        'lbl4WeeklyUpdateMessage
        '
        Me.lbl4WeeklyUpdateMessage.AutoSize = True
        Me.lbl4WeeklyUpdateMessage.Location = New System.Drawing.Point(248, 198)
        Me.lbl4WeeklyUpdateMessage.Name = "lbl4WeeklyUpdateMessage"
        Me.lbl4WeeklyUpdateMessage.Size = New System.Drawing.Size(111, 13)
        Me.lbl4WeeklyUpdateMessage.TabIndex = 6255
        Me.lbl4WeeklyUpdateMessage.Text = "0 employees updated."
        Me.lbl4WeeklyUpdateMessage.Visible = False
        '
        'lbl2WeeklyUpdateMessage
        '
        Me.lbl2WeeklyUpdateMessage.AutoSize = True
        Me.lbl2WeeklyUpdateMessage.Location = New System.Drawing.Point(248, 162)
        Me.lbl2WeeklyUpdateMessage.Name = "lbl2WeeklyUpdateMessage"
        Me.lbl2WeeklyUpdateMessage.Size = New System.Drawing.Size(111, 13)
        Me.lbl2WeeklyUpdateMessage.TabIndex = 6254
        Me.lbl2WeeklyUpdateMessage.Text = "0 employees updated."
        Me.lbl2WeeklyUpdateMessage.Visible = False
        '
        'lblWeeklyUpdateMessage
        '
        Me.lblWeeklyUpdateMessage.AutoSize = True
        Me.lblWeeklyUpdateMessage.Location = New System.Drawing.Point(248, 126)
        Me.lblWeeklyUpdateMessage.Name = "lblWeeklyUpdateMessage"
        Me.lblWeeklyUpdateMessage.Size = New System.Drawing.Size(111, 13)
        Me.lblWeeklyUpdateMessage.TabIndex = 6253
        Me.lblWeeklyUpdateMessage.Text = "0 employees updated."
        Me.lblWeeklyUpdateMessage.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(117, 88)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(85, 13)
        Me.Label7.TabIndex = 6252
        Me.Label7.Text = "Hours per Week"
        '
        'txtAnnually
        '
        Me.txtAnnually.Enabled = False
        Me.txtAnnually.Location = New System.Drawing.Point(120, 339)
        Me.txtAnnually.MaxLength = 4
        Me.txtAnnually.Name = "txtAnnually"
        Me.txtAnnually.Size = New System.Drawing.Size(100, 20)
        Me.txtAnnually.TabIndex = 6251
        Me.txtAnnually.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblAnnually
        '
        Me.lblAnnually.AutoSize = True
        Me.lblAnnually.Enabled = False
        Me.lblAnnually.Location = New System.Drawing.Point(31, 342)
        Me.lblAnnually.Name = "lblAnnually"
        Me.lblAnnually.Size = New System.Drawing.Size(47, 13)
        Me.lblAnnually.TabIndex = 6250
        Me.lblAnnually.Text = "Annually"
        '
        'txtHalfYearly
        '
        Me.txtHalfYearly.Enabled = False
        Me.txtHalfYearly.Location = New System.Drawing.Point(120, 303)
        Me.txtHalfYearly.MaxLength = 4
        Me.txtHalfYearly.Name = "txtHalfYearly"
        Me.txtHalfYearly.Size = New System.Drawing.Size(100, 20)
        Me.txtHalfYearly.TabIndex = 6249
        Me.txtHalfYearly.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblHalfYearly
        '
        Me.lblHalfYearly.AutoSize = True
        Me.lblHalfYearly.Enabled = False
        Me.lblHalfYearly.Location = New System.Drawing.Point(31, 306)
        Me.lblHalfYearly.Name = "lblHalfYearly"
        Me.lblHalfYearly.Size = New System.Drawing.Size(58, 13)
        Me.lblHalfYearly.TabIndex = 6248
        Me.lblHalfYearly.Text = "Half Yearly"
        '
        'txtQuarterly
        '
        Me.txtQuarterly.Enabled = False
        Me.txtQuarterly.Location = New System.Drawing.Point(120, 267)
        Me.txtQuarterly.MaxLength = 4
        Me.txtQuarterly.Name = "txtQuarterly"
        Me.txtQuarterly.Size = New System.Drawing.Size(100, 20)
        Me.txtQuarterly.TabIndex = 6247
        Me.txtQuarterly.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblQuarterly
        '
        Me.lblQuarterly.AutoSize = True
        Me.lblQuarterly.Enabled = False
        Me.lblQuarterly.Location = New System.Drawing.Point(31, 270)
        Me.lblQuarterly.Name = "lblQuarterly"
        Me.lblQuarterly.Size = New System.Drawing.Size(49, 13)
        Me.lblQuarterly.TabIndex = 6246
        Me.lblQuarterly.Text = "Quarterly"
        '
        'txtMonthly
        '
        Me.txtMonthly.Enabled = False
        Me.txtMonthly.Location = New System.Drawing.Point(120, 231)
        Me.txtMonthly.MaxLength = 4
        Me.txtMonthly.Name = "txtMonthly"
        Me.txtMonthly.Size = New System.Drawing.Size(100, 20)
        Me.txtMonthly.TabIndex = 6245
        Me.txtMonthly.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblMonthly
        '
        Me.lblMonthly.AutoSize = True
        Me.lblMonthly.Enabled = False
        Me.lblMonthly.Location = New System.Drawing.Point(31, 234)
        Me.lblMonthly.Name = "lblMonthly"
        Me.lblMonthly.Size = New System.Drawing.Size(44, 13)
        Me.lblMonthly.TabIndex = 6244
        Me.lblMonthly.Text = "Monthly"
        '
        'txt4Weekly
        '
        Me.txt4Weekly.Enabled = False
        Me.txt4Weekly.Location = New System.Drawing.Point(120, 195)
        Me.txt4Weekly.MaxLength = 4
        Me.txt4Weekly.Name = "txt4Weekly"
        Me.txt4Weekly.Size = New System.Drawing.Size(100, 20)
        Me.txt4Weekly.TabIndex = 6243
        Me.txt4Weekly.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lbl4Weekly
        '
        Me.lbl4Weekly.AutoSize = True
        Me.lbl4Weekly.Enabled = False
        Me.lbl4Weekly.Location = New System.Drawing.Point(31, 198)
        Me.lbl4Weekly.Name = "lbl4Weekly"
        Me.lbl4Weekly.Size = New System.Drawing.Size(52, 13)
        Me.lbl4Weekly.TabIndex = 6242
        Me.lbl4Weekly.Text = "4-Weekly"
        '
        'txt2Weekly
        '
        Me.txt2Weekly.Enabled = False
        Me.txt2Weekly.Location = New System.Drawing.Point(120, 159)
        Me.txt2Weekly.MaxLength = 4
        Me.txt2Weekly.Name = "txt2Weekly"
        Me.txt2Weekly.Size = New System.Drawing.Size(100, 20)
        Me.txt2Weekly.TabIndex = 6241
        Me.txt2Weekly.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lbl2Weekly
        '
        Me.lbl2Weekly.AutoSize = True
        Me.lbl2Weekly.Enabled = False
        Me.lbl2Weekly.Location = New System.Drawing.Point(31, 162)
        Me.lbl2Weekly.Name = "lbl2Weekly"
        Me.lbl2Weekly.Size = New System.Drawing.Size(52, 13)
        Me.lbl2Weekly.TabIndex = 6240
        Me.lbl2Weekly.Text = "2-Weekly"
        '
        'txtWeekly
        '
        Me.txtWeekly.Enabled = False
        Me.txtWeekly.Location = New System.Drawing.Point(120, 123)
        Me.txtWeekly.MaxLength = 4
        Me.txtWeekly.Name = "txtWeekly"
        Me.txtWeekly.Size = New System.Drawing.Size(100, 20)
        Me.txtWeekly.TabIndex = 6239
        Me.txtWeekly.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblWeekly
        '
        Me.lblWeekly.AutoSize = True
        Me.lblWeekly.Enabled = False
        Me.lblWeekly.Location = New System.Drawing.Point(31, 126)
        Me.lblWeekly.Name = "lblWeekly"
        Me.lblWeekly.Size = New System.Drawing.Size(43, 13)
        Me.lblWeekly.TabIndex = 6238
        Me.lblWeekly.Text = "Weekly"
        '
        'pnlFooter
        '
        Me.pnlFooter.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlFooter.Controls.Add(Me.btnUpdate)
        Me.pnlFooter.Controls.Add(Me.pnlHR)
        Me.pnlFooter.Controls.Add(Me.btnClose)
        Me.pnlFooter.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlFooter.Location = New System.Drawing.Point(0, 414)
        Me.pnlFooter.Name = "pnlFooter"
        Me.pnlFooter.Size = New System.Drawing.Size(725, 78)
        Me.pnlFooter.TabIndex = 6236
        '
        'btnUpdate
        '
        Me.btnUpdate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnUpdate.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnUpdate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnUpdate.Enabled = False
        Me.btnUpdate.FlatAppearance.BorderSize = 0
        Me.btnUpdate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnUpdate.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnUpdate.ForeColor = System.Drawing.Color.White
        Me.btnUpdate.Location = New System.Drawing.Point(361, 20)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(166, 42)
        Me.btnUpdate.TabIndex = 14
        Me.btnUpdate.Tag = "MainAction"
        Me.btnUpdate.Text = "Update"
        Me.btnUpdate.UseVisualStyleBackColor = False
        '
        'pnlHR
        '
        Me.pnlHR.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlHR.BackColor = System.Drawing.Color.LightGray
        Me.pnlHR.Location = New System.Drawing.Point(-11, 0)
        Me.pnlHR.Name = "pnlHR"
        Me.pnlHR.Size = New System.Drawing.Size(757, 1)
        Me.pnlHR.TabIndex = 13
        Me.pnlHR.Tag = "horizontalrule"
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
        Me.btnClose.Location = New System.Drawing.Point(552, 20)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(148, 42)
        Me.btnClose.TabIndex = 7
        Me.btnClose.Tag = "CancelAction"
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'frmUpdateEmployeeHours
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(725, 555)
        Me.Controls.Add(Me.pnlMain)
        Me.Controls.Add(Me.pnlHeader)
        Me.Name = "frmUpdateEmployeeHours"
        Me.Text = "frmUpdateEmployeeHours"
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlHeader.PerformLayout()
        Me.pnlMain.ResumeLayout(False)
        Me.pnlMain.PerformLayout()
        Me.pnlNotification.ResumeLayout(False)
        Me.pnlNotification.PerformLayout()
        Me.pnlFooter.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents pnlHeader As System.Windows.Forms.Panel
    Private WithEvents lblHeaderTitle As System.Windows.Forms.Label
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Private WithEvents pnlFooter As System.Windows.Forms.Panel
    Private WithEvents pnlHR As System.Windows.Forms.Panel
    Private WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents pnlNotification As System.Windows.Forms.Panel
    Friend WithEvents lblFirstElement As System.Windows.Forms.Label
    Friend WithEvents lnkNotificationClose As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkNotificationDetails As System.Windows.Forms.LinkLabel
    Private WithEvents lblNotificationDescription As System.Windows.Forms.Label
    Private WithEvents btnUpdate As System.Windows.Forms.Button
    Friend WithEvents lblWeekly As System.Windows.Forms.Label
    Friend WithEvents txtMonthly As System.Windows.Forms.TextBox
    Friend WithEvents lblMonthly As System.Windows.Forms.Label
    Friend WithEvents txt4Weekly As System.Windows.Forms.TextBox
    Friend WithEvents lbl4Weekly As System.Windows.Forms.Label
    Friend WithEvents txt2Weekly As System.Windows.Forms.TextBox
    Friend WithEvents lbl2Weekly As System.Windows.Forms.Label
    Friend WithEvents txtWeekly As System.Windows.Forms.TextBox
    Friend WithEvents txtAnnually As System.Windows.Forms.TextBox
    Friend WithEvents lblAnnually As System.Windows.Forms.Label
    Friend WithEvents txtHalfYearly As System.Windows.Forms.TextBox
    Friend WithEvents lblHalfYearly As System.Windows.Forms.Label
    Friend WithEvents txtQuarterly As System.Windows.Forms.TextBox
    Friend WithEvents lblQuarterly As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblWeeklyUpdateMessage As System.Windows.Forms.Label
    Friend WithEvents lblAnnuallyUpdateMessage As System.Windows.Forms.Label
    Friend WithEvents lblHalfYearlyUpdateMessage As System.Windows.Forms.Label
    Friend WithEvents lblQuarterlyUpdateMessage As System.Windows.Forms.Label
    Friend WithEvents lblMonthlyUpdateMessage As System.Windows.Forms.Label
    Friend WithEvents lbl4WeeklyUpdateMessage As System.Windows.Forms.Label
    Friend WithEvents lbl2WeeklyUpdateMessage As System.Windows.Forms.Label
    Friend WithEvents lblInfo2 As System.Windows.Forms.Label
    Friend WithEvents lblInfo As System.Windows.Forms.Label
End Class
