<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFPSSelection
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
        Me.cmdSchedule = New System.Windows.Forms.Button
        Me.cmsSubmit = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.lblSelect = New System.Windows.Forms.Label
        Me.fraTesting = New System.Windows.Forms.GroupBox
        Me.cmdVSIPS = New System.Windows.Forms.Button
        Me.mecTimeStamp = New System.Windows.Forms.MaskedTextBox
        Me.lblTimeStamp = New System.Windows.Forms.Label
        Me.chkTestInLive = New System.Windows.Forms.CheckBox
        Me.cmdTPVS = New System.Windows.Forms.Button
        Me.fraNotOnboarded = New System.Windows.Forms.GroupBox
        Me.txtNotOnboarded = New System.Windows.Forms.TextBox
        Me.fraPayPeriod.SuspendLayout()
        Me.fraPayFrequency.SuspendLayout()
        Me.fraTesting.SuspendLayout()
        Me.fraNotOnboarded.SuspendLayout()
        Me.SuspendLayout()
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
        Me.fraPayPeriod.Location = New System.Drawing.Point(195, 64)
        Me.fraPayPeriod.Name = "fraPayPeriod"
        Me.fraPayPeriod.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPayPeriod.Size = New System.Drawing.Size(127, 105)
        Me.fraPayPeriod.TabIndex = 29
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
        Me.cboStart.Location = New System.Drawing.Point(74, 24)
        Me.cboStart.Name = "cboStart"
        Me.cboStart.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboStart.Size = New System.Drawing.Size(41, 22)
        Me.cboStart.TabIndex = 29
        '
        'cboEnd
        '
        Me.cboEnd.BackColor = System.Drawing.SystemColors.Window
        Me.cboEnd.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboEnd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEnd.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboEnd.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboEnd.Location = New System.Drawing.Point(74, 59)
        Me.cboEnd.Name = "cboEnd"
        Me.cboEnd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboEnd.Size = New System.Drawing.Size(42, 22)
        Me.cboEnd.TabIndex = 28
        '
        'lblPayPeriod
        '
        Me.lblPayPeriod.BackColor = System.Drawing.Color.Transparent
        Me.lblPayPeriod.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPayPeriod.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPayPeriod.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPayPeriod.Location = New System.Drawing.Point(8, 24)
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
        Me.lblTaxPeriodEnd.Location = New System.Drawing.Point(8, 59)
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
        Me.fraPayFrequency.Location = New System.Drawing.Point(75, 64)
        Me.fraPayFrequency.Name = "fraPayFrequency"
        Me.fraPayFrequency.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPayFrequency.Size = New System.Drawing.Size(105, 105)
        Me.fraPayFrequency.TabIndex = 28
        Me.fraPayFrequency.TabStop = False
        Me.fraPayFrequency.Text = "Pay Frequency"
        '
        'optWeekly
        '
        Me.optWeekly.BackColor = System.Drawing.SystemColors.Control
        Me.optWeekly.Cursor = System.Windows.Forms.Cursors.Default
        Me.optWeekly.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optWeekly.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optWeekly.Location = New System.Drawing.Point(8, 17)
        Me.optWeekly.Name = "optWeekly"
        Me.optWeekly.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optWeekly.Size = New System.Drawing.Size(87, 17)
        Me.optWeekly.TabIndex = 8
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
        Me.opt2Weekly.Location = New System.Drawing.Point(8, 39)
        Me.opt2Weekly.Name = "opt2Weekly"
        Me.opt2Weekly.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.opt2Weekly.Size = New System.Drawing.Size(87, 17)
        Me.opt2Weekly.TabIndex = 9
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
        Me.opt4Weekly.Location = New System.Drawing.Point(8, 61)
        Me.opt4Weekly.Name = "opt4Weekly"
        Me.opt4Weekly.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.opt4Weekly.Size = New System.Drawing.Size(87, 17)
        Me.opt4Weekly.TabIndex = 10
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
        Me.optMonthly.Location = New System.Drawing.Point(8, 83)
        Me.optMonthly.Name = "optMonthly"
        Me.optMonthly.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optMonthly.Size = New System.Drawing.Size(87, 17)
        Me.optMonthly.TabIndex = 7
        Me.optMonthly.TabStop = True
        Me.optMonthly.Text = "Monthly"
        Me.optMonthly.UseVisualStyleBackColor = False
        '
        'cmdSchedule
        '
        Me.cmdSchedule.Location = New System.Drawing.Point(77, 266)
        Me.cmdSchedule.Name = "cmdSchedule"
        Me.cmdSchedule.Size = New System.Drawing.Size(76, 29)
        Me.cmdSchedule.TabIndex = 30
        Me.cmdSchedule.Text = "&Build XML"
        Me.cmdSchedule.UseVisualStyleBackColor = True
        '
        'cmsSubmit
        '
        Me.cmsSubmit.Location = New System.Drawing.Point(159, 266)
        Me.cmsSubmit.Name = "cmsSubmit"
        Me.cmsSubmit.Size = New System.Drawing.Size(76, 29)
        Me.cmsSubmit.TabIndex = 31
        Me.cmsSubmit.Text = "&Submit"
        Me.cmsSubmit.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(241, 266)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(76, 29)
        Me.cmdCancel.TabIndex = 32
        Me.cmdCancel.Text = "&Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'lblSelect
        '
        Me.lblSelect.AutoSize = True
        Me.lblSelect.Location = New System.Drawing.Point(71, 27)
        Me.lblSelect.Name = "lblSelect"
        Me.lblSelect.Size = New System.Drawing.Size(236, 13)
        Me.lblSelect.TabIndex = 36
        Me.lblSelect.Text = "Select pay frequency and pay period(s) to submit"
        '
        'fraTesting
        '
        Me.fraTesting.Controls.Add(Me.cmdVSIPS)
        Me.fraTesting.Controls.Add(Me.mecTimeStamp)
        Me.fraTesting.Controls.Add(Me.lblTimeStamp)
        Me.fraTesting.Controls.Add(Me.chkTestInLive)
        Me.fraTesting.Controls.Add(Me.cmdTPVS)
        Me.fraTesting.Location = New System.Drawing.Point(71, 175)
        Me.fraTesting.Name = "fraTesting"
        Me.fraTesting.Size = New System.Drawing.Size(251, 85)
        Me.fraTesting.TabIndex = 45
        Me.fraTesting.TabStop = False
        '
        'cmdVSIPS
        '
        Me.cmdVSIPS.Location = New System.Drawing.Point(6, 15)
        Me.cmdVSIPS.Name = "cmdVSIPS"
        Me.cmdVSIPS.Size = New System.Drawing.Size(76, 29)
        Me.cmdVSIPS.TabIndex = 50
        Me.cmdVSIPS.Text = "VSIPS"
        Me.cmdVSIPS.UseVisualStyleBackColor = True
        '
        'mecTimeStamp
        '
        Me.mecTimeStamp.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mecTimeStamp.Location = New System.Drawing.Point(86, 51)
        Me.mecTimeStamp.Mask = "##/##/####"
        Me.mecTimeStamp.Name = "mecTimeStamp"
        Me.mecTimeStamp.Size = New System.Drawing.Size(76, 20)
        Me.mecTimeStamp.TabIndex = 49
        Me.mecTimeStamp.Tag = ""
        '
        'lblTimeStamp
        '
        Me.lblTimeStamp.BackColor = System.Drawing.SystemColors.Control
        Me.lblTimeStamp.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTimeStamp.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTimeStamp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTimeStamp.Location = New System.Drawing.Point(15, 54)
        Me.lblTimeStamp.Name = "lblTimeStamp"
        Me.lblTimeStamp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTimeStamp.Size = New System.Drawing.Size(65, 17)
        Me.lblTimeStamp.TabIndex = 48
        Me.lblTimeStamp.Text = "Time Stamp"
        '
        'chkTestInLive
        '
        Me.chkTestInLive.AutoSize = True
        Me.chkTestInLive.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.chkTestInLive.Location = New System.Drawing.Point(176, 22)
        Me.chkTestInLive.Name = "chkTestInLive"
        Me.chkTestInLive.Size = New System.Drawing.Size(67, 31)
        Me.chkTestInLive.TabIndex = 47
        Me.chkTestInLive.Text = "Test In Live"
        Me.chkTestInLive.UseVisualStyleBackColor = True
        '
        'cmdTPVS
        '
        Me.cmdTPVS.Location = New System.Drawing.Point(94, 16)
        Me.cmdTPVS.Name = "cmdTPVS"
        Me.cmdTPVS.Size = New System.Drawing.Size(76, 29)
        Me.cmdTPVS.TabIndex = 46
        Me.cmdTPVS.Text = "TPVS"
        Me.cmdTPVS.UseVisualStyleBackColor = True
        '
        'fraNotOnboarded
        '
        Me.fraNotOnboarded.Controls.Add(Me.txtNotOnboarded)
        Me.fraNotOnboarded.Location = New System.Drawing.Point(71, 64)
        Me.fraNotOnboarded.Name = "fraNotOnboarded"
        Me.fraNotOnboarded.Size = New System.Drawing.Size(251, 105)
        Me.fraNotOnboarded.TabIndex = 46
        Me.fraNotOnboarded.TabStop = False
        '
        'txtNotOnboarded
        '
        Me.txtNotOnboarded.BackColor = System.Drawing.SystemColors.MenuBar
        Me.txtNotOnboarded.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNotOnboarded.Location = New System.Drawing.Point(13, 24)
        Me.txtNotOnboarded.Multiline = True
        Me.txtNotOnboarded.Name = "txtNotOnboarded"
        Me.txtNotOnboarded.ReadOnly = True
        Me.txtNotOnboarded.Size = New System.Drawing.Size(230, 61)
        Me.txtNotOnboarded.TabIndex = 0
        Me.txtNotOnboarded.Text = "This Company has not been onboarded. All employees will be submitted for the late" & _
            "st closed pay period."
        '
        'frmFPSSelection
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(394, 323)
        Me.Controls.Add(Me.fraTesting)
        Me.Controls.Add(Me.lblSelect)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmsSubmit)
        Me.Controls.Add(Me.cmdSchedule)
        Me.Controls.Add(Me.fraPayPeriod)
        Me.Controls.Add(Me.fraPayFrequency)
        Me.Controls.Add(Me.fraNotOnboarded)
        Me.KeyPreview = True
        Me.Name = "frmFPSSelection"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Selection Criteria For Full Payment Submission"
        Me.fraPayPeriod.ResumeLayout(False)
        Me.fraPayFrequency.ResumeLayout(False)
        Me.fraTesting.ResumeLayout(False)
        Me.fraTesting.PerformLayout()
        Me.fraNotOnboarded.ResumeLayout(False)
        Me.fraNotOnboarded.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents fraPayPeriod As System.Windows.Forms.GroupBox
    Public WithEvents cboStart As System.Windows.Forms.ComboBox
    Public WithEvents cboEnd As System.Windows.Forms.ComboBox
    Public WithEvents lblPayPeriod As System.Windows.Forms.Label
    Public WithEvents lblTaxPeriodEnd As System.Windows.Forms.Label
    Public WithEvents fraPayFrequency As System.Windows.Forms.GroupBox
    Public WithEvents optWeekly As System.Windows.Forms.RadioButton
    Public WithEvents opt2Weekly As System.Windows.Forms.RadioButton
    Public WithEvents opt4Weekly As System.Windows.Forms.RadioButton
    Public WithEvents optMonthly As System.Windows.Forms.RadioButton
    Friend WithEvents cmdSchedule As System.Windows.Forms.Button
    Friend WithEvents cmsSubmit As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents lblSelect As System.Windows.Forms.Label
    Friend WithEvents fraTesting As System.Windows.Forms.GroupBox
    Public WithEvents mecTimeStamp As System.Windows.Forms.MaskedTextBox
    Public WithEvents lblTimeStamp As System.Windows.Forms.Label
    Friend WithEvents chkTestInLive As System.Windows.Forms.CheckBox
    Friend WithEvents cmdTPVS As System.Windows.Forms.Button
    Friend WithEvents cmdVSIPS As System.Windows.Forms.Button
    Friend WithEvents fraNotOnboarded As System.Windows.Forms.GroupBox
    Friend WithEvents txtNotOnboarded As System.Windows.Forms.TextBox
End Class
