<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTemplate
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
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.pnlHeader = New System.Windows.Forms.Panel()
        Me.lblHeaderTitle = New System.Windows.Forms.Label()
        Me.btnHeaderAction = New System.Windows.Forms.Button()
        Me.pnlFooter = New System.Windows.Forms.Panel()
        Me.pnlHR = New System.Windows.Forms.Panel()
        Me.btnMainAction = New System.Windows.Forms.Button()
        Me.btnSubAction = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.cboCombo = New System.Windows.Forms.ComboBox()
        Me.dgvTemplate = New System.Windows.Forms.DataGridView()
        Me.lblControl = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.pnlHighlighted = New System.Windows.Forms.Panel()
        Me.btnTabSelected = New System.Windows.Forms.Button()
        Me.btnTabActive = New System.Windows.Forms.Button()
        Me.btnKPISelected = New System.Windows.Forms.Button()
        Me.btnKPIActive = New System.Windows.Forms.Button()
        Me.btnKPIWarningActive = New System.Windows.Forms.Button()
        Me.btnKPIWarningSelected = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.pnlNotification = New System.Windows.Forms.Panel()
        Me.lnkNotificationClose = New System.Windows.Forms.LinkLabel()
        Me.lnkNotificationDetails = New System.Windows.Forms.LinkLabel()
        Me.lblNotificationDescription = New System.Windows.Forms.Label()
        Me.btnTab = New System.Windows.Forms.Button()
        Dim Label6 As System.Windows.Forms.Label = New System.Windows.Forms.Label()
        Me.pnlHeader.SuspendLayout()
        Me.pnlFooter.SuspendLayout()
        CType(Me.dgvTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlNotification.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlHeader
        '
        Me.pnlHeader.AutoSize = True
        Me.pnlHeader.BackColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.pnlHeader.Controls.Add(Me.lblHeaderTitle)
        Me.pnlHeader.Controls.Add(Me.btnHeaderAction)
        Me.pnlHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlHeader.Location = New System.Drawing.Point(0, 0)
        Me.pnlHeader.MinimumSize = New System.Drawing.Size(60, 70)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(1068, 70)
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
        Me.lblHeaderTitle.Size = New System.Drawing.Size(154, 36)
        Me.lblHeaderTitle.TabIndex = 25
        Me.lblHeaderTitle.Tag = "headertitle"
        Me.lblHeaderTitle.Text = "Header Title"
        '
        'btnHeaderAction
        '
        Me.btnHeaderAction.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnHeaderAction.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnHeaderAction.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHeaderAction.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.btnHeaderAction.ForeColor = System.Drawing.Color.White
        Me.btnHeaderAction.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnHeaderAction.Location = New System.Drawing.Point(879, 18)
        Me.btnHeaderAction.Name = "btnHeaderAction"
        Me.btnHeaderAction.Size = New System.Drawing.Size(177, 33)
        Me.btnHeaderAction.TabIndex = 24
        Me.btnHeaderAction.TabStop = False
        Me.btnHeaderAction.Tag = "HeaderAction"
        Me.btnHeaderAction.Text = "Header Action"
        Me.btnHeaderAction.UseVisualStyleBackColor = True
        '
        'pnlFooter
        '
        Me.pnlFooter.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlFooter.Controls.Add(Me.pnlHR)
        Me.pnlFooter.Controls.Add(Me.btnMainAction)
        Me.pnlFooter.Controls.Add(Me.btnSubAction)
        Me.pnlFooter.Controls.Add(Me.btnClose)
        Me.pnlFooter.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlFooter.Location = New System.Drawing.Point(0, 666)
        Me.pnlFooter.Name = "pnlFooter"
        Me.pnlFooter.Size = New System.Drawing.Size(1068, 80)
        Me.pnlFooter.TabIndex = 82
        '
        'pnlHR
        '
        Me.pnlHR.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlHR.BackColor = System.Drawing.Color.LightGray
        Me.pnlHR.Location = New System.Drawing.Point(-11, 2)
        Me.pnlHR.Name = "pnlHR"
        Me.pnlHR.Size = New System.Drawing.Size(1100, 1)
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
        Me.btnMainAction.Location = New System.Drawing.Point(717, 20)
        Me.btnMainAction.Name = "btnMainAction"
        Me.btnMainAction.Size = New System.Drawing.Size(158, 42)
        Me.btnMainAction.TabIndex = 11
        Me.btnMainAction.Tag = "MainAction"
        Me.btnMainAction.Text = "Main Action"
        Me.btnMainAction.UseVisualStyleBackColor = False
        '
        'btnSubAction
        '
        Me.btnSubAction.BackColor = System.Drawing.Color.White
        Me.btnSubAction.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSubAction.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnSubAction.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSubAction.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnSubAction.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnSubAction.Location = New System.Drawing.Point(12, 18)
        Me.btnSubAction.Name = "btnSubAction"
        Me.btnSubAction.Size = New System.Drawing.Size(158, 42)
        Me.btnSubAction.TabIndex = 8
        Me.btnSubAction.Tag = "SubAction"
        Me.btnSubAction.Text = "Sub Action"
        Me.btnSubAction.UseVisualStyleBackColor = False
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
        Me.btnClose.Location = New System.Drawing.Point(885, 20)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(158, 42)
        Me.btnClose.TabIndex = 7
        Me.btnClose.Tag = "CancelAction"
        Me.btnClose.Text = "Close/Cancel"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'cboCombo
        '
        Me.cboCombo.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cboCombo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cboCombo.FormattingEnabled = True
        Me.cboCombo.Location = New System.Drawing.Point(140, 177)
        Me.cboCombo.MinimumSize = New System.Drawing.Size(50, 0)
        Me.cboCombo.Name = "cboCombo"
        Me.cboCombo.Size = New System.Drawing.Size(206, 23)
        Me.cboCombo.TabIndex = 83
        '
        'dgvTemplate
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvTemplate.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvTemplate.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvTemplate.DefaultCellStyle = DataGridViewCellStyle5
        Me.dgvTemplate.Location = New System.Drawing.Point(26, 423)
        Me.dgvTemplate.Name = "dgvTemplate"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvTemplate.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.dgvTemplate.Size = New System.Drawing.Size(536, 229)
        Me.dgvTemplate.TabIndex = 84
        '
        'lblControl
        '
        Me.lblControl.AutoSize = True
        Me.lblControl.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.lblControl.Location = New System.Drawing.Point(42, 178)
        Me.lblControl.Name = "lblControl"
        Me.lblControl.Size = New System.Drawing.Size(91, 20)
        Me.lblControl.TabIndex = 85
        Me.lblControl.Tag = "controltitle"
        Me.lblControl.Text = "Control Title"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 18.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(40, 222)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(162, 35)
        Me.Label1.TabIndex = 86
        Me.Label1.Tag = "h1"
        Me.Label1.Text = "Heading One"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 17.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(40, 274)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(149, 31)
        Me.Label2.TabIndex = 87
        Me.Label2.Tag = "h2"
        Me.Label2.Text = "Heading Two"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(41, 326)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(139, 28)
        Me.Label3.TabIndex = 88
        Me.Label3.Tag = "h3"
        Me.Label3.Text = "Heading Three"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(244, 232)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(113, 23)
        Me.Label4.TabIndex = 89
        Me.Label4.Tag = "h4"
        Me.Label4.Text = "Heading Four"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(245, 288)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 21)
        Me.Label5.TabIndex = 90
        Me.Label5.Tag = "h5"
        Me.Label5.Text = "Heading Five"
        '
        'Label6
        '
        Label6.AutoSize = True
        Label6.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Label6.Location = New System.Drawing.Point(245, 342)
        Label6.Name = "Label6"
        Label6.Size = New System.Drawing.Size(60, 13)
        Label6.TabIndex = 91
        Label6.Tag = ""
        Label6.Text = "Paragraph"
        '
        'pnlHighlighted
        '
        Me.pnlHighlighted.Location = New System.Drawing.Point(633, 423)
        Me.pnlHighlighted.Name = "pnlHighlighted"
        Me.pnlHighlighted.Size = New System.Drawing.Size(409, 229)
        Me.pnlHighlighted.TabIndex = 92
        Me.pnlHighlighted.Tag = "highlighted"
        '
        'btnTabSelected
        '
        Me.btnTabSelected.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnTabSelected.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTabSelected.FlatAppearance.BorderSize = 0
        Me.btnTabSelected.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTabSelected.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnTabSelected.ForeColor = System.Drawing.Color.White
        Me.btnTabSelected.Location = New System.Drawing.Point(411, 166)
        Me.btnTabSelected.Name = "btnTabSelected"
        Me.btnTabSelected.Size = New System.Drawing.Size(170, 42)
        Me.btnTabSelected.TabIndex = 93
        Me.btnTabSelected.Tag = "TabSelected"
        Me.btnTabSelected.Text = "Tab Selected"
        Me.btnTabSelected.UseVisualStyleBackColor = False
        '
        'btnTabActive
        '
        Me.btnTabActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.btnTabActive.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTabActive.FlatAppearance.BorderSize = 0
        Me.btnTabActive.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTabActive.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnTabActive.ForeColor = System.Drawing.Color.White
        Me.btnTabActive.Location = New System.Drawing.Point(411, 222)
        Me.btnTabActive.Name = "btnTabActive"
        Me.btnTabActive.Size = New System.Drawing.Size(170, 42)
        Me.btnTabActive.TabIndex = 94
        Me.btnTabActive.Tag = "TabActive"
        Me.btnTabActive.Text = "Tab Active"
        Me.btnTabActive.UseVisualStyleBackColor = False
        '
        'btnKPISelected
        '
        Me.btnKPISelected.BackColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.btnKPISelected.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnKPISelected.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.btnKPISelected.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnKPISelected.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnKPISelected.ForeColor = System.Drawing.Color.White
        Me.btnKPISelected.Location = New System.Drawing.Point(626, 166)
        Me.btnKPISelected.Name = "btnKPISelected"
        Me.btnKPISelected.Size = New System.Drawing.Size(148, 42)
        Me.btnKPISelected.TabIndex = 97
        Me.btnKPISelected.Tag = "KPISelected"
        Me.btnKPISelected.Text = "KPI Selected"
        Me.btnKPISelected.UseVisualStyleBackColor = False
        '
        'btnKPIActive
        '
        Me.btnKPIActive.BackColor = System.Drawing.Color.White
        Me.btnKPIActive.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnKPIActive.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnKPIActive.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnKPIActive.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnKPIActive.ForeColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.btnKPIActive.Location = New System.Drawing.Point(626, 222)
        Me.btnKPIActive.Name = "btnKPIActive"
        Me.btnKPIActive.Size = New System.Drawing.Size(148, 42)
        Me.btnKPIActive.TabIndex = 98
        Me.btnKPIActive.Tag = "KPIActive"
        Me.btnKPIActive.Text = "KPI Active"
        Me.btnKPIActive.UseVisualStyleBackColor = False
        '
        'btnKPIWarningActive
        '
        Me.btnKPIWarningActive.BackColor = System.Drawing.Color.White
        Me.btnKPIWarningActive.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnKPIWarningActive.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnKPIWarningActive.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnKPIWarningActive.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnKPIWarningActive.ForeColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(17, Byte), Integer), CType(CType(17, Byte), Integer))
        Me.btnKPIWarningActive.Location = New System.Drawing.Point(626, 285)
        Me.btnKPIWarningActive.Name = "btnKPIWarningActive"
        Me.btnKPIWarningActive.Size = New System.Drawing.Size(148, 42)
        Me.btnKPIWarningActive.TabIndex = 99
        Me.btnKPIWarningActive.Tag = "KPIWarningActive"
        Me.btnKPIWarningActive.Text = "KPI Warning"
        Me.btnKPIWarningActive.UseVisualStyleBackColor = False
        '
        'btnKPIWarningSelected
        '
        Me.btnKPIWarningSelected.BackColor = System.Drawing.Color.White
        Me.btnKPIWarningSelected.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnKPIWarningSelected.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnKPIWarningSelected.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnKPIWarningSelected.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnKPIWarningSelected.ForeColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(17, Byte), Integer), CType(CType(17, Byte), Integer))
        Me.btnKPIWarningSelected.Location = New System.Drawing.Point(626, 342)
        Me.btnKPIWarningSelected.Name = "btnKPIWarningSelected"
        Me.btnKPIWarningSelected.Size = New System.Drawing.Size(148, 42)
        Me.btnKPIWarningSelected.TabIndex = 101
        Me.btnKPIWarningSelected.Tag = "KPIWarningSelected"
        Me.btnKPIWarningSelected.Text = "KPIWarningSelected"
        Me.btnKPIWarningSelected.UseVisualStyleBackColor = False
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(865, 232)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(100, 20)
        Me.TextBox1.TabIndex = 102
        '
        'pnlNotification
        '
        Me.pnlNotification.BackColor = System.Drawing.Color.DodgerBlue
        Me.pnlNotification.Controls.Add(Me.lnkNotificationClose)
        Me.pnlNotification.Controls.Add(Me.lnkNotificationDetails)
        Me.pnlNotification.Controls.Add(Me.lblNotificationDescription)
        Me.pnlNotification.Location = New System.Drawing.Point(0, 77)
        Me.pnlNotification.Name = "pnlNotification"
        Me.pnlNotification.Size = New System.Drawing.Size(1068, 42)
        Me.pnlNotification.TabIndex = 103
        '
        'lnkNotificationClose
        '
        Me.lnkNotificationClose.ActiveLinkColor = System.Drawing.Color.White
        Me.lnkNotificationClose.AutoSize = True
        Me.lnkNotificationClose.DisabledLinkColor = System.Drawing.Color.White
        Me.lnkNotificationClose.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lnkNotificationClose.ForeColor = System.Drawing.Color.White
        Me.lnkNotificationClose.LinkColor = System.Drawing.Color.White
        Me.lnkNotificationClose.Location = New System.Drawing.Point(989, 12)
        Me.lnkNotificationClose.Name = "lnkNotificationClose"
        Me.lnkNotificationClose.Size = New System.Drawing.Size(67, 20)
        Me.lnkNotificationClose.TabIndex = 3
        Me.lnkNotificationClose.TabStop = True
        Me.lnkNotificationClose.Text = "lnkClose"
        '
        'lnkNotificationDetails
        '
        Me.lnkNotificationDetails.ActiveLinkColor = System.Drawing.Color.White
        Me.lnkNotificationDetails.AutoSize = True
        Me.lnkNotificationDetails.DisabledLinkColor = System.Drawing.Color.White
        Me.lnkNotificationDetails.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lnkNotificationDetails.ForeColor = System.Drawing.Color.White
        Me.lnkNotificationDetails.LinkColor = System.Drawing.Color.White
        Me.lnkNotificationDetails.Location = New System.Drawing.Point(273, 12)
        Me.lnkNotificationDetails.Name = "lnkNotificationDetails"
        Me.lnkNotificationDetails.Size = New System.Drawing.Size(162, 20)
        Me.lnkNotificationDetails.TabIndex = 2
        Me.lnkNotificationDetails.TabStop = True
        Me.lnkNotificationDetails.Text = "lnkNotificationDetails"
        '
        'lblNotificationDescription
        '
        Me.lblNotificationDescription.AutoSize = True
        Me.lblNotificationDescription.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lblNotificationDescription.ForeColor = System.Drawing.Color.White
        Me.lblNotificationDescription.Location = New System.Drawing.Point(60, 12)
        Me.lblNotificationDescription.Name = "lblNotificationDescription"
        Me.lblNotificationDescription.Size = New System.Drawing.Size(190, 20)
        Me.lblNotificationDescription.TabIndex = 1
        Me.lblNotificationDescription.Tag = "nostyle"
        Me.lblNotificationDescription.Text = "lblNotificationDescription"
        '
        'btnTab
        '
        Me.btnTab.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTab.BackColor = System.Drawing.Color.White
        Me.btnTab.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTab.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.btnTab.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTab.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnTab.ForeColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.btnTab.Location = New System.Drawing.Point(411, 277)
        Me.btnTab.Name = "btnTab"
        Me.btnTab.Size = New System.Drawing.Size(170, 42)
        Me.btnTab.TabIndex = 104
        Me.btnTab.Tag = "Tab"
        Me.btnTab.Text = "Tab"
        Me.btnTab.UseVisualStyleBackColor = False
        '
        'frmTemplate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1068, 746)
        Me.Controls.Add(Me.btnTab)
        Me.Controls.Add(Me.pnlNotification)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.btnKPIWarningSelected)
        Me.Controls.Add(Me.btnKPIWarningActive)
        Me.Controls.Add(Me.btnKPIActive)
        Me.Controls.Add(Me.btnKPISelected)
        Me.Controls.Add(Me.btnTabActive)
        Me.Controls.Add(Me.btnTabSelected)
        Me.Controls.Add(Me.pnlHighlighted)
        Me.Controls.Add(Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblControl)
        Me.Controls.Add(Me.dgvTemplate)
        Me.Controls.Add(Me.cboCombo)
        Me.Controls.Add(Me.pnlFooter)
        Me.Controls.Add(Me.pnlHeader)
        Me.Name = "frmTemplate"
        Me.Text = "frmTemplate"
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlHeader.PerformLayout()
        Me.pnlFooter.ResumeLayout(False)
        CType(Me.dgvTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlNotification.ResumeLayout(False)
        Me.pnlNotification.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents pnlHeader As System.Windows.Forms.Panel
    Private WithEvents lblHeaderTitle As System.Windows.Forms.Label
    Private WithEvents btnHeaderAction As System.Windows.Forms.Button
    Private WithEvents pnlFooter As System.Windows.Forms.Panel
    Private WithEvents btnMainAction As System.Windows.Forms.Button
    Private WithEvents btnSubAction As System.Windows.Forms.Button
    Private WithEvents btnClose As System.Windows.Forms.Button
    Private WithEvents pnlHR As System.Windows.Forms.Panel
    Private WithEvents cboCombo As System.Windows.Forms.ComboBox
    Friend WithEvents dgvTemplate As System.Windows.Forms.DataGridView
    Friend WithEvents lblControl As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents pnlHighlighted As System.Windows.Forms.Panel
    Private WithEvents btnTabSelected As System.Windows.Forms.Button
    Private WithEvents btnTabActive As System.Windows.Forms.Button
    Private WithEvents btnKPISelected As System.Windows.Forms.Button
    Private WithEvents btnKPIActive As System.Windows.Forms.Button
    Private WithEvents btnKPIWarningActive As System.Windows.Forms.Button
    Private WithEvents btnKPIWarningSelected As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents pnlNotification As System.Windows.Forms.Panel
    Friend WithEvents lnkNotificationClose As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkNotificationDetails As System.Windows.Forms.LinkLabel
    Private WithEvents lblNotificationDescription As System.Windows.Forms.Label
    Private WithEvents btnTab As System.Windows.Forms.Button
End Class
