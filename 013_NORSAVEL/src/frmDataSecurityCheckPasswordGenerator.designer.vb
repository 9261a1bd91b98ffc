<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDataSecurityCheckPasswordGenerator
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
        Me.pnlContainer = New System.Windows.Forms.Panel
        Me.pnlOptions = New System.Windows.Forms.Panel
        Me.lblActivity = New System.Windows.Forms.Label
        Me.panel1 = New System.Windows.Forms.Panel
        Me.rbGenerate = New System.Windows.Forms.RadioButton
        Me.rbGenerateEmail = New System.Windows.Forms.RadioButton
        Me.pnlFooter = New System.Windows.Forms.Panel
        Me.pnlHR = New System.Windows.Forms.Panel
        Me.btnProcess = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.pnlHeader = New System.Windows.Forms.Panel
        Me.lblHeaderTitle = New System.Windows.Forms.Label
        Me.LoadingPanel = New NORSAVEL.LoadingPanel
        Me.pnlContainer.SuspendLayout()
        Me.pnlOptions.SuspendLayout()
        Me.panel1.SuspendLayout()
        Me.pnlFooter.SuspendLayout()
        Me.pnlHeader.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlContainer
        '
        Me.pnlContainer.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlContainer.AutoScroll = True
        Me.pnlContainer.Controls.Add(Me.LoadingPanel)
        Me.pnlContainer.Controls.Add(Me.pnlOptions)
        Me.pnlContainer.Location = New System.Drawing.Point(0, 0)
        Me.pnlContainer.Name = "pnlContainer"
        Me.pnlContainer.Size = New System.Drawing.Size(576, 365)
        Me.pnlContainer.TabIndex = 90
        '
        'pnlOptions
        '
        Me.pnlOptions.Controls.Add(Me.lblActivity)
        Me.pnlOptions.Controls.Add(Me.panel1)
        Me.pnlOptions.Location = New System.Drawing.Point(47, 86)
        Me.pnlOptions.Name = "pnlOptions"
        Me.pnlOptions.Size = New System.Drawing.Size(476, 156)
        Me.pnlOptions.TabIndex = 101
        '
        'lblActivity
        '
        Me.lblActivity.AutoSize = True
        Me.lblActivity.BackColor = System.Drawing.Color.Transparent
        Me.lblActivity.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblActivity.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblActivity.Location = New System.Drawing.Point(3, 9)
        Me.lblActivity.Name = "lblActivity"
        Me.lblActivity.Size = New System.Drawing.Size(434, 21)
        Me.lblActivity.TabIndex = 99
        Me.lblActivity.Tag = "H4"
        Me.lblActivity.Text = "What action would you like to perform on the selected items?"
        '
        'panel1
        '
        Me.panel1.Controls.Add(Me.rbGenerate)
        Me.panel1.Controls.Add(Me.rbGenerateEmail)
        Me.panel1.Location = New System.Drawing.Point(27, 43)
        Me.panel1.Name = "panel1"
        Me.panel1.Size = New System.Drawing.Size(313, 72)
        Me.panel1.TabIndex = 100
        '
        'rbGenerate
        '
        Me.rbGenerate.AutoSize = True
        Me.rbGenerate.Checked = True
        Me.rbGenerate.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.rbGenerate.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.rbGenerate.Location = New System.Drawing.Point(18, 3)
        Me.rbGenerate.Name = "rbGenerate"
        Me.rbGenerate.Size = New System.Drawing.Size(152, 24)
        Me.rbGenerate.TabIndex = 33
        Me.rbGenerate.TabStop = True
        Me.rbGenerate.Tag = "nostyle"
        Me.rbGenerate.Text = "Generate Password"
        Me.rbGenerate.UseVisualStyleBackColor = True
        '
        'rbGenerateEmail
        '
        Me.rbGenerateEmail.AutoSize = True
        Me.rbGenerateEmail.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.rbGenerateEmail.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.rbGenerateEmail.Location = New System.Drawing.Point(18, 33)
        Me.rbGenerateEmail.Name = "rbGenerateEmail"
        Me.rbGenerateEmail.Size = New System.Drawing.Size(222, 24)
        Me.rbGenerateEmail.TabIndex = 34
        Me.rbGenerateEmail.Tag = "nostyle"
        Me.rbGenerateEmail.Text = "Generate and Email Password"
        Me.rbGenerateEmail.UseVisualStyleBackColor = True
        '
        'pnlFooter
        '
        Me.pnlFooter.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlFooter.Controls.Add(Me.pnlHR)
        Me.pnlFooter.Controls.Add(Me.btnProcess)
        Me.pnlFooter.Controls.Add(Me.btnClose)
        Me.pnlFooter.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlFooter.Location = New System.Drawing.Point(0, 284)
        Me.pnlFooter.Name = "pnlFooter"
        Me.pnlFooter.Size = New System.Drawing.Size(576, 80)
        Me.pnlFooter.TabIndex = 83
        '
        'pnlHR
        '
        Me.pnlHR.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlHR.BackColor = System.Drawing.Color.LightGray
        Me.pnlHR.Location = New System.Drawing.Point(-11, 2)
        Me.pnlHR.Name = "pnlHR"
        Me.pnlHR.Size = New System.Drawing.Size(608, 1)
        Me.pnlHR.TabIndex = 13
        Me.pnlHR.Tag = "horizontalrule"
        '
        'btnProcess
        '
        Me.btnProcess.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnProcess.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnProcess.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnProcess.FlatAppearance.BorderSize = 0
        Me.btnProcess.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnProcess.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnProcess.ForeColor = System.Drawing.Color.White
        Me.btnProcess.Location = New System.Drawing.Point(225, 19)
        Me.btnProcess.Name = "btnProcess"
        Me.btnProcess.Size = New System.Drawing.Size(158, 43)
        Me.btnProcess.TabIndex = 11
        Me.btnProcess.Tag = "MainAction"
        Me.btnProcess.Text = "Process"
        Me.btnProcess.UseVisualStyleBackColor = False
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
        Me.btnClose.Location = New System.Drawing.Point(393, 19)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(158, 43)
        Me.btnClose.TabIndex = 7
        Me.btnClose.Tag = "CancelAction"
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = False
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
        Me.pnlHeader.Size = New System.Drawing.Size(576, 70)
        Me.pnlHeader.TabIndex = 98
        '
        'lblHeaderTitle
        '
        Me.lblHeaderTitle.AutoSize = True
        Me.lblHeaderTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblHeaderTitle.Font = New System.Drawing.Font("Segoe UI", 19.0!)
        Me.lblHeaderTitle.ForeColor = System.Drawing.Color.White
        Me.lblHeaderTitle.Location = New System.Drawing.Point(21, 16)
        Me.lblHeaderTitle.Name = "lblHeaderTitle"
        Me.lblHeaderTitle.Size = New System.Drawing.Size(482, 36)
        Me.lblHeaderTitle.TabIndex = 25
        Me.lblHeaderTitle.Tag = "headertitle"
        Me.lblHeaderTitle.Text = "Data Management - Password Generator"
        '
        'LoadingPanel
        '
        Me.LoadingPanel.BackColor = System.Drawing.Color.White
        Me.LoadingPanel.ErrorFormTitle = Nothing
        Me.LoadingPanel.ErrorList = Nothing
        Me.LoadingPanel.ErrorMessage = Nothing
        Me.LoadingPanel.ErrorPanelVisible = False
        Me.LoadingPanel.Location = New System.Drawing.Point(30, 70)
        Me.LoadingPanel.Message1 = Nothing
        Me.LoadingPanel.Message2 = Nothing
        Me.LoadingPanel.Message3 = Nothing
        Me.LoadingPanel.MessagePanelVisible = False
        Me.LoadingPanel.Name = "LoadingPanel"
        Me.LoadingPanel.Size = New System.Drawing.Size(509, 214)
        Me.LoadingPanel.TabIndex = 97
        '
        'frmDataSecurityCheckPasswordGenerator
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(576, 364)
        Me.Controls.Add(Me.pnlFooter)
        Me.Controls.Add(Me.pnlHeader)
        Me.Controls.Add(Me.pnlContainer)
        Me.Name = "frmDataSecurityCheckPasswordGenerator"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Data Security - Password Generator"
        Me.pnlContainer.ResumeLayout(False)
        Me.pnlOptions.ResumeLayout(False)
        Me.pnlOptions.PerformLayout()
        Me.panel1.ResumeLayout(False)
        Me.panel1.PerformLayout()
        Me.pnlFooter.ResumeLayout(False)
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlHeader.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents pnlContainer As System.Windows.Forms.Panel
    Private WithEvents pnlFooter As System.Windows.Forms.Panel
    Private WithEvents pnlHR As System.Windows.Forms.Panel
    Private WithEvents btnProcess As System.Windows.Forms.Button
    Private WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents LoadingPanel As NORSAVEL.LoadingPanel
    Private WithEvents pnlHeader As System.Windows.Forms.Panel
    Private WithEvents lblHeaderTitle As System.Windows.Forms.Label
    Private WithEvents panel1 As System.Windows.Forms.Panel
    Private WithEvents rbGenerate As System.Windows.Forms.RadioButton
    Private WithEvents rbGenerateEmail As System.Windows.Forms.RadioButton
    Private WithEvents lblActivity As System.Windows.Forms.Label
    Friend WithEvents pnlOptions As System.Windows.Forms.Panel
End Class
