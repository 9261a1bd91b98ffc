<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPensionSubmission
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPensionSubmission))
        Me.pnlHeading_ph1 = New System.Windows.Forms.Panel()
        Me.lblHeading_h1 = New System.Windows.Forms.Label()
        Me.pnlHR = New System.Windows.Forms.Panel()
        Me.btnNext_event = New System.Windows.Forms.Button()
        Me.btnClose_close = New System.Windows.Forms.Button()
        Me.pnlStep3 = New System.Windows.Forms.Panel()
        Me.lblSending_hmega = New System.Windows.Forms.Label()
        Me.radFourWeekly_body = New System.Windows.Forms.RadioButton()
        Me.radTwoWeekly_body = New System.Windows.Forms.RadioButton()
        Me.radWeekly_body = New System.Windows.Forms.RadioButton()
        Me.radMonthly_body = New System.Windows.Forms.RadioButton()
        Me.lblEndPeriod_body = New System.Windows.Forms.Label()
        Me.cboEnd = New System.Windows.Forms.ComboBox()
        Me.lblPayPeriod_h2 = New System.Windows.Forms.Label()
        Me.lblPayPeriod_body = New System.Windows.Forms.Label()
        Me.cboStart = New System.Windows.Forms.ComboBox()
        Me.lblPayFrequency_h2 = New System.Windows.Forms.Label()
        Me.lstCompany = New System.Windows.Forms.ListBox()
        Me.lblCompaniesToSelect_h2 = New System.Windows.Forms.Label()
        Me.imgAnimate = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.pnlHeading_ph1.SuspendLayout()
        Me.pnlStep3.SuspendLayout()
        CType(Me.imgAnimate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlHeading_ph1
        '
        Me.pnlHeading_ph1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(41, Byte), Integer), CType(CType(143, Byte), Integer))
        Me.pnlHeading_ph1.Controls.Add(Me.lblHeading_h1)
        Me.pnlHeading_ph1.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlHeading_ph1.Location = New System.Drawing.Point(0, 0)
        Me.pnlHeading_ph1.Name = "pnlHeading_ph1"
        Me.pnlHeading_ph1.Size = New System.Drawing.Size(892, 77)
        Me.pnlHeading_ph1.TabIndex = 20
        '
        'lblHeading_h1
        '
        Me.lblHeading_h1.AutoSize = True
        Me.lblHeading_h1.Font = New System.Drawing.Font("Lucida Sans", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeading_h1.ForeColor = System.Drawing.Color.White
        Me.lblHeading_h1.Location = New System.Drawing.Point(16, 20)
        Me.lblHeading_h1.Name = "lblHeading_h1"
        Me.lblHeading_h1.Size = New System.Drawing.Size(440, 33)
        Me.lblHeading_h1.TabIndex = 2
        Me.lblHeading_h1.Text = "GenLife Electronic Submission"
        '
        'pnlHR
        '
        Me.pnlHR.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlHR.BackColor = System.Drawing.Color.Gray
        Me.pnlHR.Location = New System.Drawing.Point(1, 503)
        Me.pnlHR.Name = "pnlHR"
        Me.pnlHR.Size = New System.Drawing.Size(900, 1)
        Me.pnlHR.TabIndex = 30
        '
        'btnNext_event
        '
        Me.btnNext_event.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNext_event.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(144, Byte), Integer), CType(CType(50, Byte), Integer))
        Me.btnNext_event.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNext_event.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNext_event.ForeColor = System.Drawing.Color.White
        Me.btnNext_event.Location = New System.Drawing.Point(368, 192)
        Me.btnNext_event.Name = "btnNext_event"
        Me.btnNext_event.Size = New System.Drawing.Size(117, 44)
        Me.btnNext_event.TabIndex = 29
        Me.btnNext_event.Text = "Submit"
        Me.btnNext_event.UseVisualStyleBackColor = False
        '
        'btnClose_close
        '
        Me.btnClose_close.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose_close.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(144, Byte), Integer), CType(CType(50, Byte), Integer))
        Me.btnClose_close.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose_close.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose_close.ForeColor = System.Drawing.Color.White
        Me.btnClose_close.Location = New System.Drawing.Point(762, 514)
        Me.btnClose_close.Name = "btnClose_close"
        Me.btnClose_close.Size = New System.Drawing.Size(117, 44)
        Me.btnClose_close.TabIndex = 31
        Me.btnClose_close.Text = "Close"
        Me.btnClose_close.UseVisualStyleBackColor = False
        '
        'pnlStep3
        '
        Me.pnlStep3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlStep3.Controls.Add(Me.btnNext_event)
        Me.pnlStep3.Controls.Add(Me.lblSending_hmega)
        Me.pnlStep3.Controls.Add(Me.imgAnimate)
        Me.pnlStep3.Controls.Add(Me.radFourWeekly_body)
        Me.pnlStep3.Controls.Add(Me.radTwoWeekly_body)
        Me.pnlStep3.Controls.Add(Me.radWeekly_body)
        Me.pnlStep3.Controls.Add(Me.radMonthly_body)
        Me.pnlStep3.Controls.Add(Me.PictureBox1)
        Me.pnlStep3.Controls.Add(Me.lblEndPeriod_body)
        Me.pnlStep3.Controls.Add(Me.cboEnd)
        Me.pnlStep3.Controls.Add(Me.lblPayPeriod_h2)
        Me.pnlStep3.Controls.Add(Me.lblPayPeriod_body)
        Me.pnlStep3.Controls.Add(Me.cboStart)
        Me.pnlStep3.Controls.Add(Me.lblPayFrequency_h2)
        Me.pnlStep3.Controls.Add(Me.lstCompany)
        Me.pnlStep3.Controls.Add(Me.lblCompaniesToSelect_h2)
        Me.pnlStep3.Location = New System.Drawing.Point(12, 83)
        Me.pnlStep3.Name = "pnlStep3"
        Me.pnlStep3.Size = New System.Drawing.Size(868, 414)
        Me.pnlStep3.TabIndex = 40
        '
        'lblSending_hmega
        '
        Me.lblSending_hmega.Location = New System.Drawing.Point(349, 320)
        Me.lblSending_hmega.Name = "lblSending_hmega"
        Me.lblSending_hmega.Size = New System.Drawing.Size(485, 30)
        Me.lblSending_hmega.TabIndex = 37
        Me.lblSending_hmega.Text = "Sending Submission to GenLife..."
        Me.lblSending_hmega.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblSending_hmega.Visible = False
        '
        'radFourWeekly_body
        '
        Me.radFourWeekly_body.AutoSize = True
        Me.radFourWeekly_body.Location = New System.Drawing.Point(618, 71)
        Me.radFourWeekly_body.Name = "radFourWeekly_body"
        Me.radFourWeekly_body.Size = New System.Drawing.Size(70, 17)
        Me.radFourWeekly_body.TabIndex = 35
        Me.radFourWeekly_body.TabStop = True
        Me.radFourWeekly_body.Text = "4 Weekly"
        Me.radFourWeekly_body.UseVisualStyleBackColor = True
        '
        'radTwoWeekly_body
        '
        Me.radTwoWeekly_body.AutoSize = True
        Me.radTwoWeekly_body.Location = New System.Drawing.Point(530, 71)
        Me.radTwoWeekly_body.Name = "radTwoWeekly_body"
        Me.radTwoWeekly_body.Size = New System.Drawing.Size(70, 17)
        Me.radTwoWeekly_body.TabIndex = 34
        Me.radTwoWeekly_body.TabStop = True
        Me.radTwoWeekly_body.Text = "2 Weekly"
        Me.radTwoWeekly_body.UseVisualStyleBackColor = True
        '
        'radWeekly_body
        '
        Me.radWeekly_body.AutoSize = True
        Me.radWeekly_body.Location = New System.Drawing.Point(448, 71)
        Me.radWeekly_body.Name = "radWeekly_body"
        Me.radWeekly_body.Size = New System.Drawing.Size(61, 17)
        Me.radWeekly_body.TabIndex = 33
        Me.radWeekly_body.TabStop = True
        Me.radWeekly_body.Text = "Weekly"
        Me.radWeekly_body.UseVisualStyleBackColor = True
        '
        'radMonthly_body
        '
        Me.radMonthly_body.AutoSize = True
        Me.radMonthly_body.Location = New System.Drawing.Point(368, 71)
        Me.radMonthly_body.Name = "radMonthly_body"
        Me.radMonthly_body.Size = New System.Drawing.Size(62, 17)
        Me.radMonthly_body.TabIndex = 32
        Me.radMonthly_body.TabStop = True
        Me.radMonthly_body.Text = "Monthly"
        Me.radMonthly_body.UseVisualStyleBackColor = True
        '
        'lblEndPeriod_body
        '
        Me.lblEndPeriod_body.AutoSize = True
        Me.lblEndPeriod_body.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEndPeriod_body.Location = New System.Drawing.Point(711, 396)
        Me.lblEndPeriod_body.Name = "lblEndPeriod_body"
        Me.lblEndPeriod_body.Size = New System.Drawing.Size(102, 14)
        Me.lblEndPeriod_body.TabIndex = 25
        Me.lblEndPeriod_body.Text = "End Pay Period"
        Me.lblEndPeriod_body.Visible = False
        '
        'cboEnd
        '
        Me.cboEnd.FormattingEnabled = True
        Me.cboEnd.Location = New System.Drawing.Point(826, 393)
        Me.cboEnd.Name = "cboEnd"
        Me.cboEnd.Size = New System.Drawing.Size(39, 21)
        Me.cboEnd.TabIndex = 26
        Me.cboEnd.Visible = False
        '
        'lblPayPeriod_h2
        '
        Me.lblPayPeriod_h2.AutoSize = True
        Me.lblPayPeriod_h2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblPayPeriod_h2.Location = New System.Drawing.Point(365, 107)
        Me.lblPayPeriod_h2.Name = "lblPayPeriod_h2"
        Me.lblPayPeriod_h2.Size = New System.Drawing.Size(246, 13)
        Me.lblPayPeriod_h2.TabIndex = 24
        Me.lblPayPeriod_h2.Text = "Which period are you sending your submission for?"
        '
        'lblPayPeriod_body
        '
        Me.lblPayPeriod_body.AutoSize = True
        Me.lblPayPeriod_body.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPayPeriod_body.Location = New System.Drawing.Point(365, 143)
        Me.lblPayPeriod_body.Name = "lblPayPeriod_body"
        Me.lblPayPeriod_body.Size = New System.Drawing.Size(74, 14)
        Me.lblPayPeriod_body.TabIndex = 5
        Me.lblPayPeriod_body.Text = "Pay Period"
        '
        'cboStart
        '
        Me.cboStart.FormattingEnabled = True
        Me.cboStart.Location = New System.Drawing.Point(445, 141)
        Me.cboStart.Name = "cboStart"
        Me.cboStart.Size = New System.Drawing.Size(39, 21)
        Me.cboStart.TabIndex = 7
        '
        'lblPayFrequency_h2
        '
        Me.lblPayFrequency_h2.AutoSize = True
        Me.lblPayFrequency_h2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblPayFrequency_h2.Location = New System.Drawing.Point(365, 42)
        Me.lblPayFrequency_h2.Name = "lblPayFrequency_h2"
        Me.lblPayFrequency_h2.Size = New System.Drawing.Size(213, 13)
        Me.lblPayFrequency_h2.TabIndex = 23
        Me.lblPayFrequency_h2.Text = "What pay frequency do you wish to submit?"
        '
        'lstCompany
        '
        Me.lstCompany.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstCompany.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstCompany.FormattingEnabled = True
        Me.lstCompany.Location = New System.Drawing.Point(10, 39)
        Me.lstCompany.Name = "lstCompany"
        Me.lstCompany.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstCompany.Size = New System.Drawing.Size(336, 353)
        Me.lstCompany.TabIndex = 1
        '
        'lblCompaniesToSelect_h2
        '
        Me.lblCompaniesToSelect_h2.AutoSize = True
        Me.lblCompaniesToSelect_h2.Location = New System.Drawing.Point(8, 12)
        Me.lblCompaniesToSelect_h2.Name = "lblCompaniesToSelect_h2"
        Me.lblCompaniesToSelect_h2.Size = New System.Drawing.Size(139, 13)
        Me.lblCompaniesToSelect_h2.TabIndex = 0
        Me.lblCompaniesToSelect_h2.Text = "Select Companies to Submit"
        '
        'imgAnimate
        '
        Me.imgAnimate.Image = My.Resources.AnimatedLoadingPurple_50x50
        Me.imgAnimate.Location = New System.Drawing.Point(491, 218)
        Me.imgAnimate.Name = "imgAnimate"
        Me.imgAnimate.Size = New System.Drawing.Size(197, 99)
        Me.imgAnimate.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.imgAnimate.TabIndex = 36
        Me.imgAnimate.TabStop = False
        Me.imgAnimate.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(667, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(198, 33)
        Me.PictureBox1.TabIndex = 27
        Me.PictureBox1.TabStop = False
        '
        'frmPensionSubmission
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(892, 570)
        Me.Controls.Add(Me.btnClose_close)
        Me.Controls.Add(Me.pnlHR)
        Me.Controls.Add(Me.pnlHeading_ph1)
        Me.Controls.Add(Me.pnlStep3)
        Me.Name = "frmPensionSubmission"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "GenLife Electronic Submission"
        Me.pnlHeading_ph1.ResumeLayout(False)
        Me.pnlHeading_ph1.PerformLayout()
        Me.pnlStep3.ResumeLayout(False)
        Me.pnlStep3.PerformLayout()
        CType(Me.imgAnimate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlHeading_ph1 As System.Windows.Forms.Panel
    Friend WithEvents lblHeading_h1 As System.Windows.Forms.Label
    Friend WithEvents pnlHR As System.Windows.Forms.Panel
    Friend WithEvents btnNext_event As System.Windows.Forms.Button
    Friend WithEvents btnClose_close As System.Windows.Forms.Button
    Friend WithEvents pnlStep3 As System.Windows.Forms.Panel
    Friend WithEvents lstCompany As System.Windows.Forms.ListBox
    Friend WithEvents lblCompaniesToSelect_h2 As System.Windows.Forms.Label
    Friend WithEvents lblPayPeriod_body As System.Windows.Forms.Label
    Friend WithEvents cboStart As System.Windows.Forms.ComboBox
    Friend WithEvents lblPayFrequency_h2 As System.Windows.Forms.Label
    Friend WithEvents lblPayPeriod_h2 As System.Windows.Forms.Label
    Friend WithEvents lblEndPeriod_body As System.Windows.Forms.Label
    Friend WithEvents cboEnd As System.Windows.Forms.ComboBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents radFourWeekly_body As System.Windows.Forms.RadioButton
    Friend WithEvents radTwoWeekly_body As System.Windows.Forms.RadioButton
    Friend WithEvents radWeekly_body As System.Windows.Forms.RadioButton
    Friend WithEvents radMonthly_body As System.Windows.Forms.RadioButton
    Friend WithEvents imgAnimate As System.Windows.Forms.PictureBox
    Friend WithEvents lblSending_hmega As System.Windows.Forms.Label
End Class
