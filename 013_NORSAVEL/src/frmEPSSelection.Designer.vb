<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEPSSelection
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
        Me.mecTimeStamp = New System.Windows.Forms.MaskedTextBox()
        Me.lblTimeStamp = New System.Windows.Forms.Label()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmsSubmit = New System.Windows.Forms.Button()
        Me.cmdSchedule = New System.Windows.Forms.Button()
        Me.fraPayPeriod = New System.Windows.Forms.GroupBox()
        Me.cmdPeriodOfInactivity = New System.Windows.Forms.Button()
        Me.cboPeriod = New System.Windows.Forms.ComboBox()
        Me.lblPayPeriod = New System.Windows.Forms.Label()
        Me.cmdTPVS = New System.Windows.Forms.Button()
        Me.chkTestInLive = New System.Windows.Forms.CheckBox()
        Me.cmdVSIPS = New System.Windows.Forms.Button()
        Me.pnlTesting = New System.Windows.Forms.Panel()
        Me.fraPayPeriod.SuspendLayout()
        Me.pnlTesting.SuspendLayout()
        Me.SuspendLayout()
        '
        'mecTimeStamp
        '
        Me.mecTimeStamp.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mecTimeStamp.Location = New System.Drawing.Point(76, 49)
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
        Me.lblTimeStamp.Location = New System.Drawing.Point(5, 52)
        Me.lblTimeStamp.Name = "lblTimeStamp"
        Me.lblTimeStamp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTimeStamp.Size = New System.Drawing.Size(65, 17)
        Me.lblTimeStamp.TabIndex = 48
        Me.lblTimeStamp.Text = "Time Stamp"
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(226, 229)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(76, 29)
        Me.cmdCancel.TabIndex = 48
        Me.cmdCancel.Text = "&Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmsSubmit
        '
        Me.cmsSubmit.Location = New System.Drawing.Point(144, 229)
        Me.cmsSubmit.Name = "cmsSubmit"
        Me.cmsSubmit.Size = New System.Drawing.Size(76, 29)
        Me.cmsSubmit.TabIndex = 47
        Me.cmsSubmit.Text = "&Submit"
        Me.cmsSubmit.UseVisualStyleBackColor = True
        '
        'cmdSchedule
        '
        Me.cmdSchedule.Location = New System.Drawing.Point(62, 229)
        Me.cmdSchedule.Name = "cmdSchedule"
        Me.cmdSchedule.Size = New System.Drawing.Size(76, 29)
        Me.cmdSchedule.TabIndex = 46
        Me.cmdSchedule.Text = "&Build XML"
        Me.cmdSchedule.UseVisualStyleBackColor = True
        '
        'fraPayPeriod
        '
        Me.fraPayPeriod.BackColor = System.Drawing.SystemColors.Control
        Me.fraPayPeriod.Controls.Add(Me.cmdPeriodOfInactivity)
        Me.fraPayPeriod.Controls.Add(Me.cboPeriod)
        Me.fraPayPeriod.Controls.Add(Me.lblPayPeriod)
        Me.fraPayPeriod.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraPayPeriod.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraPayPeriod.Location = New System.Drawing.Point(56, 12)
        Me.fraPayPeriod.Name = "fraPayPeriod"
        Me.fraPayPeriod.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPayPeriod.Size = New System.Drawing.Size(251, 112)
        Me.fraPayPeriod.TabIndex = 50
        Me.fraPayPeriod.TabStop = False
        Me.fraPayPeriod.Text = "Select Pay Period or Period of inactivity"
        '
        'cmdPeriodOfInactivity
        '
        Me.cmdPeriodOfInactivity.Location = New System.Drawing.Point(62, 74)
        Me.cmdPeriodOfInactivity.Name = "cmdPeriodOfInactivity"
        Me.cmdPeriodOfInactivity.Size = New System.Drawing.Size(147, 23)
        Me.cmdPeriodOfInactivity.TabIndex = 32
        Me.cmdPeriodOfInactivity.Text = "Period of inactivity..."
        Me.cmdPeriodOfInactivity.UseVisualStyleBackColor = True
        '
        'cboPeriod
        '
        Me.cboPeriod.BackColor = System.Drawing.SystemColors.Window
        Me.cboPeriod.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboPeriod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPeriod.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPeriod.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboPeriod.Location = New System.Drawing.Point(168, 24)
        Me.cboPeriod.Name = "cboPeriod"
        Me.cboPeriod.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboPeriod.Size = New System.Drawing.Size(41, 22)
        Me.cboPeriod.TabIndex = 29
        '
        'lblPayPeriod
        '
        Me.lblPayPeriod.BackColor = System.Drawing.Color.Transparent
        Me.lblPayPeriod.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPayPeriod.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPayPeriod.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPayPeriod.Location = New System.Drawing.Point(59, 24)
        Me.lblPayPeriod.Name = "lblPayPeriod"
        Me.lblPayPeriod.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPayPeriod.Size = New System.Drawing.Size(103, 32)
        Me.lblPayPeriod.TabIndex = 31
        Me.lblPayPeriod.Text = "Select Pay Period"
        '
        'cmdTPVS
        '
        Me.cmdTPVS.Location = New System.Drawing.Point(94, 14)
        Me.cmdTPVS.Name = "cmdTPVS"
        Me.cmdTPVS.Size = New System.Drawing.Size(76, 29)
        Me.cmdTPVS.TabIndex = 46
        Me.cmdTPVS.Text = "TPVS"
        Me.cmdTPVS.UseVisualStyleBackColor = True
        '
        'chkTestInLive
        '
        Me.chkTestInLive.AutoSize = True
        Me.chkTestInLive.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.chkTestInLive.Location = New System.Drawing.Point(176, 13)
        Me.chkTestInLive.Name = "chkTestInLive"
        Me.chkTestInLive.Size = New System.Drawing.Size(67, 31)
        Me.chkTestInLive.TabIndex = 47
        Me.chkTestInLive.Text = "Test In Live"
        Me.chkTestInLive.UseVisualStyleBackColor = True
        '
        'cmdVSIPS
        '
        Me.cmdVSIPS.Location = New System.Drawing.Point(6, 13)
        Me.cmdVSIPS.Name = "cmdVSIPS"
        Me.cmdVSIPS.Size = New System.Drawing.Size(76, 29)
        Me.cmdVSIPS.TabIndex = 50
        Me.cmdVSIPS.Text = "VSIPS"
        Me.cmdVSIPS.UseVisualStyleBackColor = True
        '
        'pnlTesting
        '
        Me.pnlTesting.Controls.Add(Me.chkTestInLive)
        Me.pnlTesting.Controls.Add(Me.cmdVSIPS)
        Me.pnlTesting.Controls.Add(Me.lblTimeStamp)
        Me.pnlTesting.Controls.Add(Me.mecTimeStamp)
        Me.pnlTesting.Controls.Add(Me.cmdTPVS)
        Me.pnlTesting.Location = New System.Drawing.Point(56, 130)
        Me.pnlTesting.Name = "pnlTesting"
        Me.pnlTesting.Size = New System.Drawing.Size(246, 81)
        Me.pnlTesting.TabIndex = 51
        '
        'frmEPSSelection
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(357, 270)
        Me.Controls.Add(Me.pnlTesting)
        Me.Controls.Add(Me.fraPayPeriod)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmsSubmit)
        Me.Controls.Add(Me.cmdSchedule)
        Me.KeyPreview = True
        Me.Name = "frmEPSSelection"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Employer Payment Summary  Selection"
        Me.fraPayPeriod.ResumeLayout(False)
        Me.pnlTesting.ResumeLayout(False)
        Me.pnlTesting.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents mecTimeStamp As System.Windows.Forms.MaskedTextBox
    Public WithEvents lblTimeStamp As System.Windows.Forms.Label
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmsSubmit As System.Windows.Forms.Button
    Friend WithEvents cmdSchedule As System.Windows.Forms.Button
    Public WithEvents fraPayPeriod As System.Windows.Forms.GroupBox
    Public WithEvents cboPeriod As System.Windows.Forms.ComboBox
    Public WithEvents lblPayPeriod As System.Windows.Forms.Label
    Friend WithEvents cmdPeriodOfInactivity As System.Windows.Forms.Button
    Friend WithEvents cmdTPVS As System.Windows.Forms.Button
    Friend WithEvents chkTestInLive As System.Windows.Forms.CheckBox
    Friend WithEvents cmdVSIPS As System.Windows.Forms.Button
    Friend WithEvents pnlTesting As System.Windows.Forms.Panel
End Class
