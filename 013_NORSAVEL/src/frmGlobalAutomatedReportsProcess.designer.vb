Partial Class frmGlobalAutomatedReportsProcess
    Inherits System.Windows.Forms.Form



    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.pnlHeading_ph1 = New System.Windows.Forms.Panel
        Me.lblHeaderTitle = New System.Windows.Forms.Label
        Me.pnlStep1 = New System.Windows.Forms.Panel
        Me.cboSection = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.radAllReports = New System.Windows.Forms.RadioButton
        Me.radCheckingReports = New System.Windows.Forms.RadioButton
        Me.radFinalisedReport = New System.Windows.Forms.RadioButton
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblSelectCompanies = New System.Windows.Forms.Label
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.radAnnually = New System.Windows.Forms.RadioButton
        Me.radHalfYearly = New System.Windows.Forms.RadioButton
        Me.radQuarterly = New System.Windows.Forms.RadioButton
        Me.Label3 = New System.Windows.Forms.Label
        Me.cboEnd = New System.Windows.Forms.ComboBox
        Me.lblPayPeriod = New System.Windows.Forms.Label
        Me.cboStart = New System.Windows.Forms.ComboBox
        Me.radFourWeekly = New System.Windows.Forms.RadioButton
        Me.radTwoWeekly = New System.Windows.Forms.RadioButton
        Me.radMonthly = New System.Windows.Forms.RadioButton
        Me.radWeekly = New System.Windows.Forms.RadioButton
        Me.lblPeriodSending = New System.Windows.Forms.Label
        Me.lstCompanies = New System.Windows.Forms.ListBox
        Me.pnlStep2 = New System.Windows.Forms.Panel
        Me.pnlContainer = New System.Windows.Forms.Panel
        Me.dgvAutomatedReports = New System.Windows.Forms.DataGridView
        Me.btnProcessReports = New System.Windows.Forms.Button
        Me.pnlStep3 = New System.Windows.Forms.Panel
        Me.pnlFooter = New System.Windows.Forms.Panel
        Me.btnBack = New System.Windows.Forms.Button
        Me.pnlHR = New System.Windows.Forms.Panel
        Me.btnNext = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.pnlNotification = New System.Windows.Forms.Panel
        Me.lnkClose = New System.Windows.Forms.LinkLabel
        Me.lnkNotificationDetails = New System.Windows.Forms.LinkLabel
        Me.lblNotificationDescription = New System.Windows.Forms.Label
        Me.pnlMain = New System.Windows.Forms.Panel
        Me.lblFirstElement = New System.Windows.Forms.Label
        Me.pnlHeading_ph1.SuspendLayout()
        Me.pnlStep1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.pnlStep2.SuspendLayout()
        Me.pnlContainer.SuspendLayout()
        CType(Me.dgvAutomatedReports, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlFooter.SuspendLayout()
        Me.pnlNotification.SuspendLayout()
        Me.pnlMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlHeading_ph1
        '
        Me.pnlHeading_ph1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(41, Byte), Integer), CType(CType(143, Byte), Integer))
        Me.pnlHeading_ph1.Controls.Add(Me.lblHeaderTitle)
        Me.pnlHeading_ph1.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlHeading_ph1.Location = New System.Drawing.Point(0, 0)
        Me.pnlHeading_ph1.Name = "pnlHeading_ph1"
        Me.pnlHeading_ph1.Size = New System.Drawing.Size(784, 77)
        Me.pnlHeading_ph1.TabIndex = 20
        '
        'lblHeaderTitle
        '
        Me.lblHeaderTitle.AutoSize = True
        Me.lblHeaderTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblHeaderTitle.Font = New System.Drawing.Font("Segoe UI", 19.0!)
        Me.lblHeaderTitle.ForeColor = System.Drawing.Color.White
        Me.lblHeaderTitle.Location = New System.Drawing.Point(12, 18)
        Me.lblHeaderTitle.Name = "lblHeaderTitle"
        Me.lblHeaderTitle.Size = New System.Drawing.Size(333, 36)
        Me.lblHeaderTitle.TabIndex = 26
        Me.lblHeaderTitle.Tag = "headertitle"
        Me.lblHeaderTitle.Text = "Process Automated Reports"
        '
        'pnlStep1
        '
        Me.pnlStep1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlStep1.Controls.Add(Me.cboSection)
        Me.pnlStep1.Controls.Add(Me.Label1)
        Me.pnlStep1.Controls.Add(Me.Panel1)
        Me.pnlStep1.Controls.Add(Me.Label2)
        Me.pnlStep1.Controls.Add(Me.lblSelectCompanies)
        Me.pnlStep1.Controls.Add(Me.Panel5)
        Me.pnlStep1.Controls.Add(Me.lblPeriodSending)
        Me.pnlStep1.Controls.Add(Me.lstCompanies)
        Me.pnlStep1.Location = New System.Drawing.Point(16, 10)
        Me.pnlStep1.Name = "pnlStep1"
        Me.pnlStep1.Size = New System.Drawing.Size(751, 417)
        Me.pnlStep1.TabIndex = 39
        '
        'cboSection
        '
        Me.cboSection.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboSection.FormattingEnabled = True
        Me.cboSection.Location = New System.Drawing.Point(79, 15)
        Me.cboSection.Name = "cboSection"
        Me.cboSection.Size = New System.Drawing.Size(164, 21)
        Me.cboSection.TabIndex = 29
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(70, 18)
        Me.Label1.TabIndex = 28
        Me.Label1.Tag = "controltitle"
        Me.Label1.Text = "Section:"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.Controls.Add(Me.radAllReports)
        Me.Panel1.Controls.Add(Me.radCheckingReports)
        Me.Panel1.Controls.Add(Me.radFinalisedReport)
        Me.Panel1.Location = New System.Drawing.Point(267, 168)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(457, 97)
        Me.Panel1.TabIndex = 27
        '
        'radAllReports
        '
        Me.radAllReports.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.radAllReports.AutoSize = True
        Me.radAllReports.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radAllReports.Location = New System.Drawing.Point(18, 64)
        Me.radAllReports.Name = "radAllReports"
        Me.radAllReports.Size = New System.Drawing.Size(375, 18)
        Me.radAllReports.TabIndex = 5
        Me.radAllReports.Tag = "controltitle"
        Me.radAllReports.Text = "Send both finalised and checking reports to your clients"
        Me.radAllReports.UseVisualStyleBackColor = True
        '
        'radCheckingReports
        '
        Me.radCheckingReports.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.radCheckingReports.AutoSize = True
        Me.radCheckingReports.Checked = True
        Me.radCheckingReports.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radCheckingReports.Location = New System.Drawing.Point(17, 10)
        Me.radCheckingReports.Name = "radCheckingReports"
        Me.radCheckingReports.Size = New System.Drawing.Size(247, 18)
        Me.radCheckingReports.TabIndex = 3
        Me.radCheckingReports.TabStop = True
        Me.radCheckingReports.Tag = "controltitle"
        Me.radCheckingReports.Text = "Send reports to clients for checking"
        Me.radCheckingReports.UseVisualStyleBackColor = True
        '
        'radFinalisedReport
        '
        Me.radFinalisedReport.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.radFinalisedReport.AutoSize = True
        Me.radFinalisedReport.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radFinalisedReport.Location = New System.Drawing.Point(18, 37)
        Me.radFinalisedReport.Name = "radFinalisedReport"
        Me.radFinalisedReport.Size = New System.Drawing.Size(256, 18)
        Me.radFinalisedReport.TabIndex = 4
        Me.radFinalisedReport.Tag = "controltitle"
        Me.radFinalisedReport.Text = "Send finalised reports to your clients"
        Me.radFinalisedReport.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(264, 143)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(197, 18)
        Me.Label2.TabIndex = 26
        Me.Label2.Tag = "controltitle"
        Me.Label2.Text = "Report distribution stage:"
        '
        'lblSelectCompanies
        '
        Me.lblSelectCompanies.AutoSize = True
        Me.lblSelectCompanies.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSelectCompanies.Location = New System.Drawing.Point(3, 49)
        Me.lblSelectCompanies.Name = "lblSelectCompanies"
        Me.lblSelectCompanies.Size = New System.Drawing.Size(148, 18)
        Me.lblSelectCompanies.TabIndex = 25
        Me.lblSelectCompanies.Tag = "controltitle"
        Me.lblSelectCompanies.Text = "Select Companies:"
        '
        'Panel5
        '
        Me.Panel5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel5.Controls.Add(Me.radAnnually)
        Me.Panel5.Controls.Add(Me.radHalfYearly)
        Me.Panel5.Controls.Add(Me.radQuarterly)
        Me.Panel5.Controls.Add(Me.Label3)
        Me.Panel5.Controls.Add(Me.cboEnd)
        Me.Panel5.Controls.Add(Me.lblPayPeriod)
        Me.Panel5.Controls.Add(Me.cboStart)
        Me.Panel5.Controls.Add(Me.radFourWeekly)
        Me.Panel5.Controls.Add(Me.radTwoWeekly)
        Me.Panel5.Controls.Add(Me.radMonthly)
        Me.Panel5.Controls.Add(Me.radWeekly)
        Me.Panel5.Location = New System.Drawing.Point(267, 36)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(457, 104)
        Me.Panel5.TabIndex = 24
        '
        'radAnnually
        '
        Me.radAnnually.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.radAnnually.AutoSize = True
        Me.radAnnually.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radAnnually.Location = New System.Drawing.Point(210, 36)
        Me.radAnnually.Name = "radAnnually"
        Me.radAnnually.Size = New System.Drawing.Size(78, 18)
        Me.radAnnually.TabIndex = 12
        Me.radAnnually.Tag = "controltitle"
        Me.radAnnually.Text = "Annually"
        Me.radAnnually.UseVisualStyleBackColor = True
        '
        'radHalfYearly
        '
        Me.radHalfYearly.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.radHalfYearly.AutoSize = True
        Me.radHalfYearly.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radHalfYearly.Location = New System.Drawing.Point(109, 36)
        Me.radHalfYearly.Name = "radHalfYearly"
        Me.radHalfYearly.Size = New System.Drawing.Size(90, 18)
        Me.radHalfYearly.TabIndex = 11
        Me.radHalfYearly.Tag = "controltitle"
        Me.radHalfYearly.Text = "Half Yearly"
        Me.radHalfYearly.UseVisualStyleBackColor = True
        '
        'radQuarterly
        '
        Me.radQuarterly.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.radQuarterly.AutoSize = True
        Me.radQuarterly.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radQuarterly.Location = New System.Drawing.Point(18, 36)
        Me.radQuarterly.Name = "radQuarterly"
        Me.radQuarterly.Size = New System.Drawing.Size(84, 18)
        Me.radQuarterly.TabIndex = 10
        Me.radQuarterly.Tag = "controltitle"
        Me.radQuarterly.Text = "Quarterly"
        Me.radQuarterly.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(168, 75)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(75, 14)
        Me.Label3.TabIndex = 8
        Me.Label3.Tag = "controltitle"
        Me.Label3.Text = "End Period"
        '
        'cboEnd
        '
        Me.cboEnd.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboEnd.FormattingEnabled = True
        Me.cboEnd.Location = New System.Drawing.Point(249, 71)
        Me.cboEnd.Name = "cboEnd"
        Me.cboEnd.Size = New System.Drawing.Size(51, 21)
        Me.cboEnd.TabIndex = 9
        '
        'lblPayPeriod
        '
        Me.lblPayPeriod.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPayPeriod.AutoSize = True
        Me.lblPayPeriod.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPayPeriod.Location = New System.Drawing.Point(14, 75)
        Me.lblPayPeriod.Name = "lblPayPeriod"
        Me.lblPayPeriod.Size = New System.Drawing.Size(82, 14)
        Me.lblPayPeriod.TabIndex = 5
        Me.lblPayPeriod.Tag = "controltitle"
        Me.lblPayPeriod.Text = "Start Period"
        '
        'cboStart
        '
        Me.cboStart.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboStart.FormattingEnabled = True
        Me.cboStart.Location = New System.Drawing.Point(103, 72)
        Me.cboStart.Name = "cboStart"
        Me.cboStart.Size = New System.Drawing.Size(51, 21)
        Me.cboStart.TabIndex = 7
        '
        'radFourWeekly
        '
        Me.radFourWeekly.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.radFourWeekly.AutoSize = True
        Me.radFourWeekly.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radFourWeekly.Location = New System.Drawing.Point(306, 10)
        Me.radFourWeekly.Name = "radFourWeekly"
        Me.radFourWeekly.Size = New System.Drawing.Size(102, 18)
        Me.radFourWeekly.TabIndex = 6
        Me.radFourWeekly.Tag = "controltitle"
        Me.radFourWeekly.Text = "Four Weekly"
        Me.radFourWeekly.UseVisualStyleBackColor = True
        '
        'radTwoWeekly
        '
        Me.radTwoWeekly.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.radTwoWeekly.AutoSize = True
        Me.radTwoWeekly.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radTwoWeekly.Location = New System.Drawing.Point(192, 10)
        Me.radTwoWeekly.Name = "radTwoWeekly"
        Me.radTwoWeekly.Size = New System.Drawing.Size(99, 18)
        Me.radTwoWeekly.TabIndex = 5
        Me.radTwoWeekly.Tag = "controltitle"
        Me.radTwoWeekly.Text = "Two Weekly"
        Me.radTwoWeekly.UseVisualStyleBackColor = True
        '
        'radMonthly
        '
        Me.radMonthly.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.radMonthly.Checked = True
        Me.radMonthly.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radMonthly.Location = New System.Drawing.Point(18, -1)
        Me.radMonthly.Name = "radMonthly"
        Me.radMonthly.Size = New System.Drawing.Size(86, 41)
        Me.radMonthly.TabIndex = 3
        Me.radMonthly.TabStop = True
        Me.radMonthly.Tag = "controltitle"
        Me.radMonthly.Text = "Monthly"
        Me.radMonthly.UseVisualStyleBackColor = True
        '
        'radWeekly
        '
        Me.radWeekly.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.radWeekly.AutoSize = True
        Me.radWeekly.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radWeekly.Location = New System.Drawing.Point(109, 10)
        Me.radWeekly.Name = "radWeekly"
        Me.radWeekly.Size = New System.Drawing.Size(70, 18)
        Me.radWeekly.TabIndex = 4
        Me.radWeekly.Tag = "controltitle"
        Me.radWeekly.Text = "Weekly"
        Me.radWeekly.UseVisualStyleBackColor = True
        '
        'lblPeriodSending
        '
        Me.lblPeriodSending.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPeriodSending.AutoSize = True
        Me.lblPeriodSending.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPeriodSending.Location = New System.Drawing.Point(264, 11)
        Me.lblPeriodSending.Name = "lblPeriodSending"
        Me.lblPeriodSending.Size = New System.Drawing.Size(319, 18)
        Me.lblPeriodSending.TabIndex = 23
        Me.lblPeriodSending.Tag = "controltitle"
        Me.lblPeriodSending.Text = "Which period are you sending reports for?"
        '
        'lstCompanies
        '
        Me.lstCompanies.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstCompanies.FormattingEnabled = True
        Me.lstCompanies.Location = New System.Drawing.Point(3, 76)
        Me.lstCompanies.Name = "lstCompanies"
        Me.lstCompanies.Size = New System.Drawing.Size(240, 329)
        Me.lstCompanies.TabIndex = 0
        '
        'pnlStep2
        '
        Me.pnlStep2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlStep2.Controls.Add(Me.pnlContainer)
        Me.pnlStep2.Controls.Add(Me.btnProcessReports)
        Me.pnlStep2.Location = New System.Drawing.Point(0, 0)
        Me.pnlStep2.Name = "pnlStep2"
        Me.pnlStep2.Size = New System.Drawing.Size(784, 435)
        Me.pnlStep2.TabIndex = 40
        '
        'pnlContainer
        '
        Me.pnlContainer.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlContainer.AutoScroll = True
        Me.pnlContainer.Controls.Add(Me.dgvAutomatedReports)
        Me.pnlContainer.Location = New System.Drawing.Point(4, 5)
        Me.pnlContainer.Name = "pnlContainer"
        Me.pnlContainer.Size = New System.Drawing.Size(773, 374)
        Me.pnlContainer.TabIndex = 9
        '
        'dgvAutomatedReports
        '
        Me.dgvAutomatedReports.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvAutomatedReports.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvAutomatedReports.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvAutomatedReports.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvAutomatedReports.Location = New System.Drawing.Point(3, 3)
        Me.dgvAutomatedReports.Name = "dgvAutomatedReports"
        Me.dgvAutomatedReports.Size = New System.Drawing.Size(769, 368)
        Me.dgvAutomatedReports.TabIndex = 0
        '
        'btnProcessReports
        '
        Me.btnProcessReports.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnProcessReports.BackColor = System.Drawing.Color.White
        Me.btnProcessReports.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnProcessReports.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnProcessReports.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnProcessReports.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnProcessReports.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnProcessReports.Location = New System.Drawing.Point(7, 385)
        Me.btnProcessReports.Name = "btnProcessReports"
        Me.btnProcessReports.Size = New System.Drawing.Size(158, 42)
        Me.btnProcessReports.TabIndex = 8
        Me.btnProcessReports.Tag = "SubAction"
        Me.btnProcessReports.Text = "Process Reports"
        Me.btnProcessReports.UseVisualStyleBackColor = False
        '
        'pnlStep3
        '
        Me.pnlStep3.Location = New System.Drawing.Point(12, 83)
        Me.pnlStep3.Name = "pnlStep3"
        Me.pnlStep3.Size = New System.Drawing.Size(765, 424)
        Me.pnlStep3.TabIndex = 40
        '
        'pnlFooter
        '
        Me.pnlFooter.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlFooter.Controls.Add(Me.btnBack)
        Me.pnlFooter.Controls.Add(Me.pnlHR)
        Me.pnlFooter.Controls.Add(Me.btnNext)
        Me.pnlFooter.Controls.Add(Me.btnClose)
        Me.pnlFooter.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlFooter.Location = New System.Drawing.Point(0, 511)
        Me.pnlFooter.Name = "pnlFooter"
        Me.pnlFooter.Size = New System.Drawing.Size(784, 80)
        Me.pnlFooter.TabIndex = 83
        '
        'btnBack
        '
        Me.btnBack.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBack.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnBack.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnBack.FlatAppearance.BorderSize = 0
        Me.btnBack.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBack.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnBack.ForeColor = System.Drawing.Color.White
        Me.btnBack.Location = New System.Drawing.Point(283, 20)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(158, 42)
        Me.btnBack.TabIndex = 14
        Me.btnBack.Tag = "MainAction"
        Me.btnBack.Text = "Back"
        Me.btnBack.UseVisualStyleBackColor = False
        '
        'pnlHR
        '
        Me.pnlHR.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlHR.BackColor = System.Drawing.Color.LightGray
        Me.pnlHR.Location = New System.Drawing.Point(-11, 2)
        Me.pnlHR.Name = "pnlHR"
        Me.pnlHR.Size = New System.Drawing.Size(816, 1)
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
        Me.btnNext.Location = New System.Drawing.Point(447, 20)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(158, 42)
        Me.btnNext.TabIndex = 11
        Me.btnNext.Tag = "MainAction"
        Me.btnNext.Text = "Next"
        Me.btnNext.UseVisualStyleBackColor = False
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
        Me.btnClose.Location = New System.Drawing.Point(611, 20)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(158, 42)
        Me.btnClose.TabIndex = 7
        Me.btnClose.Tag = "CancelAction"
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'pnlNotification
        '
        Me.pnlNotification.BackColor = System.Drawing.Color.DodgerBlue
        Me.pnlNotification.Controls.Add(Me.lnkClose)
        Me.pnlNotification.Controls.Add(Me.lnkNotificationDetails)
        Me.pnlNotification.Controls.Add(Me.lblNotificationDescription)
        Me.pnlNotification.Location = New System.Drawing.Point(0, 0)
        Me.pnlNotification.Name = "pnlNotification"
        Me.pnlNotification.Size = New System.Drawing.Size(784, 42)
        Me.pnlNotification.TabIndex = 104
        '
        'lnkClose
        '
        Me.lnkClose.ActiveLinkColor = System.Drawing.Color.White
        Me.lnkClose.AutoSize = True
        Me.lnkClose.DisabledLinkColor = System.Drawing.Color.White
        Me.lnkClose.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lnkClose.ForeColor = System.Drawing.Color.White
        Me.lnkClose.LinkColor = System.Drawing.Color.White
        Me.lnkClose.Location = New System.Drawing.Point(757, 11)
        Me.lnkClose.Name = "lnkClose"
        Me.lnkClose.Size = New System.Drawing.Size(19, 20)
        Me.lnkClose.TabIndex = 3
        Me.lnkClose.TabStop = True
        Me.lnkClose.Text = "X"
        '
        'lnkNotificationDetails
        '
        Me.lnkNotificationDetails.ActiveLinkColor = System.Drawing.Color.White
        Me.lnkNotificationDetails.AutoSize = True
        Me.lnkNotificationDetails.DisabledLinkColor = System.Drawing.Color.White
        Me.lnkNotificationDetails.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lnkNotificationDetails.ForeColor = System.Drawing.Color.White
        Me.lnkNotificationDetails.LinkColor = System.Drawing.Color.White
        Me.lnkNotificationDetails.Location = New System.Drawing.Point(443, 13)
        Me.lnkNotificationDetails.Name = "lnkNotificationDetails"
        Me.lnkNotificationDetails.Size = New System.Drawing.Size(0, 20)
        Me.lnkNotificationDetails.TabIndex = 2
        '
        'lblNotificationDescription
        '
        Me.lblNotificationDescription.AutoSize = True
        Me.lblNotificationDescription.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lblNotificationDescription.ForeColor = System.Drawing.Color.White
        Me.lblNotificationDescription.Location = New System.Drawing.Point(16, 13)
        Me.lblNotificationDescription.Name = "lblNotificationDescription"
        Me.lblNotificationDescription.Size = New System.Drawing.Size(190, 20)
        Me.lblNotificationDescription.TabIndex = 1
        Me.lblNotificationDescription.Tag = "nostyle"
        Me.lblNotificationDescription.Text = "lblNotificationDescription"
        '
        'pnlMain
        '
        Me.pnlMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlMain.Controls.Add(Me.lblFirstElement)
        Me.pnlMain.Controls.Add(Me.pnlNotification)
        Me.pnlMain.Controls.Add(Me.pnlStep2)
        Me.pnlMain.Controls.Add(Me.pnlStep1)
        Me.pnlMain.Location = New System.Drawing.Point(0, 77)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(784, 437)
        Me.pnlMain.TabIndex = 28
        '
        'lblFirstElement
        '
        Me.lblFirstElement.AutoSize = True
        Me.lblFirstElement.Location = New System.Drawing.Point(0, 0)
        Me.lblFirstElement.Name = "lblFirstElement"
        Me.lblFirstElement.Size = New System.Drawing.Size(0, 13)
        Me.lblFirstElement.TabIndex = 10
        '
        'frmGlobalAutomatedReportsProcess
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(784, 591)
        Me.Controls.Add(Me.pnlHeading_ph1)
        Me.Controls.Add(Me.pnlMain)
        Me.Controls.Add(Me.pnlFooter)
        Me.Controls.Add(Me.pnlStep3)
        Me.MinimumSize = New System.Drawing.Size(800, 630)
        Me.Name = "frmGlobalAutomatedReportsProcess"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Process Automated Reports"
        Me.pnlHeading_ph1.ResumeLayout(False)
        Me.pnlHeading_ph1.PerformLayout()
        Me.pnlStep1.ResumeLayout(False)
        Me.pnlStep1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.pnlStep2.ResumeLayout(False)
        Me.pnlContainer.ResumeLayout(False)
        CType(Me.dgvAutomatedReports, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlFooter.ResumeLayout(False)
        Me.pnlNotification.ResumeLayout(False)
        Me.pnlNotification.PerformLayout()
        Me.pnlMain.ResumeLayout(False)
        Me.pnlMain.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
