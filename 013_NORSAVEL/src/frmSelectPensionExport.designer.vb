Partial Class frmSelectPensionExport
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblLst = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtExportFolder = New System.Windows.Forms.TextBox
        Me.cmdSelectFolder = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.fraPayPeriod = New System.Windows.Forms.GroupBox
        Me.cboStart = New System.Windows.Forms.ComboBox
        Me.cboEnd = New System.Windows.Forms.ComboBox
        Me.lblPayPeriod = New System.Windows.Forms.Label
        Me.lblTaxPeriodEnd = New System.Windows.Forms.Label
        Me.fraPayFrequency = New System.Windows.Forms.GroupBox
        Me.optWeekly = New System.Windows.Forms.RadioButton
        Me.opt2Weekly = New System.Windows.Forms.RadioButton
        Me.opt4Weekly = New System.Windows.Forms.RadioButton
        Me.optMonthly = New System.Windows.Forms.RadioButton
        Me.cmdCreate = New System.Windows.Forms.Button
        Me.cmdClose = New System.Windows.Forms.Button
        Me.txtExportFilename = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.grpPeoplesPension = New System.Windows.Forms.GroupBox
        Me.optPeoplesConts = New System.Windows.Forms.RadioButton
        Me.optPeoplesMaintenance = New System.Windows.Forms.RadioButton
        Me.optPeoplesFullFileConts = New System.Windows.Forms.RadioButton
        Me.optPeoplesFullFileAssess = New System.Windows.Forms.RadioButton
        Me.chkIncludeAllWorkers = New System.Windows.Forms.CheckBox
        Me.optContributionByEmployee = New System.Windows.Forms.RadioButton
        Me.optContribution = New System.Windows.Forms.RadioButton
        Me.optMembership = New System.Windows.Forms.RadioButton
        Me.lblNOWFilePrompt = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.lst = New System.Windows.Forms.ListBox
        Me.cmdView = New System.Windows.Forms.Button
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.chkUseStaffNo = New System.Windows.Forms.CheckBox
        Me.GroupBox1.SuspendLayout()
        Me.fraPayPeriod.SuspendLayout()
        Me.fraPayFrequency.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.grpPeoplesPension.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblLst
        '
        Me.lblLst.AutoSize = True
        Me.lblLst.Location = New System.Drawing.Point(28, 143)
        Me.lblLst.Name = "lblLst"
        Me.lblLst.Size = New System.Drawing.Size(134, 13)
        Me.lblLst.TabIndex = 8
        Me.lblLst.Text = "Select Export File Defintion"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(28, 79)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 13)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Export File Folder"
        '
        'txtExportFolder
        '
        Me.txtExportFolder.Location = New System.Drawing.Point(31, 95)
        Me.txtExportFolder.Name = "txtExportFolder"
        Me.txtExportFolder.Size = New System.Drawing.Size(542, 20)
        Me.txtExportFolder.TabIndex = 2
        Me.txtExportFolder.Text = "This must contain a value"
        '
        'cmdSelectFolder
        '
        Me.cmdSelectFolder.Location = New System.Drawing.Point(579, 95)
        Me.cmdSelectFolder.Name = "cmdSelectFolder"
        Me.cmdSelectFolder.Size = New System.Drawing.Size(25, 20)
        Me.cmdSelectFolder.TabIndex = 3
        Me.cmdSelectFolder.Text = "..."
        Me.cmdSelectFolder.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.fraPayPeriod)
        Me.GroupBox1.Controls.Add(Me.fraPayFrequency)
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox1.Location = New System.Drawing.Point(253, 259)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(348, 155)
        Me.GroupBox1.TabIndex = 32
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Select Pay Period(s)"
        '
        'fraPayPeriod
        '
        Me.fraPayPeriod.BackColor = System.Drawing.SystemColors.Control
        Me.fraPayPeriod.Controls.Add(Me.cboStart)
        Me.fraPayPeriod.Controls.Add(Me.cboEnd)
        Me.fraPayPeriod.Controls.Add(Me.lblPayPeriod)
        Me.fraPayPeriod.Controls.Add(Me.lblTaxPeriodEnd)
        Me.fraPayPeriod.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraPayPeriod.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraPayPeriod.Location = New System.Drawing.Point(172, 29)
        Me.fraPayPeriod.Name = "fraPayPeriod"
        Me.fraPayPeriod.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPayPeriod.Size = New System.Drawing.Size(127, 105)
        Me.fraPayPeriod.TabIndex = 33
        Me.fraPayPeriod.TabStop = False
        Me.fraPayPeriod.Text = "Pay Period"
        '
        'cboStart
        '
        Me.cboStart.BackColor = System.Drawing.SystemColors.Window
        Me.cboStart.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboStart.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStart.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboStart.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboStart.Location = New System.Drawing.Point(77, 24)
        Me.cboStart.Name = "cboStart"
        Me.cboStart.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboStart.Size = New System.Drawing.Size(41, 22)
        Me.cboStart.TabIndex = 11
        '
        'cboEnd
        '
        Me.cboEnd.BackColor = System.Drawing.SystemColors.Window
        Me.cboEnd.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboEnd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEnd.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboEnd.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboEnd.Location = New System.Drawing.Point(77, 59)
        Me.cboEnd.Name = "cboEnd"
        Me.cboEnd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboEnd.Size = New System.Drawing.Size(42, 22)
        Me.cboEnd.TabIndex = 12
        '
        'lblPayPeriod
        '
        Me.lblPayPeriod.BackColor = System.Drawing.Color.Transparent
        Me.lblPayPeriod.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPayPeriod.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPayPeriod.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPayPeriod.Location = New System.Drawing.Point(11, 24)
        Me.lblPayPeriod.Name = "lblPayPeriod"
        Me.lblPayPeriod.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPayPeriod.Size = New System.Drawing.Size(77, 32)
        Me.lblPayPeriod.TabIndex = 31
        Me.lblPayPeriod.Text = "Start"
        '
        'lblTaxPeriodEnd
        '
        Me.lblTaxPeriodEnd.BackColor = System.Drawing.SystemColors.Control
        Me.lblTaxPeriodEnd.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTaxPeriodEnd.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTaxPeriodEnd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTaxPeriodEnd.Location = New System.Drawing.Point(11, 59)
        Me.lblTaxPeriodEnd.Name = "lblTaxPeriodEnd"
        Me.lblTaxPeriodEnd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTaxPeriodEnd.Size = New System.Drawing.Size(60, 22)
        Me.lblTaxPeriodEnd.TabIndex = 30
        Me.lblTaxPeriodEnd.Text = "End"
        '
        'fraPayFrequency
        '
        Me.fraPayFrequency.BackColor = System.Drawing.SystemColors.Control
        Me.fraPayFrequency.Controls.Add(Me.optWeekly)
        Me.fraPayFrequency.Controls.Add(Me.opt2Weekly)
        Me.fraPayFrequency.Controls.Add(Me.opt4Weekly)
        Me.fraPayFrequency.Controls.Add(Me.optMonthly)
        Me.fraPayFrequency.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraPayFrequency.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraPayFrequency.Location = New System.Drawing.Point(52, 29)
        Me.fraPayFrequency.Name = "fraPayFrequency"
        Me.fraPayFrequency.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPayFrequency.Size = New System.Drawing.Size(105, 105)
        Me.fraPayFrequency.TabIndex = 32
        Me.fraPayFrequency.TabStop = False
        Me.fraPayFrequency.Text = "Pay Frequency"
        '
        'optWeekly
        '
        Me.optWeekly.BackColor = System.Drawing.SystemColors.Control
        Me.optWeekly.Cursor = System.Windows.Forms.Cursors.Default
        Me.optWeekly.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optWeekly.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optWeekly.Location = New System.Drawing.Point(11, 17)
        Me.optWeekly.Name = "optWeekly"
        Me.optWeekly.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optWeekly.Size = New System.Drawing.Size(87, 17)
        Me.optWeekly.TabIndex = 7
        Me.optWeekly.TabStop = True
        Me.optWeekly.Text = "Weekly"
        Me.optWeekly.UseVisualStyleBackColor = False
        '
        'opt2Weekly
        '
        Me.opt2Weekly.BackColor = System.Drawing.SystemColors.Control
        Me.opt2Weekly.Cursor = System.Windows.Forms.Cursors.Default
        Me.opt2Weekly.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opt2Weekly.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opt2Weekly.Location = New System.Drawing.Point(11, 39)
        Me.opt2Weekly.Name = "opt2Weekly"
        Me.opt2Weekly.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.opt2Weekly.Size = New System.Drawing.Size(87, 17)
        Me.opt2Weekly.TabIndex = 8
        Me.opt2Weekly.TabStop = True
        Me.opt2Weekly.Text = "2 Weekly"
        Me.opt2Weekly.UseVisualStyleBackColor = False
        '
        'opt4Weekly
        '
        Me.opt4Weekly.BackColor = System.Drawing.SystemColors.Control
        Me.opt4Weekly.Cursor = System.Windows.Forms.Cursors.Default
        Me.opt4Weekly.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opt4Weekly.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opt4Weekly.Location = New System.Drawing.Point(11, 61)
        Me.opt4Weekly.Name = "opt4Weekly"
        Me.opt4Weekly.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.opt4Weekly.Size = New System.Drawing.Size(87, 17)
        Me.opt4Weekly.TabIndex = 9
        Me.opt4Weekly.TabStop = True
        Me.opt4Weekly.Text = "4 Weekly"
        Me.opt4Weekly.UseVisualStyleBackColor = False
        '
        'optMonthly
        '
        Me.optMonthly.BackColor = System.Drawing.SystemColors.Control
        Me.optMonthly.Cursor = System.Windows.Forms.Cursors.Default
        Me.optMonthly.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optMonthly.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optMonthly.Location = New System.Drawing.Point(11, 83)
        Me.optMonthly.Name = "optMonthly"
        Me.optMonthly.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optMonthly.Size = New System.Drawing.Size(87, 17)
        Me.optMonthly.TabIndex = 10
        Me.optMonthly.TabStop = True
        Me.optMonthly.Text = "Monthly"
        Me.optMonthly.UseVisualStyleBackColor = False
        '
        'cmdCreate
        '
        Me.cmdCreate.Location = New System.Drawing.Point(381, 455)
        Me.cmdCreate.Name = "cmdCreate"
        Me.cmdCreate.Size = New System.Drawing.Size(105, 31)
        Me.cmdCreate.TabIndex = 13
        Me.cmdCreate.Text = "Create Export File"
        Me.cmdCreate.UseVisualStyleBackColor = True
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(504, 455)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(105, 31)
        Me.cmdClose.TabIndex = 14
        Me.cmdClose.Text = "&Close"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'txtExportFilename
        '
        Me.txtExportFilename.Location = New System.Drawing.Point(31, 42)
        Me.txtExportFilename.MaxLength = 200
        Me.txtExportFilename.Name = "txtExportFilename"
        Me.txtExportFilename.Size = New System.Drawing.Size(542, 20)
        Me.txtExportFilename.TabIndex = 1
        Me.txtExportFilename.Text = "Allow upto 200 characters. Do not allow \/:*?""<>|+-"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(28, 25)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(82, 13)
        Me.Label3.TabIndex = 35
        Me.Label3.Text = "Export Filename"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkIncludeAllWorkers)
        Me.GroupBox2.Controls.Add(Me.optContributionByEmployee)
        Me.GroupBox2.Controls.Add(Me.optContribution)
        Me.GroupBox2.Controls.Add(Me.optMembership)
        Me.GroupBox2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox2.Location = New System.Drawing.Point(253, 157)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(348, 96)
        Me.GroupBox2.TabIndex = 37
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "File Type"
        '
        'grpPeoplesPension
        '
        Me.grpPeoplesPension.Controls.Add(Me.optPeoplesConts)
        Me.grpPeoplesPension.Controls.Add(Me.optPeoplesMaintenance)
        Me.grpPeoplesPension.Controls.Add(Me.optPeoplesFullFileConts)
        Me.grpPeoplesPension.Controls.Add(Me.optPeoplesFullFileAssess)
        Me.grpPeoplesPension.Location = New System.Drawing.Point(250, 157)
        Me.grpPeoplesPension.Name = "grpPeoplesPension"
        Me.grpPeoplesPension.Size = New System.Drawing.Size(351, 96)
        Me.grpPeoplesPension.TabIndex = 44
        Me.grpPeoplesPension.TabStop = False
        Me.grpPeoplesPension.Text = "File Types"
        '
        'optPeoplesConts
        '
        Me.optPeoplesConts.AutoSize = True
        Me.optPeoplesConts.Location = New System.Drawing.Point(188, 49)
        Me.optPeoplesConts.Name = "optPeoplesConts"
        Me.optPeoplesConts.Size = New System.Drawing.Size(86, 17)
        Me.optPeoplesConts.TabIndex = 3
        Me.optPeoplesConts.TabStop = True
        Me.optPeoplesConts.Text = "Contributions"
        Me.optPeoplesConts.UseVisualStyleBackColor = True
        '
        'optPeoplesMaintenance
        '
        Me.optPeoplesMaintenance.AutoSize = True
        Me.optPeoplesMaintenance.Location = New System.Drawing.Point(38, 49)
        Me.optPeoplesMaintenance.Name = "optPeoplesMaintenance"
        Me.optPeoplesMaintenance.Size = New System.Drawing.Size(82, 17)
        Me.optPeoplesMaintenance.TabIndex = 2
        Me.optPeoplesMaintenance.TabStop = True
        Me.optPeoplesMaintenance.Text = "Membership"
        Me.optPeoplesMaintenance.UseVisualStyleBackColor = True
        '
        'optPeoplesFullFileConts
        '
        Me.optPeoplesFullFileConts.AutoSize = True
        Me.optPeoplesFullFileConts.Location = New System.Drawing.Point(188, 26)
        Me.optPeoplesFullFileConts.Name = "optPeoplesFullFileConts"
        Me.optPeoplesFullFileConts.Size = New System.Drawing.Size(130, 17)
        Me.optPeoplesFullFileConts.TabIndex = 1
        Me.optPeoplesFullFileConts.TabStop = True
        Me.optPeoplesFullFileConts.Text = "Full File (Contributions)"
        Me.optPeoplesFullFileConts.UseVisualStyleBackColor = True
        '
        'optPeoplesFullFileAssess
        '
        Me.optPeoplesFullFileAssess.AutoSize = True
        Me.optPeoplesFullFileAssess.Location = New System.Drawing.Point(38, 26)
        Me.optPeoplesFullFileAssess.Name = "optPeoplesFullFileAssess"
        Me.optPeoplesFullFileAssess.Size = New System.Drawing.Size(125, 17)
        Me.optPeoplesFullFileAssess.TabIndex = 0
        Me.optPeoplesFullFileAssess.TabStop = True
        Me.optPeoplesFullFileAssess.Text = "Full File (Assessment)"
        Me.optPeoplesFullFileAssess.UseVisualStyleBackColor = True
        '
        'chkIncludeAllWorkers
        '
        Me.chkIncludeAllWorkers.AutoSize = True
        Me.chkIncludeAllWorkers.Location = New System.Drawing.Point(219, 64)
        Me.chkIncludeAllWorkers.Name = "chkIncludeAllWorkers"
        Me.chkIncludeAllWorkers.Size = New System.Drawing.Size(118, 17)
        Me.chkIncludeAllWorkers.TabIndex = 9
        Me.chkIncludeAllWorkers.Text = "Include All Workers"
        Me.chkIncludeAllWorkers.UseVisualStyleBackColor = True
        '
        'optContributionByEmployee
        '
        Me.optContributionByEmployee.AutoSize = True
        Me.optContributionByEmployee.Location = New System.Drawing.Point(65, 41)
        Me.optContributionByEmployee.Name = "optContributionByEmployee"
        Me.optContributionByEmployee.Size = New System.Drawing.Size(193, 17)
        Me.optContributionByEmployee.TabIndex = 7
        Me.optContributionByEmployee.TabStop = True
        Me.optContributionByEmployee.Text = "Contribution - Grouped by employee"
        Me.optContributionByEmployee.UseVisualStyleBackColor = True
        '
        'optContribution
        '
        Me.optContribution.AutoSize = True
        Me.optContribution.Location = New System.Drawing.Point(219, 21)
        Me.optContribution.Name = "optContribution"
        Me.optContribution.Size = New System.Drawing.Size(81, 17)
        Me.optContribution.TabIndex = 6
        Me.optContribution.TabStop = True
        Me.optContribution.Text = "Contribution"
        Me.optContribution.UseVisualStyleBackColor = True
        '
        'optMembership
        '
        Me.optMembership.AutoSize = True
        Me.optMembership.Location = New System.Drawing.Point(65, 21)
        Me.optMembership.Name = "optMembership"
        Me.optMembership.Size = New System.Drawing.Size(82, 17)
        Me.optMembership.TabIndex = 5
        Me.optMembership.TabStop = True
        Me.optMembership.Text = "Membership"
        Me.optMembership.UseVisualStyleBackColor = True
        '
        'lblNOWFilePrompt
        '
        Me.lblNOWFilePrompt.AutoSize = True
        Me.lblNOWFilePrompt.Location = New System.Drawing.Point(116, 25)
        Me.lblNOWFilePrompt.Name = "lblNOWFilePrompt"
        Me.lblNOWFilePrompt.Size = New System.Drawing.Size(437, 13)
        Me.lblNOWFilePrompt.TabIndex = 38
        Me.lblNOWFilePrompt.Text = "(Recommended file name format <Employer Code>_<Pay Period> e.g. ABCD Week 07.csv)" & _
            ""
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(576, 45)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(27, 13)
        Me.Label4.TabIndex = 39
        Me.Label4.Text = ".csv"
        '
        'lst
        '
        Me.lst.FormattingEnabled = True
        Me.lst.Location = New System.Drawing.Point(31, 164)
        Me.lst.Name = "lst"
        Me.lst.Size = New System.Drawing.Size(205, 277)
        Me.lst.TabIndex = 40
        '
        'cmdView
        '
        Me.cmdView.Location = New System.Drawing.Point(258, 455)
        Me.cmdView.Name = "cmdView"
        Me.cmdView.Size = New System.Drawing.Size(105, 31)
        Me.cmdView.TabIndex = 41
        Me.cmdView.Text = "View Export File"
        Me.cmdView.UseVisualStyleBackColor = True
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(31, 454)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(205, 32)
        Me.ProgressBar1.TabIndex = 42
        Me.ProgressBar1.Visible = False
        '
        'chkUseStaffNo
        '
        Me.chkUseStaffNo.AutoSize = True
        Me.chkUseStaffNo.Location = New System.Drawing.Point(253, 424)
        Me.chkUseStaffNo.Name = "chkUseStaffNo"
        Me.chkUseStaffNo.Size = New System.Drawing.Size(181, 17)
        Me.chkUseStaffNo.TabIndex = 43
        Me.chkUseStaffNo.Text = "Use Staff No as Unique Identifier"
        Me.chkUseStaffNo.UseVisualStyleBackColor = True
        '
        'frmSelectPensionExport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(638, 498)
        Me.Controls.Add(Me.grpPeoplesPension)
        Me.Controls.Add(Me.chkUseStaffNo)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.cmdView)
        Me.Controls.Add(Me.lst)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblNOWFilePrompt)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.txtExportFilename)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdCreate)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmdSelectFolder)
        Me.Controls.Add(Me.txtExportFolder)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblLst)
        Me.Name = mstr_MODULE_NAME
        Me.Text = "Export Pension File"
        Me.GroupBox1.ResumeLayout(False)
        Me.fraPayPeriod.ResumeLayout(False)
        Me.fraPayFrequency.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.grpPeoplesPension.ResumeLayout(False)
        Me.grpPeoplesPension.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblLst As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtExportFolder As System.Windows.Forms.TextBox
    Friend WithEvents cmdSelectFolder As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Public WithEvents fraPayPeriod As System.Windows.Forms.GroupBox
End Class
