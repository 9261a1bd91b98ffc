<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConfigureEmailMessage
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
        Me.pnlHeading_ph1 = New System.Windows.Forms.Panel()
        Me.lblHeading_h1 = New System.Windows.Forms.Label()
        Me.pnlHR = New System.Windows.Forms.Panel()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnAddPlaceholder_event = New System.Windows.Forms.Button()
        Me.lstPlaceholders = New System.Windows.Forms.ListBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtMessage = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtSubject = New System.Windows.Forms.TextBox()
        Me.btnSetAllCompanies_event = New System.Windows.Forms.Button()
        Me.lblAction_h2 = New System.Windows.Forms.Label()
        Me.imgLoading = New System.Windows.Forms.PictureBox()
        Me.pnlHeading_ph1.SuspendLayout()
        CType(Me.imgLoading, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlHeading_ph1
        '
        Me.pnlHeading_ph1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(41, Byte), Integer), CType(CType(143, Byte), Integer))
        Me.pnlHeading_ph1.Controls.Add(Me.lblHeading_h1)
        Me.pnlHeading_ph1.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlHeading_ph1.Location = New System.Drawing.Point(0, 0)
        Me.pnlHeading_ph1.Name = "pnlHeading_ph1"
        Me.pnlHeading_ph1.Size = New System.Drawing.Size(847, 77)
        Me.pnlHeading_ph1.TabIndex = 20
        '
        'lblHeading_h1
        '
        Me.lblHeading_h1.AutoSize = True
        Me.lblHeading_h1.Font = New System.Drawing.Font("Lucida Sans", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeading_h1.ForeColor = System.Drawing.Color.White
        Me.lblHeading_h1.Location = New System.Drawing.Point(12, 18)
        Me.lblHeading_h1.Name = "lblHeading_h1"
        Me.lblHeading_h1.Size = New System.Drawing.Size(371, 33)
        Me.lblHeading_h1.TabIndex = 2
        Me.lblHeading_h1.Text = "Configure Email Message"
        '
        'pnlHR
        '
        Me.pnlHR.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlHR.BackColor = System.Drawing.Color.Gray
        Me.pnlHR.Location = New System.Drawing.Point(1, 553)
        Me.pnlHR.Name = "pnlHR"
        Me.pnlHR.Size = New System.Drawing.Size(855, 1)
        Me.pnlHR.TabIndex = 30
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(144, Byte), Integer), CType(CType(50, Byte), Integer))
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.ForeColor = System.Drawing.Color.White
        Me.btnClose.Location = New System.Drawing.Point(707, 564)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(117, 44)
        Me.btnClose.TabIndex = 28
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'btnAddPlaceholder_event
        '
        Me.btnAddPlaceholder_event.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAddPlaceholder_event.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(144, Byte), Integer), CType(CType(50, Byte), Integer))
        Me.btnAddPlaceholder_event.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAddPlaceholder_event.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddPlaceholder_event.ForeColor = System.Drawing.Color.White
        Me.btnAddPlaceholder_event.Location = New System.Drawing.Point(656, 507)
        Me.btnAddPlaceholder_event.Name = "btnAddPlaceholder_event"
        Me.btnAddPlaceholder_event.Size = New System.Drawing.Size(168, 27)
        Me.btnAddPlaceholder_event.TabIndex = 37
        Me.btnAddPlaceholder_event.Text = "Add Placeholder"
        Me.btnAddPlaceholder_event.UseVisualStyleBackColor = False
        '
        'lstPlaceholders
        '
        Me.lstPlaceholders.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstPlaceholders.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstPlaceholders.ForeColor = System.Drawing.Color.Black
        Me.lstPlaceholders.FormattingEnabled = True
        Me.lstPlaceholders.Items.AddRange(New Object() {"[@Title]", "[@Forenames]", "[@Surname]", "[@UserDisplayName]", "[@ReportName]", "[@CompanyName]", "[@PayPeriodDescription]", "[@TaxYear]"})
        Me.lstPlaceholders.Location = New System.Drawing.Point(656, 175)
        Me.lstPlaceholders.Name = "lstPlaceholders"
        Me.lstPlaceholders.Size = New System.Drawing.Size(168, 327)
        Me.lstPlaceholders.TabIndex = 36
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(23, 149)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 18)
        Me.Label2.TabIndex = 33
        Me.Label2.Text = "Message:"
        '
        'txtMessage
        '
        Me.txtMessage.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMessage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMessage.ForeColor = System.Drawing.Color.Black
        Me.txtMessage.Location = New System.Drawing.Point(26, 175)
        Me.txtMessage.Multiline = True
        Me.txtMessage.Name = "txtMessage"
        Me.txtMessage.Size = New System.Drawing.Size(605, 359)
        Me.txtMessage.TabIndex = 35
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(23, 90)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(71, 18)
        Me.Label1.TabIndex = 32
        Me.Label1.Text = "Subject:"
        '
        'txtSubject
        '
        Me.txtSubject.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSubject.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSubject.ForeColor = System.Drawing.Color.Black
        Me.txtSubject.Location = New System.Drawing.Point(26, 116)
        Me.txtSubject.Name = "txtSubject"
        Me.txtSubject.Size = New System.Drawing.Size(798, 20)
        Me.txtSubject.TabIndex = 34
        '
        'btnSetAllCompanies_event
        '
        Me.btnSetAllCompanies_event.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSetAllCompanies_event.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(144, Byte), Integer), CType(CType(50, Byte), Integer))
        Me.btnSetAllCompanies_event.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSetAllCompanies_event.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSetAllCompanies_event.ForeColor = System.Drawing.Color.White
        Me.btnSetAllCompanies_event.Location = New System.Drawing.Point(529, 564)
        Me.btnSetAllCompanies_event.Name = "btnSetAllCompanies_event"
        Me.btnSetAllCompanies_event.Size = New System.Drawing.Size(172, 44)
        Me.btnSetAllCompanies_event.TabIndex = 38
        Me.btnSetAllCompanies_event.Text = "Set All Companies"
        Me.btnSetAllCompanies_event.UseVisualStyleBackColor = False
        '
        'lblAction_h2
        '
        Me.lblAction_h2.AutoSize = True
        Me.lblAction_h2.Location = New System.Drawing.Point(501, 571)
        Me.lblAction_h2.Name = "lblAction_h2"
        Me.lblAction_h2.Size = New System.Drawing.Size(114, 13)
        Me.lblAction_h2.TabIndex = 40
        Me.lblAction_h2.Text = "Updating Companies..."
        Me.lblAction_h2.Visible = False
        '
        'imgLoading
        '
        Me.imgLoading.Image = My.Resources.Resources.AnimatedLoadingPurple_30x30
        Me.imgLoading.Location = New System.Drawing.Point(458, 568)
        Me.imgLoading.Name = "imgLoading"
        Me.imgLoading.Size = New System.Drawing.Size(37, 31)
        Me.imgLoading.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.imgLoading.TabIndex = 39
        Me.imgLoading.TabStop = False
        Me.imgLoading.Visible = False
        '
        'frmConfigureEmailMessage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(847, 620)
        Me.Controls.Add(Me.lblAction_h2)
        Me.Controls.Add(Me.imgLoading)
        Me.Controls.Add(Me.btnSetAllCompanies_event)
        Me.Controls.Add(Me.btnAddPlaceholder_event)
        Me.Controls.Add(Me.lstPlaceholders)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtMessage)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtSubject)
        Me.Controls.Add(Me.pnlHR)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.pnlHeading_ph1)
        Me.MinimumSize = New System.Drawing.Size(775, 628)
        Me.Name = "frmConfigureEmailMessage"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Configure Email Message"
        Me.pnlHeading_ph1.ResumeLayout(False)
        Me.pnlHeading_ph1.PerformLayout()
        CType(Me.imgLoading, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlHeading_ph1 As System.Windows.Forms.Panel
    Friend WithEvents lblHeading_h1 As System.Windows.Forms.Label
    Friend WithEvents pnlHR As System.Windows.Forms.Panel
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnAddPlaceholder_event As System.Windows.Forms.Button
    Friend WithEvents lstPlaceholders As System.Windows.Forms.ListBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtMessage As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtSubject As System.Windows.Forms.TextBox
    Friend WithEvents btnSetAllCompanies_event As System.Windows.Forms.Button
    Friend WithEvents imgLoading As System.Windows.Forms.PictureBox
    Friend WithEvents lblAction_h2 As System.Windows.Forms.Label
End Class
