<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LoadingPanel
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.pnlError = New System.Windows.Forms.Panel()
        Me.btnViewErrors = New System.Windows.Forms.Button()
        Me.lblErrorMessage = New System.Windows.Forms.Label()
        Me.pnlWarning = New System.Windows.Forms.Panel()
        Me.btnWarning = New System.Windows.Forms.Button()
        Me.lblWarning = New System.Windows.Forms.Label()
        Me.lblMessage1 = New System.Windows.Forms.Label()
        Me.pnlStatus = New System.Windows.Forms.Panel()
        Me.lblMessage3 = New System.Windows.Forms.Label()
        Me.lblMessage2 = New System.Windows.Forms.Label()
        Me.pnlInformation = New System.Windows.Forms.Panel()
        Me.btnInformation = New System.Windows.Forms.Button()
        Me.lblInformation = New System.Windows.Forms.Label()
        Me.lblImage = New System.Windows.Forms.Label()
        Me.pnlError.SuspendLayout()
        Me.pnlWarning.SuspendLayout()
        Me.pnlStatus.SuspendLayout()
        Me.pnlInformation.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlError
        '
        Me.pnlError.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlError.Controls.Add(Me.btnViewErrors)
        Me.pnlError.Controls.Add(Me.lblErrorMessage)
        Me.pnlError.Location = New System.Drawing.Point(7, 160)
        Me.pnlError.Name = "pnlError"
        Me.pnlError.Size = New System.Drawing.Size(485, 124)
        Me.pnlError.TabIndex = 129
        Me.pnlError.Visible = False
        '
        'btnViewErrors
        '
        Me.btnViewErrors.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnViewErrors.BackColor = System.Drawing.Color.White
        Me.btnViewErrors.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnViewErrors.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnViewErrors.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnViewErrors.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnViewErrors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(17, Byte), Integer), CType(CType(17, Byte), Integer))
        Me.btnViewErrors.Location = New System.Drawing.Point(171, 52)
        Me.btnViewErrors.Name = "btnViewErrors"
        Me.btnViewErrors.Size = New System.Drawing.Size(139, 42)
        Me.btnViewErrors.TabIndex = 125
        Me.btnViewErrors.Text = "View Errors"
        Me.btnViewErrors.UseVisualStyleBackColor = False
        '
        'lblErrorMessage
        '
        Me.lblErrorMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblErrorMessage.BackColor = System.Drawing.Color.Transparent
        Me.lblErrorMessage.Font = New System.Drawing.Font("Segoe UI", 17.0!)
        Me.lblErrorMessage.ForeColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(17, Byte), Integer), CType(CType(17, Byte), Integer))
        Me.lblErrorMessage.Location = New System.Drawing.Point(3, 5)
        Me.lblErrorMessage.Name = "lblErrorMessage"
        Me.lblErrorMessage.Size = New System.Drawing.Size(479, 40)
        Me.lblErrorMessage.TabIndex = 123
        Me.lblErrorMessage.Tag = "nostyle"
        Me.lblErrorMessage.Text = "Error Message"
        Me.lblErrorMessage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlWarning
        '
        Me.pnlWarning.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlWarning.Controls.Add(Me.btnWarning)
        Me.pnlWarning.Controls.Add(Me.lblWarning)
        Me.pnlWarning.Location = New System.Drawing.Point(6, 160)
        Me.pnlWarning.Name = "pnlWarning"
        Me.pnlWarning.Size = New System.Drawing.Size(487, 126)
        Me.pnlWarning.TabIndex = 130
        Me.pnlWarning.Visible = False
        '
        'btnWarning
        '
        Me.btnWarning.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnWarning.BackColor = System.Drawing.Color.White
        Me.btnWarning.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnWarning.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnWarning.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.btnWarning.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnWarning.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnWarning.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnWarning.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnWarning.Location = New System.Drawing.Point(171, 52)
        Me.btnWarning.Name = "btnWarning"
        Me.btnWarning.Size = New System.Drawing.Size(142, 42)
        Me.btnWarning.TabIndex = 125
        Me.btnWarning.Tag = ""
        Me.btnWarning.Text = "View Warning"
        Me.btnWarning.UseVisualStyleBackColor = False
        '
        'lblWarning
        '
        Me.lblWarning.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblWarning.BackColor = System.Drawing.Color.Transparent
        Me.lblWarning.Font = New System.Drawing.Font("Segoe UI", 17.0!)
        Me.lblWarning.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblWarning.Location = New System.Drawing.Point(3, 5)
        Me.lblWarning.Name = "lblWarning"
        Me.lblWarning.Size = New System.Drawing.Size(481, 40)
        Me.lblWarning.TabIndex = 123
        Me.lblWarning.Tag = "nostyle"
        Me.lblWarning.Text = "Warning Message"
        Me.lblWarning.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMessage1
        '
        Me.lblMessage1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMessage1.BackColor = System.Drawing.Color.Transparent
        Me.lblMessage1.Font = New System.Drawing.Font("Segoe UI", 17.0!)
        Me.lblMessage1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.lblMessage1.Location = New System.Drawing.Point(3, 1)
        Me.lblMessage1.Name = "lblMessage1"
        Me.lblMessage1.Size = New System.Drawing.Size(482, 34)
        Me.lblMessage1.TabIndex = 120
        Me.lblMessage1.Tag = "nostyle"
        Me.lblMessage1.Text = "Results Status"
        Me.lblMessage1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlStatus
        '
        Me.pnlStatus.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlStatus.Controls.Add(Me.lblMessage3)
        Me.pnlStatus.Controls.Add(Me.lblMessage2)
        Me.pnlStatus.Controls.Add(Me.lblMessage1)
        Me.pnlStatus.Location = New System.Drawing.Point(6, 159)
        Me.pnlStatus.Name = "pnlStatus"
        Me.pnlStatus.Size = New System.Drawing.Size(488, 128)
        Me.pnlStatus.TabIndex = 130
        '
        'lblMessage3
        '
        Me.lblMessage3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMessage3.BackColor = System.Drawing.Color.Transparent
        Me.lblMessage3.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.lblMessage3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.lblMessage3.Location = New System.Drawing.Point(3, 80)
        Me.lblMessage3.Name = "lblMessage3"
        Me.lblMessage3.Size = New System.Drawing.Size(482, 25)
        Me.lblMessage3.TabIndex = 122
        Me.lblMessage3.Tag = "nostyle"
        Me.lblMessage3.Text = "Results Status"
        Me.lblMessage3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMessage2
        '
        Me.lblMessage2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMessage2.BackColor = System.Drawing.Color.Transparent
        Me.lblMessage2.Font = New System.Drawing.Font("Segoe UI", 14.0!)
        Me.lblMessage2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.lblMessage2.Location = New System.Drawing.Point(3, 43)
        Me.lblMessage2.Name = "lblMessage2"
        Me.lblMessage2.Size = New System.Drawing.Size(479, 29)
        Me.lblMessage2.TabIndex = 121
        Me.lblMessage2.Tag = "nostyle"
        Me.lblMessage2.Text = "Results Status"
        Me.lblMessage2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlInformation
        '
        Me.pnlInformation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlInformation.Controls.Add(Me.btnInformation)
        Me.pnlInformation.Controls.Add(Me.lblInformation)
        Me.pnlInformation.Location = New System.Drawing.Point(6, 159)
        Me.pnlInformation.Name = "pnlInformation"
        Me.pnlInformation.Size = New System.Drawing.Size(488, 127)
        Me.pnlInformation.TabIndex = 131
        Me.pnlInformation.Visible = False
        '
        'btnInformation
        '
        Me.btnInformation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnInformation.BackColor = System.Drawing.Color.White
        Me.btnInformation.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnInformation.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnInformation.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnInformation.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnInformation.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnInformation.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnInformation.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnInformation.Location = New System.Drawing.Point(171, 52)
        Me.btnInformation.Name = "btnInformation"
        Me.btnInformation.Size = New System.Drawing.Size(142, 42)
        Me.btnInformation.TabIndex = 125
        Me.btnInformation.Tag = "warningsubaction"
        Me.btnInformation.Text = "View Information"
        Me.btnInformation.UseVisualStyleBackColor = False
        '
        'lblInformation
        '
        Me.lblInformation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblInformation.BackColor = System.Drawing.Color.Transparent
        Me.lblInformation.Font = New System.Drawing.Font("Segoe UI", 17.0!)
        Me.lblInformation.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.lblInformation.Location = New System.Drawing.Point(3, 5)
        Me.lblInformation.Name = "lblInformation"
        Me.lblInformation.Size = New System.Drawing.Size(482, 40)
        Me.lblInformation.TabIndex = 123
        Me.lblInformation.Tag = "nostyle"
        Me.lblInformation.Text = "Information Message"
        Me.lblInformation.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblImage
        '
        Me.lblImage.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblImage.Image = My.Resources.Resources.AnimatedLoadingPurple_128x128
        Me.lblImage.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.lblImage.Location = New System.Drawing.Point(6, 5)
        Me.lblImage.Name = "lblImage"
        Me.lblImage.Size = New System.Drawing.Size(488, 152)
        Me.lblImage.TabIndex = 131
        '
        'LoadingPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.pnlStatus)
        Me.Controls.Add(Me.pnlError)
        Me.Controls.Add(Me.pnlInformation)
        Me.Controls.Add(Me.lblImage)
        Me.Controls.Add(Me.pnlWarning)
        Me.Name = "LoadingPanel"
        Me.Size = New System.Drawing.Size(500, 290)
        Me.pnlError.ResumeLayout(False)
        Me.pnlWarning.ResumeLayout(False)
        Me.pnlStatus.ResumeLayout(False)
        Me.pnlInformation.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Private WithEvents pnlError As System.Windows.Forms.Panel
    Private WithEvents btnViewErrors As System.Windows.Forms.Button
    Private WithEvents lblErrorMessage As System.Windows.Forms.Label
    Private WithEvents lblMessage1 As System.Windows.Forms.Label
    Private WithEvents pnlStatus As System.Windows.Forms.Panel
    Private WithEvents lblMessage3 As System.Windows.Forms.Label
    Private WithEvents lblMessage2 As System.Windows.Forms.Label
    Private WithEvents lblImage As System.Windows.Forms.Label
    Private WithEvents pnlWarning As System.Windows.Forms.Panel
    Private WithEvents btnWarning As System.Windows.Forms.Button
    Private WithEvents lblWarning As System.Windows.Forms.Label
    Private WithEvents pnlInformation As System.Windows.Forms.Panel
    Private WithEvents btnInformation As System.Windows.Forms.Button
    Private WithEvents lblInformation As System.Windows.Forms.Label

End Class
