<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProcessUpdatesSelection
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
        Me.pnlHeader = New System.Windows.Forms.Panel()
        Me.lblHeaderTitle = New System.Windows.Forms.Label()
        Me.pnlFooter = New System.Windows.Forms.Panel()
        Me.pnlHR = New System.Windows.Forms.Panel()
        Me.btnMainAction = New System.Windows.Forms.Button()
        Me.radProcessSelected = New System.Windows.Forms.RadioButton()
        Me.radProcessAll = New System.Windows.Forms.RadioButton()
        Me.pnlHeader.SuspendLayout()
        Me.pnlFooter.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlHeader
        '
        Me.pnlHeader.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlHeader.AutoSize = True
        Me.pnlHeader.BackColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.pnlHeader.Controls.Add(Me.lblHeaderTitle)
        Me.pnlHeader.Location = New System.Drawing.Point(1, 0)
        Me.pnlHeader.MinimumSize = New System.Drawing.Size(60, 70)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(490, 70)
        Me.pnlHeader.TabIndex = 88
        '
        'lblHeaderTitle
        '
        Me.lblHeaderTitle.AutoSize = True
        Me.lblHeaderTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblHeaderTitle.Font = New System.Drawing.Font("Segoe UI", 19.0!)
        Me.lblHeaderTitle.ForeColor = System.Drawing.Color.White
        Me.lblHeaderTitle.Location = New System.Drawing.Point(12, 19)
        Me.lblHeaderTitle.Name = "lblHeaderTitle"
        Me.lblHeaderTitle.Size = New System.Drawing.Size(316, 36)
        Me.lblHeaderTitle.TabIndex = 25
        Me.lblHeaderTitle.Tag = "headertitle"
        Me.lblHeaderTitle.Text = "Process Updates Selection"
        Me.lblHeaderTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlFooter
        '
        Me.pnlFooter.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlFooter.Controls.Add(Me.pnlHR)
        Me.pnlFooter.Controls.Add(Me.btnMainAction)
        Me.pnlFooter.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlFooter.Location = New System.Drawing.Point(0, 240)
        Me.pnlFooter.Name = "pnlFooter"
        Me.pnlFooter.Size = New System.Drawing.Size(487, 80)
        Me.pnlFooter.TabIndex = 89
        '
        'pnlHR
        '
        Me.pnlHR.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlHR.BackColor = System.Drawing.Color.LightGray
        Me.pnlHR.Location = New System.Drawing.Point(-11, 2)
        Me.pnlHR.Name = "pnlHR"
        Me.pnlHR.Size = New System.Drawing.Size(519, 1)
        Me.pnlHR.TabIndex = 13
        Me.pnlHR.Tag = "horizontalrule"
        '
        'btnMainAction
        '
        Me.btnMainAction.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMainAction.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnMainAction.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnMainAction.FlatAppearance.BorderSize = 0
        Me.btnMainAction.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMainAction.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnMainAction.ForeColor = System.Drawing.Color.White
        Me.btnMainAction.Location = New System.Drawing.Point(317, 21)
        Me.btnMainAction.Name = "btnMainAction"
        Me.btnMainAction.Size = New System.Drawing.Size(158, 42)
        Me.btnMainAction.TabIndex = 11
        Me.btnMainAction.Tag = "MainAction"
        Me.btnMainAction.Text = "OK"
        Me.btnMainAction.UseVisualStyleBackColor = False
        '
        'radProcessSelected
        '
        Me.radProcessSelected.AutoSize = True
        Me.radProcessSelected.Checked = True
        Me.radProcessSelected.Location = New System.Drawing.Point(59, 124)
        Me.radProcessSelected.Name = "radProcessSelected"
        Me.radProcessSelected.Size = New System.Drawing.Size(151, 17)
        Me.radProcessSelected.TabIndex = 90
        Me.radProcessSelected.TabStop = True
        Me.radProcessSelected.Tag = "h5"
        Me.radProcessSelected.Text = "Process Selected Records"
        Me.radProcessSelected.UseVisualStyleBackColor = True
        '
        'radProcessAll
        '
        Me.radProcessAll.AutoSize = True
        Me.radProcessAll.Location = New System.Drawing.Point(61, 159)
        Me.radProcessAll.Name = "radProcessAll"
        Me.radProcessAll.Size = New System.Drawing.Size(120, 17)
        Me.radProcessAll.TabIndex = 91
        Me.radProcessAll.TabStop = True
        Me.radProcessAll.Tag = "h5"
        Me.radProcessAll.Text = "Process All Records"
        Me.radProcessAll.UseVisualStyleBackColor = True
        '
        'frmProcessUpdatesSelection
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(487, 320)
        Me.Controls.Add(Me.radProcessAll)
        Me.Controls.Add(Me.radProcessSelected)
        Me.Controls.Add(Me.pnlFooter)
        Me.Controls.Add(Me.pnlHeader)
        Me.Name = "frmProcessUpdatesSelection"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Process Updates Selection"
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlHeader.PerformLayout()
        Me.pnlFooter.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents pnlHeader As System.Windows.Forms.Panel
    Private WithEvents lblHeaderTitle As System.Windows.Forms.Label
    Private WithEvents pnlFooter As System.Windows.Forms.Panel
    Private WithEvents pnlHR As System.Windows.Forms.Panel
    Private WithEvents btnMainAction As System.Windows.Forms.Button
    Friend WithEvents radProcessSelected As System.Windows.Forms.RadioButton
    Friend WithEvents radProcessAll As System.Windows.Forms.RadioButton
End Class
