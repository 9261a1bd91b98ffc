<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAEHealthCheck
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
        Me.pnlFooter = New System.Windows.Forms.Panel()
        Me.btnProcessAll = New System.Windows.Forms.Button()
        Me.btnProcessSelected = New System.Windows.Forms.Button()
        Me.pnlHR = New System.Windows.Forms.Panel()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.dgvAEHealthCheck = New System.Windows.Forms.DataGridView()
        Me.pnlHeader = New System.Windows.Forms.Panel()
        Me.lblHeaderTitle = New System.Windows.Forms.Label()
        Me.panel3 = New System.Windows.Forms.Panel()
        Me.panel1 = New System.Windows.Forms.Panel()
        Me.panel6 = New System.Windows.Forms.Panel()
        Me.panel7 = New System.Windows.Forms.Panel()
        Me.panel4 = New System.Windows.Forms.Panel()
        Me.pnlPaging = New System.Windows.Forms.Panel()
        Me.btnPage5 = New System.Windows.Forms.Button()
        Me.btnNext = New System.Windows.Forms.Button()
        Me.btnPage4 = New System.Windows.Forms.Button()
        Me.btnPrevious = New System.Windows.Forms.Button()
        Me.btnPage3 = New System.Windows.Forms.Button()
        Me.btnPage1 = New System.Windows.Forms.Button()
        Me.btnPage2 = New System.Windows.Forms.Button()
        Me.cboPageSize = New System.Windows.Forms.ComboBox()
        Me.panel5 = New System.Windows.Forms.Panel()
        Me.cboCompany = New System.Windows.Forms.ComboBox()
        Me.lblCompany = New System.Windows.Forms.Label()
        Me.pnlFooter.SuspendLayout()
        Me.pnlMain.SuspendLayout()
        CType(Me.dgvAEHealthCheck, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlHeader.SuspendLayout()
        Me.panel3.SuspendLayout()
        Me.panel6.SuspendLayout()
        Me.pnlPaging.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlFooter
        '
        Me.pnlFooter.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlFooter.Controls.Add(Me.btnProcessAll)
        Me.pnlFooter.Controls.Add(Me.btnProcessSelected)
        Me.pnlFooter.Controls.Add(Me.pnlHR)
        Me.pnlFooter.Controls.Add(Me.btnClose)
        Me.pnlFooter.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlFooter.Location = New System.Drawing.Point(0, 677)
        Me.pnlFooter.Name = "pnlFooter"
        Me.pnlFooter.Size = New System.Drawing.Size(1207, 72)
        Me.pnlFooter.TabIndex = 83
        '
        'btnProcessAll
        '
        Me.btnProcessAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnProcessAll.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnProcessAll.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnProcessAll.FlatAppearance.BorderSize = 0
        Me.btnProcessAll.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnProcessAll.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnProcessAll.ForeColor = System.Drawing.Color.White
        Me.btnProcessAll.Location = New System.Drawing.Point(709, 18)
        Me.btnProcessAll.Name = "btnProcessAll"
        Me.btnProcessAll.Size = New System.Drawing.Size(158, 42)
        Me.btnProcessAll.TabIndex = 15
        Me.btnProcessAll.Tag = "MainAction"
        Me.btnProcessAll.Text = "Process All"
        Me.btnProcessAll.UseVisualStyleBackColor = False
        '
        'btnProcessSelected
        '
        Me.btnProcessSelected.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnProcessSelected.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnProcessSelected.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnProcessSelected.FlatAppearance.BorderSize = 0
        Me.btnProcessSelected.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnProcessSelected.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnProcessSelected.ForeColor = System.Drawing.Color.White
        Me.btnProcessSelected.Location = New System.Drawing.Point(873, 18)
        Me.btnProcessSelected.Name = "btnProcessSelected"
        Me.btnProcessSelected.Size = New System.Drawing.Size(158, 42)
        Me.btnProcessSelected.TabIndex = 14
        Me.btnProcessSelected.Tag = "MainAction"
        Me.btnProcessSelected.Text = "Process Selected"
        Me.btnProcessSelected.UseVisualStyleBackColor = False
        '
        'pnlHR
        '
        Me.pnlHR.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlHR.BackColor = System.Drawing.Color.LightGray
        Me.pnlHR.Location = New System.Drawing.Point(-11, -6)
        Me.pnlHR.Name = "pnlHR"
        Me.pnlHR.Size = New System.Drawing.Size(1239, 1)
        Me.pnlHR.TabIndex = 13
        Me.pnlHR.Tag = "horizontalrule"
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
        Me.btnClose.Location = New System.Drawing.Point(1037, 18)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(158, 42)
        Me.btnClose.TabIndex = 7
        Me.btnClose.Tag = "CancelAction"
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'pnlMain
        '
        Me.pnlMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlMain.AutoScroll = True
        Me.pnlMain.BackColor = System.Drawing.Color.White
        Me.pnlMain.Controls.Add(Me.dgvAEHealthCheck)
        Me.pnlMain.Location = New System.Drawing.Point(0, 70)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(1207, 563)
        Me.pnlMain.TabIndex = 105
        '
        'dgvAEHealthCheck
        '
        Me.dgvAEHealthCheck.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvAEHealthCheck.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvAEHealthCheck.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvAEHealthCheck.DefaultCellStyle = DataGridViewCellStyle5
        Me.dgvAEHealthCheck.Location = New System.Drawing.Point(0, 0)
        Me.dgvAEHealthCheck.Name = "dgvAEHealthCheck"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvAEHealthCheck.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.dgvAEHealthCheck.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvAEHealthCheck.Size = New System.Drawing.Size(1207, 560)
        Me.dgvAEHealthCheck.TabIndex = 130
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
        Me.pnlHeader.Size = New System.Drawing.Size(1207, 70)
        Me.pnlHeader.TabIndex = 106
        '
        'lblHeaderTitle
        '
        Me.lblHeaderTitle.AutoSize = True
        Me.lblHeaderTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblHeaderTitle.Font = New System.Drawing.Font("Segoe UI", 19.0!)
        Me.lblHeaderTitle.ForeColor = System.Drawing.Color.White
        Me.lblHeaderTitle.Location = New System.Drawing.Point(11, 16)
        Me.lblHeaderTitle.Name = "lblHeaderTitle"
        Me.lblHeaderTitle.Size = New System.Drawing.Size(204, 36)
        Me.lblHeaderTitle.TabIndex = 25
        Me.lblHeaderTitle.Tag = "headertitle"
        Me.lblHeaderTitle.Text = "AE Health Check"
        '
        'panel3
        '
        Me.panel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panel3.Controls.Add(Me.lblCompany)
        Me.panel3.Controls.Add(Me.cboCompany)
        Me.panel3.Controls.Add(Me.panel1)
        Me.panel3.Controls.Add(Me.panel6)
        Me.panel3.Controls.Add(Me.panel4)
        Me.panel3.Controls.Add(Me.pnlPaging)
        Me.panel3.Controls.Add(Me.panel5)
        Me.panel3.Location = New System.Drawing.Point(0, 633)
        Me.panel3.Name = "panel3"
        Me.panel3.Size = New System.Drawing.Size(1207, 38)
        Me.panel3.TabIndex = 179
        '
        'panel1
        '
        Me.panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panel1.BackColor = System.Drawing.Color.LightGray
        Me.panel1.Location = New System.Drawing.Point(3, 37)
        Me.panel1.Name = "panel1"
        Me.panel1.Size = New System.Drawing.Size(1281, 1)
        Me.panel1.TabIndex = 89
        '
        'panel6
        '
        Me.panel6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panel6.BackColor = System.Drawing.Color.LightGray
        Me.panel6.Controls.Add(Me.panel7)
        Me.panel6.Location = New System.Drawing.Point(-37, -4)
        Me.panel6.Name = "panel6"
        Me.panel6.Size = New System.Drawing.Size(1281, 1)
        Me.panel6.TabIndex = 90
        '
        'panel7
        '
        Me.panel7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panel7.BackColor = System.Drawing.Color.LightGray
        Me.panel7.Location = New System.Drawing.Point(0, 43)
        Me.panel7.Name = "panel7"
        Me.panel7.Size = New System.Drawing.Size(1281, 1)
        Me.panel7.TabIndex = 89
        '
        'panel4
        '
        Me.panel4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panel4.BackColor = System.Drawing.Color.LightGray
        Me.panel4.Location = New System.Drawing.Point(3, 45)
        Me.panel4.Name = "panel4"
        Me.panel4.Size = New System.Drawing.Size(1281, 1)
        Me.panel4.TabIndex = 89
        '
        'pnlPaging
        '
        Me.pnlPaging.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlPaging.Controls.Add(Me.btnPage5)
        Me.pnlPaging.Controls.Add(Me.btnNext)
        Me.pnlPaging.Controls.Add(Me.btnPage4)
        Me.pnlPaging.Controls.Add(Me.btnPrevious)
        Me.pnlPaging.Controls.Add(Me.btnPage3)
        Me.pnlPaging.Controls.Add(Me.btnPage1)
        Me.pnlPaging.Controls.Add(Me.btnPage2)
        Me.pnlPaging.Controls.Add(Me.cboPageSize)
        Me.pnlPaging.Location = New System.Drawing.Point(859, 0)
        Me.pnlPaging.Name = "pnlPaging"
        Me.pnlPaging.Size = New System.Drawing.Size(319, 37)
        Me.pnlPaging.TabIndex = 88
        '
        'btnPage5
        '
        Me.btnPage5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPage5.BackColor = System.Drawing.Color.White
        Me.btnPage5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPage5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPage5.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPage5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnPage5.Location = New System.Drawing.Point(247, 3)
        Me.btnPage5.Name = "btnPage5"
        Me.btnPage5.Size = New System.Drawing.Size(30, 30)
        Me.btnPage5.TabIndex = 117
        Me.btnPage5.Text = "5"
        Me.btnPage5.UseVisualStyleBackColor = False
        '
        'btnNext
        '
        Me.btnNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNext.BackColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.btnNext.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnNext.FlatAppearance.BorderSize = 0
        Me.btnNext.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNext.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNext.ForeColor = System.Drawing.Color.White
        Me.btnNext.Location = New System.Drawing.Point(283, 3)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(33, 30)
        Me.btnNext.TabIndex = 10
        Me.btnNext.Text = ">>"
        Me.btnNext.UseVisualStyleBackColor = False
        '
        'btnPage4
        '
        Me.btnPage4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPage4.BackColor = System.Drawing.Color.White
        Me.btnPage4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPage4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPage4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPage4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnPage4.Location = New System.Drawing.Point(211, 3)
        Me.btnPage4.Name = "btnPage4"
        Me.btnPage4.Size = New System.Drawing.Size(30, 30)
        Me.btnPage4.TabIndex = 116
        Me.btnPage4.Text = "4"
        Me.btnPage4.UseVisualStyleBackColor = False
        '
        'btnPrevious
        '
        Me.btnPrevious.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPrevious.BackColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.btnPrevious.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPrevious.FlatAppearance.BorderSize = 0
        Me.btnPrevious.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrevious.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrevious.ForeColor = System.Drawing.Color.White
        Me.btnPrevious.Location = New System.Drawing.Point(64, 3)
        Me.btnPrevious.Name = "btnPrevious"
        Me.btnPrevious.Size = New System.Drawing.Size(33, 30)
        Me.btnPrevious.TabIndex = 9
        Me.btnPrevious.Text = "<<"
        Me.btnPrevious.UseVisualStyleBackColor = False
        '
        'btnPage3
        '
        Me.btnPage3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPage3.BackColor = System.Drawing.Color.White
        Me.btnPage3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPage3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPage3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPage3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnPage3.Location = New System.Drawing.Point(175, 3)
        Me.btnPage3.Name = "btnPage3"
        Me.btnPage3.Size = New System.Drawing.Size(30, 30)
        Me.btnPage3.TabIndex = 115
        Me.btnPage3.Text = "3"
        Me.btnPage3.UseVisualStyleBackColor = False
        '
        'btnPage1
        '
        Me.btnPage1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPage1.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnPage1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPage1.FlatAppearance.BorderSize = 0
        Me.btnPage1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPage1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPage1.ForeColor = System.Drawing.Color.White
        Me.btnPage1.Location = New System.Drawing.Point(103, 3)
        Me.btnPage1.Name = "btnPage1"
        Me.btnPage1.Size = New System.Drawing.Size(30, 30)
        Me.btnPage1.TabIndex = 8
        Me.btnPage1.Text = "1"
        Me.btnPage1.UseVisualStyleBackColor = False
        '
        'btnPage2
        '
        Me.btnPage2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPage2.BackColor = System.Drawing.Color.White
        Me.btnPage2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPage2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPage2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPage2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnPage2.Location = New System.Drawing.Point(139, 3)
        Me.btnPage2.Name = "btnPage2"
        Me.btnPage2.Size = New System.Drawing.Size(30, 30)
        Me.btnPage2.TabIndex = 114
        Me.btnPage2.Text = "2"
        Me.btnPage2.UseVisualStyleBackColor = False
        '
        'cboPageSize
        '
        Me.cboPageSize.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboPageSize.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cboPageSize.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cboPageSize.FormattingEnabled = True
        Me.cboPageSize.Items.AddRange(New Object() {"25", "50", "75", "100", "125", "150", "175", "200"})
        Me.cboPageSize.Location = New System.Drawing.Point(8, 6)
        Me.cboPageSize.MinimumSize = New System.Drawing.Size(50, 0)
        Me.cboPageSize.Name = "cboPageSize"
        Me.cboPageSize.Size = New System.Drawing.Size(50, 23)
        Me.cboPageSize.TabIndex = 59
        '
        'panel5
        '
        Me.panel5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.panel5.Location = New System.Drawing.Point(847, 7)
        Me.panel5.Name = "panel5"
        Me.panel5.Size = New System.Drawing.Size(2, 26)
        Me.panel5.TabIndex = 61
        '
        'cboCompany
        '
        Me.cboCompany.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboCompany.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cboCompany.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cboCompany.FormattingEnabled = True
        Me.cboCompany.Items.AddRange(New Object() {"25", "50", "75", "100", "125", "150", "175", "200"})
        Me.cboCompany.Location = New System.Drawing.Point(101, 8)
        Me.cboCompany.MinimumSize = New System.Drawing.Size(50, 0)
        Me.cboCompany.Name = "cboCompany"
        Me.cboCompany.Size = New System.Drawing.Size(290, 23)
        Me.cboCompany.TabIndex = 91
        '
        'lblCompany
        '
        Me.lblCompany.AutoSize = True
        Me.lblCompany.Font = New System.Drawing.Font("Segoe UI", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompany.Location = New System.Drawing.Point(12, 7)
        Me.lblCompany.Name = "lblCompany"
        Me.lblCompany.Size = New System.Drawing.Size(83, 23)
        Me.lblCompany.TabIndex = 92
        Me.lblCompany.Tag = "h4"
        Me.lblCompany.Text = "Company"
        '
        'frmAEHealthCheck
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1207, 749)
        Me.Controls.Add(Me.panel3)
        Me.Controls.Add(Me.pnlHeader)
        Me.Controls.Add(Me.pnlMain)
        Me.Controls.Add(Me.pnlFooter)
        Me.Name = "frmAEHealthCheck"
        Me.Text = "frmAEHealthCheck"
        Me.pnlFooter.ResumeLayout(False)
        Me.pnlMain.ResumeLayout(False)
        CType(Me.dgvAEHealthCheck, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlHeader.PerformLayout()
        Me.panel3.ResumeLayout(False)
        Me.panel3.PerformLayout()
        Me.panel6.ResumeLayout(False)
        Me.pnlPaging.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents pnlFooter As System.Windows.Forms.Panel
    Private WithEvents btnProcessSelected As System.Windows.Forms.Button
    Private WithEvents pnlHR As System.Windows.Forms.Panel
    Private WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Private WithEvents pnlHeader As System.Windows.Forms.Panel
    Private WithEvents lblHeaderTitle As System.Windows.Forms.Label
    Friend WithEvents dgvAEHealthCheck As System.Windows.Forms.DataGridView
    Private WithEvents panel3 As System.Windows.Forms.Panel
    Private WithEvents panel1 As System.Windows.Forms.Panel
    Private WithEvents panel6 As System.Windows.Forms.Panel
    Private WithEvents panel7 As System.Windows.Forms.Panel
    Private WithEvents panel4 As System.Windows.Forms.Panel
    Private WithEvents pnlPaging As System.Windows.Forms.Panel
    Private WithEvents btnPage5 As System.Windows.Forms.Button
    Private WithEvents btnNext As System.Windows.Forms.Button
    Private WithEvents btnPage4 As System.Windows.Forms.Button
    Private WithEvents btnPrevious As System.Windows.Forms.Button
    Private WithEvents btnPage3 As System.Windows.Forms.Button
    Private WithEvents btnPage1 As System.Windows.Forms.Button
    Private WithEvents btnPage2 As System.Windows.Forms.Button
    Private WithEvents cboPageSize As System.Windows.Forms.ComboBox
    Private WithEvents panel5 As System.Windows.Forms.Panel
    Private WithEvents btnProcessAll As System.Windows.Forms.Button
    Private WithEvents cboCompany As System.Windows.Forms.ComboBox
    Friend WithEvents lblCompany As System.Windows.Forms.Label
End Class
