<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmActivatePensionSyncPension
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmActivatePensionSyncPension))
        Me.pnlHeader = New System.Windows.Forms.Panel()
        Me.lblHeaderTitle = New System.Windows.Forms.Label()
        Me.pnlFooter = New System.Windows.Forms.Panel()
        Me.btnNext = New System.Windows.Forms.Button()
        Me.btnSubmit = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.pnlHR = New System.Windows.Forms.Panel()
        Me.pnlContainer = New System.Windows.Forms.Panel()
        Me.pnlStep2 = New System.Windows.Forms.Panel()
        Me.btnVisitWebsite = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblFirstElement = New System.Windows.Forms.Label()
        Me.pnlStep1 = New System.Windows.Forms.Panel()
        Me.lblSchemeRef = New System.Windows.Forms.Label()
        Me.lblPensionProvider = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LoadingPanel = New NORSAVEL.LoadingPanel()
        Me.pnlHeader.SuspendLayout()
        Me.pnlFooter.SuspendLayout()
        Me.pnlContainer.SuspendLayout()
        Me.pnlStep2.SuspendLayout()
        Me.pnlStep1.SuspendLayout()
        Me.SuspendLayout()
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
        Me.pnlHeader.Size = New System.Drawing.Size(558, 70)
        Me.pnlHeader.TabIndex = 71
        '
        'lblHeaderTitle
        '
        Me.lblHeaderTitle.AutoSize = True
        Me.lblHeaderTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblHeaderTitle.Font = New System.Drawing.Font("Segoe UI", 19.0!)
        Me.lblHeaderTitle.ForeColor = System.Drawing.Color.White
        Me.lblHeaderTitle.Location = New System.Drawing.Point(21, 16)
        Me.lblHeaderTitle.Name = "lblHeaderTitle"
        Me.lblHeaderTitle.Size = New System.Drawing.Size(420, 36)
        Me.lblHeaderTitle.TabIndex = 25
        Me.lblHeaderTitle.Tag = "headertitle"
        Me.lblHeaderTitle.Text = "Activate Pension with Pension Sync"
        '
        'pnlFooter
        '
        Me.pnlFooter.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlFooter.Controls.Add(Me.btnNext)
        Me.pnlFooter.Controls.Add(Me.btnSubmit)
        Me.pnlFooter.Controls.Add(Me.btnClose)
        Me.pnlFooter.Controls.Add(Me.pnlHR)
        Me.pnlFooter.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlFooter.Location = New System.Drawing.Point(0, 331)
        Me.pnlFooter.Name = "pnlFooter"
        Me.pnlFooter.Size = New System.Drawing.Size(558, 80)
        Me.pnlFooter.TabIndex = 82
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
        Me.btnNext.Location = New System.Drawing.Point(218, 18)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(158, 42)
        Me.btnNext.TabIndex = 94
        Me.btnNext.Tag = "MainAction"
        Me.btnNext.Text = "Next >>"
        Me.btnNext.UseVisualStyleBackColor = False
        '
        'btnSubmit
        '
        Me.btnSubmit.BackColor = System.Drawing.Color.White
        Me.btnSubmit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSubmit.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnSubmit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSubmit.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnSubmit.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnSubmit.Location = New System.Drawing.Point(218, 18)
        Me.btnSubmit.Name = "btnSubmit"
        Me.btnSubmit.Size = New System.Drawing.Size(158, 42)
        Me.btnSubmit.TabIndex = 97
        Me.btnSubmit.Tag = "SubAction"
        Me.btnSubmit.Text = "Submit"
        Me.btnSubmit.UseVisualStyleBackColor = False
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
        Me.btnClose.Location = New System.Drawing.Point(382, 18)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(158, 42)
        Me.btnClose.TabIndex = 14
        Me.btnClose.Tag = "CancelAction"
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'pnlHR
        '
        Me.pnlHR.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlHR.BackColor = System.Drawing.Color.LightGray
        Me.pnlHR.Location = New System.Drawing.Point(-11, 2)
        Me.pnlHR.Name = "pnlHR"
        Me.pnlHR.Size = New System.Drawing.Size(590, 1)
        Me.pnlHR.TabIndex = 13
        Me.pnlHR.Tag = "horizontalrule"
        '
        'pnlContainer
        '
        Me.pnlContainer.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlContainer.Controls.Add(Me.pnlStep2)
        Me.pnlContainer.Controls.Add(Me.lblFirstElement)
        Me.pnlContainer.Controls.Add(Me.pnlStep1)
        Me.pnlContainer.Location = New System.Drawing.Point(0, 68)
        Me.pnlContainer.Name = "pnlContainer"
        Me.pnlContainer.Size = New System.Drawing.Size(558, 263)
        Me.pnlContainer.TabIndex = 92
        Me.pnlContainer.Tag = ""
        '
        'pnlStep2
        '
        Me.pnlStep2.Controls.Add(Me.btnVisitWebsite)
        Me.pnlStep2.Controls.Add(Me.Label6)
        Me.pnlStep2.Location = New System.Drawing.Point(0, 0)
        Me.pnlStep2.Name = "pnlStep2"
        Me.pnlStep2.Size = New System.Drawing.Size(558, 263)
        Me.pnlStep2.TabIndex = 169
        '
        'btnVisitWebsite
        '
        Me.btnVisitWebsite.BackColor = System.Drawing.Color.White
        Me.btnVisitWebsite.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnVisitWebsite.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnVisitWebsite.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnVisitWebsite.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnVisitWebsite.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnVisitWebsite.Location = New System.Drawing.Point(191, 141)
        Me.btnVisitWebsite.Name = "btnVisitWebsite"
        Me.btnVisitWebsite.Size = New System.Drawing.Size(158, 42)
        Me.btnVisitWebsite.TabIndex = 93
        Me.btnVisitWebsite.Tag = "SubAction"
        Me.btnVisitWebsite.Text = "Visit Website"
        Me.btnVisitWebsite.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.Label6.Location = New System.Drawing.Point(23, 19)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(509, 98)
        Me.Label6.TabIndex = 92
        Me.Label6.Tag = "h5"
        Me.Label6.Text = resources.GetString("Label6.Text")
        '
        'lblFirstElement
        '
        Me.lblFirstElement.AutoSize = True
        Me.lblFirstElement.Location = New System.Drawing.Point(4, 0)
        Me.lblFirstElement.Name = "lblFirstElement"
        Me.lblFirstElement.Size = New System.Drawing.Size(0, 13)
        Me.lblFirstElement.TabIndex = 167
        '
        'pnlStep1
        '
        Me.pnlStep1.Controls.Add(Me.lblSchemeRef)
        Me.pnlStep1.Controls.Add(Me.lblPensionProvider)
        Me.pnlStep1.Controls.Add(Me.Label5)
        Me.pnlStep1.Controls.Add(Me.Label2)
        Me.pnlStep1.Controls.Add(Me.Label1)
        Me.pnlStep1.Location = New System.Drawing.Point(0, 3)
        Me.pnlStep1.Name = "pnlStep1"
        Me.pnlStep1.Size = New System.Drawing.Size(558, 263)
        Me.pnlStep1.TabIndex = 168
        '
        'lblSchemeRef
        '
        Me.lblSchemeRef.AutoSize = True
        Me.lblSchemeRef.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.lblSchemeRef.Location = New System.Drawing.Point(174, 114)
        Me.lblSchemeRef.Name = "lblSchemeRef"
        Me.lblSchemeRef.Size = New System.Drawing.Size(112, 21)
        Me.lblSchemeRef.TabIndex = 100
        Me.lblSchemeRef.Tag = "h5"
        Me.lblSchemeRef.Text = "Set at Runtime"
        '
        'lblPensionProvider
        '
        Me.lblPensionProvider.AutoSize = True
        Me.lblPensionProvider.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.lblPensionProvider.Location = New System.Drawing.Point(163, 83)
        Me.lblPensionProvider.Name = "lblPensionProvider"
        Me.lblPensionProvider.Size = New System.Drawing.Size(112, 21)
        Me.lblPensionProvider.TabIndex = 99
        Me.lblPensionProvider.Tag = "h5"
        Me.lblPensionProvider.Text = "Set at Runtime"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.Label5.Location = New System.Drawing.Point(23, 19)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(509, 55)
        Me.Label5.TabIndex = 92
        Me.Label5.Tag = "h5"
        Me.Label5.Text = "Lorem ipsum dolor sit amet, consectetur adipiscing elit. Vestibulum non arcu eget" & _
            " ex condimentum dapibus. Maecenas at congue diam. "
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!)
        Me.Label2.Location = New System.Drawing.Point(23, 114)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(151, 21)
        Me.Label2.TabIndex = 98
        Me.Label2.Tag = "nostyle"
        Me.Label2.Text = "Scheme Reference:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!)
        Me.Label1.Location = New System.Drawing.Point(23, 83)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(137, 21)
        Me.Label1.TabIndex = 97
        Me.Label1.Tag = "nostyle"
        Me.Label1.Text = "Pension Provider:"
        '
        'LoadingPanel
        '
        Me.LoadingPanel.BackColor = System.Drawing.Color.White
        Me.LoadingPanel.ErrorFormTitle = Nothing
        Me.LoadingPanel.ErrorList = Nothing
        Me.LoadingPanel.ErrorMessage = Nothing
        Me.LoadingPanel.ErrorPanelVisible = False
        Me.LoadingPanel.Location = New System.Drawing.Point(0, 76)
        Me.LoadingPanel.Message1 = Nothing
        Me.LoadingPanel.Message2 = Nothing
        Me.LoadingPanel.Message3 = Nothing
        Me.LoadingPanel.MessagePanelVisible = False
        Me.LoadingPanel.Name = "LoadingPanel"
        Me.LoadingPanel.Size = New System.Drawing.Size(558, 231)
        Me.LoadingPanel.TabIndex = 171
        '
        'frmActivatePensionSyncPension
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(558, 411)
        Me.Controls.Add(Me.pnlContainer)
        Me.Controls.Add(Me.pnlFooter)
        Me.Controls.Add(Me.pnlHeader)
        Me.Controls.Add(Me.LoadingPanel)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmActivatePensionSyncPension"
        Me.Text = "Activate Pension"
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlHeader.PerformLayout()
        Me.pnlFooter.ResumeLayout(False)
        Me.pnlContainer.ResumeLayout(False)
        Me.pnlContainer.PerformLayout()
        Me.pnlStep2.ResumeLayout(False)
        Me.pnlStep1.ResumeLayout(False)
        Me.pnlStep1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents pnlHeader As System.Windows.Forms.Panel
    Private WithEvents lblHeaderTitle As System.Windows.Forms.Label
    Private WithEvents pnlFooter As System.Windows.Forms.Panel
    Private WithEvents pnlHR As System.Windows.Forms.Panel
    Friend WithEvents pnlContainer As System.Windows.Forms.Panel
    Private WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents lblFirstElement As System.Windows.Forms.Label
    Friend WithEvents LoadingPanel As NORSAVEL.LoadingPanel
    Friend WithEvents pnlStep1 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Private WithEvents btnSubmit As System.Windows.Forms.Button
    Friend WithEvents lblSchemeRef As System.Windows.Forms.Label
    Friend WithEvents lblPensionProvider As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents pnlStep2 As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Private WithEvents btnVisitWebsite As System.Windows.Forms.Button
    Private WithEvents btnNext As System.Windows.Forms.Button
End Class
