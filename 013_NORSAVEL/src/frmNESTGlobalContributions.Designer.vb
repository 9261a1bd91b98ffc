<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNESTGlobalContributions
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
        Me.btnSubmitContributions = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.lblSelectCompanies = New System.Windows.Forms.Label()
        Me.lstCompanies = New System.Windows.Forms.ListBox()
        Me.lblSection = New System.Windows.Forms.Label()
        Me.cboSection = New System.Windows.Forms.ComboBox()
        Me.lblPayFrequency = New System.Windows.Forms.Label()
        Me.cboPayPeriod = New System.Windows.Forms.ComboBox()
        Me.lblPayPeriod = New System.Windows.Forms.Label()
        Me.cboPayFrequency = New System.Windows.Forms.ComboBox()
        Me.lblIntro = New System.Windows.Forms.Label()
        Me.LoadingPanel = New NORSAVEL.LoadingPanel()
        Me.pnlHeader.SuspendLayout()
        Me.pnlFooter.SuspendLayout()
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
        Me.pnlHeader.Size = New System.Drawing.Size(775, 70)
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
        Me.lblHeaderTitle.Size = New System.Drawing.Size(357, 36)
        Me.lblHeaderTitle.TabIndex = 25
        Me.lblHeaderTitle.Tag = "headertitle"
        Me.lblHeaderTitle.Text = "Submit Contributions to NEST"
        '
        'pnlFooter
        '
        Me.pnlFooter.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlFooter.Controls.Add(Me.pnlHR)
        Me.pnlFooter.Controls.Add(Me.btnSubmitContributions)
        Me.pnlFooter.Controls.Add(Me.btnClose)
        Me.pnlFooter.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlFooter.Location = New System.Drawing.Point(0, 494)
        Me.pnlFooter.Name = "pnlFooter"
        Me.pnlFooter.Size = New System.Drawing.Size(775, 80)
        Me.pnlFooter.TabIndex = 82
        '
        'pnlHR
        '
        Me.pnlHR.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlHR.BackColor = System.Drawing.Color.LightGray
        Me.pnlHR.Location = New System.Drawing.Point(-11, 2)
        Me.pnlHR.Name = "pnlHR"
        Me.pnlHR.Size = New System.Drawing.Size(807, 1)
        Me.pnlHR.TabIndex = 13
        Me.pnlHR.Tag = "horizontalrule"
        '
        'btnSubmitContributions
        '
        Me.btnSubmitContributions.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSubmitContributions.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnSubmitContributions.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSubmitContributions.FlatAppearance.BorderSize = 0
        Me.btnSubmitContributions.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSubmitContributions.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnSubmitContributions.ForeColor = System.Drawing.Color.White
        Me.btnSubmitContributions.Location = New System.Drawing.Point(424, 19)
        Me.btnSubmitContributions.Name = "btnSubmitContributions"
        Me.btnSubmitContributions.Size = New System.Drawing.Size(158, 43)
        Me.btnSubmitContributions.TabIndex = 11
        Me.btnSubmitContributions.Tag = "MainAction"
        Me.btnSubmitContributions.Text = "Submit "
        Me.btnSubmitContributions.UseVisualStyleBackColor = False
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
        Me.btnClose.Location = New System.Drawing.Point(592, 19)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(158, 43)
        Me.btnClose.TabIndex = 7
        Me.btnClose.Tag = "CancelAction"
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'lblSelectCompanies
        '
        Me.lblSelectCompanies.AutoSize = True
        Me.lblSelectCompanies.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSelectCompanies.Location = New System.Drawing.Point(9, 123)
        Me.lblSelectCompanies.Name = "lblSelectCompanies"
        Me.lblSelectCompanies.Size = New System.Drawing.Size(148, 18)
        Me.lblSelectCompanies.TabIndex = 84
        Me.lblSelectCompanies.Tag = "controltitle"
        Me.lblSelectCompanies.Text = "Select Companies:"
        '
        'lstCompanies
        '
        Me.lstCompanies.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstCompanies.FormattingEnabled = True
        Me.lstCompanies.Location = New System.Drawing.Point(12, 153)
        Me.lstCompanies.Name = "lstCompanies"
        Me.lstCompanies.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstCompanies.Size = New System.Drawing.Size(250, 303)
        Me.lstCompanies.TabIndex = 83
        '
        'lblSection
        '
        Me.lblSection.AutoSize = True
        Me.lblSection.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSection.Location = New System.Drawing.Point(9, 87)
        Me.lblSection.Name = "lblSection"
        Me.lblSection.Size = New System.Drawing.Size(120, 18)
        Me.lblSection.TabIndex = 85
        Me.lblSection.Tag = "controltitle"
        Me.lblSection.Text = "Select Section:"
        '
        'cboSection
        '
        Me.cboSection.FormattingEnabled = True
        Me.cboSection.Location = New System.Drawing.Point(135, 88)
        Me.cboSection.Name = "cboSection"
        Me.cboSection.Size = New System.Drawing.Size(127, 21)
        Me.cboSection.TabIndex = 86
        '
        'lblPayFrequency
        '
        Me.lblPayFrequency.AutoSize = True
        Me.lblPayFrequency.BackColor = System.Drawing.Color.Transparent
        Me.lblPayFrequency.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.lblPayFrequency.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblPayFrequency.Location = New System.Drawing.Point(386, 154)
        Me.lblPayFrequency.Name = "lblPayFrequency"
        Me.lblPayFrequency.Size = New System.Drawing.Size(102, 20)
        Me.lblPayFrequency.TabIndex = 134
        Me.lblPayFrequency.Tag = "controltitle"
        Me.lblPayFrequency.Text = "Pay Frequency"
        '
        'cboPayPeriod
        '
        Me.cboPayPeriod.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.cboPayPeriod.FormattingEnabled = True
        Me.cboPayPeriod.Location = New System.Drawing.Point(496, 188)
        Me.cboPayPeriod.Name = "cboPayPeriod"
        Me.cboPayPeriod.Size = New System.Drawing.Size(50, 28)
        Me.cboPayPeriod.TabIndex = 136
        '
        'lblPayPeriod
        '
        Me.lblPayPeriod.AutoSize = True
        Me.lblPayPeriod.BackColor = System.Drawing.Color.Transparent
        Me.lblPayPeriod.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.lblPayPeriod.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblPayPeriod.Location = New System.Drawing.Point(412, 191)
        Me.lblPayPeriod.Name = "lblPayPeriod"
        Me.lblPayPeriod.Size = New System.Drawing.Size(76, 20)
        Me.lblPayPeriod.TabIndex = 133
        Me.lblPayPeriod.Tag = "controltitle"
        Me.lblPayPeriod.Text = "Tax Period"
        '
        'cboPayFrequency
        '
        Me.cboPayFrequency.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.cboPayFrequency.FormattingEnabled = True
        Me.cboPayFrequency.Location = New System.Drawing.Point(496, 151)
        Me.cboPayFrequency.Name = "cboPayFrequency"
        Me.cboPayFrequency.Size = New System.Drawing.Size(121, 28)
        Me.cboPayFrequency.TabIndex = 135
        '
        'lblIntro
        '
        Me.lblIntro.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblIntro.BackColor = System.Drawing.Color.Transparent
        Me.lblIntro.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.lblIntro.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblIntro.Location = New System.Drawing.Point(290, 82)
        Me.lblIntro.Name = "lblIntro"
        Me.lblIntro.Size = New System.Drawing.Size(451, 49)
        Me.lblIntro.TabIndex = 139
        Me.lblIntro.Tag = "h5"
        Me.lblIntro.Text = "Select the pay frequency and tax period for which the NEST Contributions message " & _
            "should be submitted."
        '
        'LoadingPanel
        '
        Me.LoadingPanel.BackColor = System.Drawing.Color.White
        Me.LoadingPanel.ErrorFormTitle = Nothing
        Me.LoadingPanel.ErrorList = Nothing
        Me.LoadingPanel.ErrorMessage = Nothing
        Me.LoadingPanel.ErrorPanelVisible = False
        Me.LoadingPanel.Location = New System.Drawing.Point(0, 72)
        Me.LoadingPanel.Message1 = Nothing
        Me.LoadingPanel.Message2 = Nothing
        Me.LoadingPanel.Message3 = Nothing
        Me.LoadingPanel.MessagePanelVisible = False
        Me.LoadingPanel.Name = "LoadingPanel"
        Me.LoadingPanel.Size = New System.Drawing.Size(775, 384)
        Me.LoadingPanel.TabIndex = 140
        '
        'frmNESTGlobalContributions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CausesValidation = False
        Me.ClientSize = New System.Drawing.Size(775, 574)
        Me.Controls.Add(Me.LoadingPanel)
        Me.Controls.Add(Me.lblIntro)
        Me.Controls.Add(Me.lblPayFrequency)
        Me.Controls.Add(Me.cboPayPeriod)
        Me.Controls.Add(Me.lblPayPeriod)
        Me.Controls.Add(Me.cboPayFrequency)
        Me.Controls.Add(Me.cboSection)
        Me.Controls.Add(Me.lblSection)
        Me.Controls.Add(Me.lblSelectCompanies)
        Me.Controls.Add(Me.lstCompanies)
        Me.Controls.Add(Me.pnlFooter)
        Me.Controls.Add(Me.pnlHeader)
        Me.Name = "frmNESTGlobalContributions"
        Me.Text = "Submit Contributions to NEST"
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlHeader.PerformLayout()
        Me.pnlFooter.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents pnlHeader As System.Windows.Forms.Panel
    Private WithEvents lblHeaderTitle As System.Windows.Forms.Label
    Private WithEvents pnlFooter As System.Windows.Forms.Panel
    Private WithEvents btnSubmitContributions As System.Windows.Forms.Button
    Private WithEvents btnClose As System.Windows.Forms.Button
    Private WithEvents pnlHR As System.Windows.Forms.Panel
    Friend WithEvents lblSelectCompanies As System.Windows.Forms.Label
    Friend WithEvents lstCompanies As System.Windows.Forms.ListBox
    Friend WithEvents lblSection As System.Windows.Forms.Label
    Friend WithEvents cboSection As System.Windows.Forms.ComboBox
    Private WithEvents lblPayFrequency As System.Windows.Forms.Label
    Private WithEvents cboPayPeriod As System.Windows.Forms.ComboBox
    Private WithEvents lblPayPeriod As System.Windows.Forms.Label
    Private WithEvents cboPayFrequency As System.Windows.Forms.ComboBox
    Private WithEvents lblIntro As System.Windows.Forms.Label
    Friend WithEvents LoadingPanel As NORSAVEL.LoadingPanel
End Class
