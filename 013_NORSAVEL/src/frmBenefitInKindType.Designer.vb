<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBenefitInKindType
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
        Me.lblNotificationDescription = New System.Windows.Forms.Label()
        Me.lblFirstElement = New System.Windows.Forms.Label()
        Me.pnlNotification = New System.Windows.Forms.Panel()
        Me.lnkNotificationClose = New System.Windows.Forms.LinkLabel()
        Me.lnkNotificationDetails = New System.Windows.Forms.LinkLabel()
        Me.txtValue2 = New System.Windows.Forms.TextBox()
        Me.txtValue1 = New System.Windows.Forms.TextBox()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.cboBenefitInKindType = New System.Windows.Forms.ComboBox()
        Me.lblValue1 = New System.Windows.Forms.Label()
        Me.lblBenefitInKindType = New System.Windows.Forms.Label()
        Me.lblHeaderTitle = New System.Windows.Forms.Label()
        Me.pnlHR = New System.Windows.Forms.Panel()
        Me.pnlFooter = New System.Windows.Forms.Panel()
        Me.btnNext = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.chkStopPayrollingBenefit = New System.Windows.Forms.CheckBox()
        Me.txtDescription = New System.Windows.Forms.TextBox()
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.lblValue2 = New System.Windows.Forms.Label()
        Me.pnlHeader = New System.Windows.Forms.Panel()
        Me.lblStopPayrollingBenefit = New System.Windows.Forms.Label()
        Me.pnlNotification.SuspendLayout()
        Me.pnlFooter.SuspendLayout()
        Me.pnlMain.SuspendLayout()
        Me.pnlHeader.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblNotificationDescription
        '
        Me.lblNotificationDescription.AutoSize = True
        Me.lblNotificationDescription.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lblNotificationDescription.ForeColor = System.Drawing.Color.White
        Me.lblNotificationDescription.Location = New System.Drawing.Point(44, 12)
        Me.lblNotificationDescription.Name = "lblNotificationDescription"
        Me.lblNotificationDescription.Size = New System.Drawing.Size(190, 20)
        Me.lblNotificationDescription.TabIndex = 1
        Me.lblNotificationDescription.Tag = "nostyle"
        Me.lblNotificationDescription.Text = "lblNotificationDescription"
        '
        'lblFirstElement
        '
        Me.lblFirstElement.AutoSize = True
        Me.lblFirstElement.Location = New System.Drawing.Point(0, 0)
        Me.lblFirstElement.Name = "lblFirstElement"
        Me.lblFirstElement.Size = New System.Drawing.Size(0, 13)
        Me.lblFirstElement.TabIndex = 129
        '
        'pnlNotification
        '
        Me.pnlNotification.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlNotification.BackColor = System.Drawing.Color.DodgerBlue
        Me.pnlNotification.Controls.Add(Me.lnkNotificationClose)
        Me.pnlNotification.Controls.Add(Me.lnkNotificationDetails)
        Me.pnlNotification.Controls.Add(Me.lblNotificationDescription)
        Me.pnlNotification.Location = New System.Drawing.Point(-31, 0)
        Me.pnlNotification.Name = "pnlNotification"
        Me.pnlNotification.Size = New System.Drawing.Size(849, 42)
        Me.pnlNotification.TabIndex = 128
        '
        'lnkNotificationClose
        '
        Me.lnkNotificationClose.ActiveLinkColor = System.Drawing.Color.White
        Me.lnkNotificationClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnkNotificationClose.AutoSize = True
        Me.lnkNotificationClose.DisabledLinkColor = System.Drawing.Color.White
        Me.lnkNotificationClose.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lnkNotificationClose.ForeColor = System.Drawing.Color.White
        Me.lnkNotificationClose.LinkColor = System.Drawing.Color.White
        Me.lnkNotificationClose.Location = New System.Drawing.Point(791, 12)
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
        Me.lnkNotificationDetails.Location = New System.Drawing.Point(235, 12)
        Me.lnkNotificationDetails.Name = "lnkNotificationDetails"
        Me.lnkNotificationDetails.Size = New System.Drawing.Size(89, 20)
        Me.lnkNotificationDetails.TabIndex = 2
        Me.lnkNotificationDetails.TabStop = True
        Me.lnkNotificationDetails.Text = "View Errors"
        '
        'txtValue2
        '
        Me.txtValue2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.txtValue2.Location = New System.Drawing.Point(243, 158)
        Me.txtValue2.Name = "txtValue2"
        Me.txtValue2.Size = New System.Drawing.Size(206, 23)
        Me.txtValue2.TabIndex = 3
        Me.txtValue2.Tag = "!_decimal"
        '
        'txtValue1
        '
        Me.txtValue1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.txtValue1.Location = New System.Drawing.Point(243, 119)
        Me.txtValue1.Name = "txtValue1"
        Me.txtValue1.Size = New System.Drawing.Size(206, 23)
        Me.txtValue1.TabIndex = 2
        Me.txtValue1.Tag = "!_decimal"
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnSave.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSave.FlatAppearance.BorderSize = 0
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnSave.ForeColor = System.Drawing.Color.White
        Me.btnSave.Location = New System.Drawing.Point(484, 18)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(158, 42)
        Me.btnSave.TabIndex = 4
        Me.btnSave.Tag = "MainAction"
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'cboBenefitInKindType
        '
        Me.cboBenefitInKindType.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cboBenefitInKindType.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cboBenefitInKindType.FormattingEnabled = True
        Me.cboBenefitInKindType.Location = New System.Drawing.Point(243, 42)
        Me.cboBenefitInKindType.MinimumSize = New System.Drawing.Size(50, 0)
        Me.cboBenefitInKindType.Name = "cboBenefitInKindType"
        Me.cboBenefitInKindType.Size = New System.Drawing.Size(423, 23)
        Me.cboBenefitInKindType.TabIndex = 0
        '
        'lblValue1
        '
        Me.lblValue1.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.lblValue1.Location = New System.Drawing.Point(12, 122)
        Me.lblValue1.Name = "lblValue1"
        Me.lblValue1.Size = New System.Drawing.Size(220, 20)
        Me.lblValue1.TabIndex = 88
        Me.lblValue1.Tag = "controltitle"
        Me.lblValue1.Text = "Value1:"
        Me.lblValue1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblBenefitInKindType
        '
        Me.lblBenefitInKindType.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.lblBenefitInKindType.Location = New System.Drawing.Point(16, 45)
        Me.lblBenefitInKindType.Name = "lblBenefitInKindType"
        Me.lblBenefitInKindType.Size = New System.Drawing.Size(216, 20)
        Me.lblBenefitInKindType.TabIndex = 87
        Me.lblBenefitInKindType.Tag = "controltitle"
        Me.lblBenefitInKindType.Text = "Type:"
        Me.lblBenefitInKindType.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblHeaderTitle
        '
        Me.lblHeaderTitle.AutoSize = True
        Me.lblHeaderTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblHeaderTitle.Font = New System.Drawing.Font("Segoe UI", 19.0!)
        Me.lblHeaderTitle.ForeColor = System.Drawing.Color.White
        Me.lblHeaderTitle.Location = New System.Drawing.Point(11, 16)
        Me.lblHeaderTitle.Name = "lblHeaderTitle"
        Me.lblHeaderTitle.Size = New System.Drawing.Size(183, 36)
        Me.lblHeaderTitle.TabIndex = 25
        Me.lblHeaderTitle.Tag = "headertitle"
        Me.lblHeaderTitle.Text = "Benefit In Kind"
        '
        'pnlHR
        '
        Me.pnlHR.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlHR.BackColor = System.Drawing.Color.LightGray
        Me.pnlHR.Location = New System.Drawing.Point(-11, 2)
        Me.pnlHR.Name = "pnlHR"
        Me.pnlHR.Size = New System.Drawing.Size(850, 1)
        Me.pnlHR.TabIndex = 13
        Me.pnlHR.Tag = "horizontalrule"
        '
        'pnlFooter
        '
        Me.pnlFooter.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlFooter.Controls.Add(Me.btnNext)
        Me.pnlFooter.Controls.Add(Me.btnSave)
        Me.pnlFooter.Controls.Add(Me.pnlHR)
        Me.pnlFooter.Controls.Add(Me.btnClose)
        Me.pnlFooter.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlFooter.Location = New System.Drawing.Point(0, 310)
        Me.pnlFooter.Name = "pnlFooter"
        Me.pnlFooter.Size = New System.Drawing.Size(818, 80)
        Me.pnlFooter.TabIndex = 106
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
        Me.btnNext.Location = New System.Drawing.Point(320, 18)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(158, 42)
        Me.btnNext.TabIndex = 51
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
        Me.btnClose.Location = New System.Drawing.Point(648, 18)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(158, 42)
        Me.btnClose.TabIndex = 50
        Me.btnClose.Tag = "CancelAction"
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'pnlMain
        '
        Me.pnlMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlMain.BackColor = System.Drawing.Color.White
        Me.pnlMain.Controls.Add(Me.lblStopPayrollingBenefit)
        Me.pnlMain.Controls.Add(Me.chkStopPayrollingBenefit)
        Me.pnlMain.Controls.Add(Me.txtDescription)
        Me.pnlMain.Controls.Add(Me.lblDescription)
        Me.pnlMain.Controls.Add(Me.lblFirstElement)
        Me.pnlMain.Controls.Add(Me.pnlNotification)
        Me.pnlMain.Controls.Add(Me.txtValue2)
        Me.pnlMain.Controls.Add(Me.txtValue1)
        Me.pnlMain.Controls.Add(Me.cboBenefitInKindType)
        Me.pnlMain.Controls.Add(Me.lblValue1)
        Me.pnlMain.Controls.Add(Me.lblBenefitInKindType)
        Me.pnlMain.Controls.Add(Me.lblValue2)
        Me.pnlMain.Location = New System.Drawing.Point(0, 70)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(818, 259)
        Me.pnlMain.TabIndex = 107
        '
        'chkStopPayrollingBenefit
        '
        Me.chkStopPayrollingBenefit.AutoSize = True
        Me.chkStopPayrollingBenefit.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.chkStopPayrollingBenefit.ForeColor = System.Drawing.Color.Gray
        Me.chkStopPayrollingBenefit.Location = New System.Drawing.Point(243, 199)
        Me.chkStopPayrollingBenefit.Name = "chkStopPayrollingBenefit"
        Me.chkStopPayrollingBenefit.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkStopPayrollingBenefit.Size = New System.Drawing.Size(15, 14)
        Me.chkStopPayrollingBenefit.TabIndex = 132
        Me.chkStopPayrollingBenefit.Tag = "controltitle"
        Me.chkStopPayrollingBenefit.UseVisualStyleBackColor = True
        '
        'txtDescription
        '
        Me.txtDescription.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.txtDescription.Location = New System.Drawing.Point(243, 80)
        Me.txtDescription.MaxLength = 100
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(423, 23)
        Me.txtDescription.TabIndex = 1
        Me.txtDescription.Tag = "!"
        '
        'lblDescription
        '
        Me.lblDescription.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.lblDescription.Location = New System.Drawing.Point(16, 83)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(216, 20)
        Me.lblDescription.TabIndex = 131
        Me.lblDescription.Tag = "controltitle"
        Me.lblDescription.Text = "Description:"
        Me.lblDescription.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblValue2
        '
        Me.lblValue2.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.lblValue2.Location = New System.Drawing.Point(12, 161)
        Me.lblValue2.Name = "lblValue2"
        Me.lblValue2.Size = New System.Drawing.Size(220, 20)
        Me.lblValue2.TabIndex = 86
        Me.lblValue2.Tag = "controltitle"
        Me.lblValue2.Text = "Value2:"
        Me.lblValue2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        Me.pnlHeader.Size = New System.Drawing.Size(818, 70)
        Me.pnlHeader.TabIndex = 105
        '
        'lblStopPayrollingBenefit
        '
        Me.lblStopPayrollingBenefit.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.lblStopPayrollingBenefit.Location = New System.Drawing.Point(13, 195)
        Me.lblStopPayrollingBenefit.Name = "lblStopPayrollingBenefit"
        Me.lblStopPayrollingBenefit.Size = New System.Drawing.Size(220, 20)
        Me.lblStopPayrollingBenefit.TabIndex = 133
        Me.lblStopPayrollingBenefit.Tag = "controltitle"
        Me.lblStopPayrollingBenefit.Text = "Stop payrolling benefit:"
        Me.lblStopPayrollingBenefit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmBenefitInKindType
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(818, 390)
        Me.Controls.Add(Me.pnlFooter)
        Me.Controls.Add(Me.pnlMain)
        Me.Controls.Add(Me.pnlHeader)
        Me.Name = "frmBenefitInKindType"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Benefit In Kind"
        Me.pnlNotification.ResumeLayout(False)
        Me.pnlNotification.PerformLayout()
        Me.pnlFooter.ResumeLayout(False)
        Me.pnlMain.ResumeLayout(False)
        Me.pnlMain.PerformLayout()
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlHeader.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents lblNotificationDescription As System.Windows.Forms.Label
    Friend WithEvents lblFirstElement As System.Windows.Forms.Label
    Friend WithEvents pnlNotification As System.Windows.Forms.Panel
    Friend WithEvents lnkNotificationClose As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkNotificationDetails As System.Windows.Forms.LinkLabel
    Friend WithEvents txtValue2 As System.Windows.Forms.TextBox
    Friend WithEvents txtValue1 As System.Windows.Forms.TextBox
    Private WithEvents btnSave As System.Windows.Forms.Button
    Private WithEvents cboBenefitInKindType As System.Windows.Forms.ComboBox
    Friend WithEvents lblValue1 As System.Windows.Forms.Label
    Friend WithEvents lblBenefitInKindType As System.Windows.Forms.Label
    Private WithEvents lblHeaderTitle As System.Windows.Forms.Label
    Private WithEvents pnlHR As System.Windows.Forms.Panel
    Private WithEvents pnlFooter As System.Windows.Forms.Panel
    Private WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents lblValue2 As System.Windows.Forms.Label
    Private WithEvents pnlHeader As System.Windows.Forms.Panel
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Private WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents chkStopPayrollingBenefit As System.Windows.Forms.CheckBox
    Friend WithEvents lblStopPayrollingBenefit As System.Windows.Forms.Label
End Class
