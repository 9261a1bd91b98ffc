<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDataSecurityCheckMessage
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDataSecurityCheckMessage))
        Me.pnlHR = New System.Windows.Forms.Panel()
        Me.pnlFooter = New System.Windows.Forms.Panel()
        Me.btnYes = New System.Windows.Forms.Button()
        Me.btnDismiss = New System.Windows.Forms.Button()
        Me.pnlContainer = New System.Windows.Forms.Panel()
        Me.pnlStep1BillingFixedRB = New System.Windows.Forms.Panel()
        Me.chkDisableReminder = New System.Windows.Forms.CheckBox()
        Me.lblMessage = New System.Windows.Forms.Label()
        Me.lblStep1BillingFixed = New System.Windows.Forms.Label()
        Me.pnlFooter.SuspendLayout()
        Me.pnlContainer.SuspendLayout()
        Me.pnlStep1BillingFixedRB.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlHR
        '
        Me.pnlHR.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlHR.BackColor = System.Drawing.Color.LightGray
        Me.pnlHR.Location = New System.Drawing.Point(-11, 2)
        Me.pnlHR.Name = "pnlHR"
        Me.pnlHR.Size = New System.Drawing.Size(522, 1)
        Me.pnlHR.TabIndex = 13
        Me.pnlHR.Tag = "horizontalrule"
        '
        'pnlFooter
        '
        Me.pnlFooter.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlFooter.Controls.Add(Me.btnYes)
        Me.pnlFooter.Controls.Add(Me.btnDismiss)
        Me.pnlFooter.Controls.Add(Me.pnlHR)
        Me.pnlFooter.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlFooter.Location = New System.Drawing.Point(0, 191)
        Me.pnlFooter.Name = "pnlFooter"
        Me.pnlFooter.Size = New System.Drawing.Size(490, 80)
        Me.pnlFooter.TabIndex = 89
        '
        'btnYes
        '
        Me.btnYes.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnYes.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnYes.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnYes.FlatAppearance.BorderSize = 0
        Me.btnYes.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnYes.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnYes.ForeColor = System.Drawing.Color.White
        Me.btnYes.Location = New System.Drawing.Point(156, 20)
        Me.btnYes.Name = "btnYes"
        Me.btnYes.Size = New System.Drawing.Size(158, 42)
        Me.btnYes.TabIndex = 1
        Me.btnYes.Tag = "MainAction"
        Me.btnYes.Text = "View"
        Me.btnYes.UseVisualStyleBackColor = False
        '
        'btnDismiss
        '
        Me.btnDismiss.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDismiss.BackColor = System.Drawing.Color.White
        Me.btnDismiss.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDismiss.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnDismiss.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDismiss.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnDismiss.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnDismiss.Location = New System.Drawing.Point(320, 20)
        Me.btnDismiss.Name = "btnDismiss"
        Me.btnDismiss.Size = New System.Drawing.Size(158, 42)
        Me.btnDismiss.TabIndex = 3
        Me.btnDismiss.Tag = "SubAction"
        Me.btnDismiss.Text = "Remind Me Later"
        Me.btnDismiss.UseVisualStyleBackColor = False
        '
        'pnlContainer
        '
        Me.pnlContainer.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlContainer.AutoScroll = True
        Me.pnlContainer.Controls.Add(Me.lblMessage)
        Me.pnlContainer.Controls.Add(Me.pnlStep1BillingFixedRB)
        Me.pnlContainer.Location = New System.Drawing.Point(0, 0)
        Me.pnlContainer.Name = "pnlContainer"
        Me.pnlContainer.Size = New System.Drawing.Size(490, 191)
        Me.pnlContainer.TabIndex = 90
        '
        'pnlStep1BillingFixedRB
        '
        Me.pnlStep1BillingFixedRB.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.pnlStep1BillingFixedRB.Controls.Add(Me.lblStep1BillingFixed)
        Me.pnlStep1BillingFixedRB.Controls.Add(Me.chkDisableReminder)
        Me.pnlStep1BillingFixedRB.Location = New System.Drawing.Point(16, 89)
        Me.pnlStep1BillingFixedRB.Name = "pnlStep1BillingFixedRB"
        Me.pnlStep1BillingFixedRB.Size = New System.Drawing.Size(448, 86)
        Me.pnlStep1BillingFixedRB.TabIndex = 26
        '
        'chkDisableReminder
        '
        Me.chkDisableReminder.AutoSize = True
        Me.chkDisableReminder.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.chkDisableReminder.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.chkDisableReminder.Location = New System.Drawing.Point(16, 9)
        Me.chkDisableReminder.Name = "chkDisableReminder"
        Me.chkDisableReminder.Size = New System.Drawing.Size(185, 19)
        Me.chkDisableReminder.TabIndex = 20
        Me.chkDisableReminder.Tag = "nostyle"
        Me.chkDisableReminder.Text = "Disable data security reminder"
        Me.chkDisableReminder.UseVisualStyleBackColor = True
        '
        'lblMessage
        '
        Me.lblMessage.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.lblMessage.Location = New System.Drawing.Point(13, 9)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(451, 69)
        Me.lblMessage.TabIndex = 21
        Me.lblMessage.Tag = ""
        Me.lblMessage.Text = resources.GetString("lblMessage.Text")
        Me.lblMessage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblStep1BillingFixed
        '
        Me.lblStep1BillingFixed.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblStep1BillingFixed.BackColor = System.Drawing.Color.Transparent
        Me.lblStep1BillingFixed.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.lblStep1BillingFixed.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblStep1BillingFixed.Location = New System.Drawing.Point(13, 31)
        Me.lblStep1BillingFixed.Name = "lblStep1BillingFixed"
        Me.lblStep1BillingFixed.Size = New System.Drawing.Size(409, 48)
        Me.lblStep1BillingFixed.TabIndex = 21
        Me.lblStep1BillingFixed.Tag = "nostyle"
        Me.lblStep1BillingFixed.Text = resources.GetString("lblStep1BillingFixed.Text")
        '
        'frmDataSecurityCheckMessage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(490, 271)
        Me.Controls.Add(Me.pnlFooter)
        Me.Controls.Add(Me.pnlContainer)
        Me.Name = "frmDataSecurityCheckMessage"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Data Security Check"
        Me.pnlFooter.ResumeLayout(False)
        Me.pnlContainer.ResumeLayout(False)
        Me.pnlStep1BillingFixedRB.ResumeLayout(False)
        Me.pnlStep1BillingFixedRB.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents pnlHR As System.Windows.Forms.Panel
    Private WithEvents pnlFooter As System.Windows.Forms.Panel
    Private WithEvents btnYes As System.Windows.Forms.Button
    Private WithEvents pnlContainer As System.Windows.Forms.Panel
    Private WithEvents pnlStep1BillingFixedRB As System.Windows.Forms.Panel
    Friend WithEvents chkDisableReminder As System.Windows.Forms.CheckBox
    Private WithEvents btnDismiss As System.Windows.Forms.Button
    Private WithEvents lblMessage As Label
    Private WithEvents lblStep1BillingFixed As Label
End Class
