<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDataSecurityManagement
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.pnlHR = New System.Windows.Forms.Panel()
        Me.pnlFooter = New System.Windows.Forms.Panel()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnSetPasswords = New System.Windows.Forms.Button()
        Me.btnExport = New System.Windows.Forms.Button()
        Me.pnlContainer = New System.Windows.Forms.Panel()
        Me.pnlEmployeesDGV = New System.Windows.Forms.Panel()
        Me.dgvEmployeePasswords = New System.Windows.Forms.DataGridView()
        Me.rbEmployees = New System.Windows.Forms.RadioButton()
        Me.rbCompanies = New System.Windows.Forms.RadioButton()
        Me.pnlNoDatagridRows = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.pnlCompaniesDGV = New System.Windows.Forms.Panel()
        Me.dgvCompanyPasswords = New System.Windows.Forms.DataGridView()
        Me.pnlHeader = New System.Windows.Forms.Panel()
        Me.lblHeaderTitle = New System.Windows.Forms.Label()
        Me.pnlEmployees = New System.Windows.Forms.Panel()
        Me.cboEmployeeCompany = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboEmployeeSection = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pnlCompanies = New System.Windows.Forms.Panel()
        Me.cboCompanySection = New System.Windows.Forms.ComboBox()
        Me.lblSection = New System.Windows.Forms.Label()
        Me.pnlFooter.SuspendLayout()
        Me.pnlContainer.SuspendLayout()
        Me.pnlEmployeesDGV.SuspendLayout()
        CType(Me.dgvEmployeePasswords, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlNoDatagridRows.SuspendLayout()
        Me.pnlCompaniesDGV.SuspendLayout()
        CType(Me.dgvCompanyPasswords, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlHeader.SuspendLayout()
        Me.pnlEmployees.SuspendLayout()
        Me.pnlCompanies.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlHR
        '
        Me.pnlHR.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlHR.BackColor = System.Drawing.Color.LightGray
        Me.pnlHR.Location = New System.Drawing.Point(-11, 2)
        Me.pnlHR.Name = "pnlHR"
        Me.pnlHR.Size = New System.Drawing.Size(904, 1)
        Me.pnlHR.TabIndex = 13
        Me.pnlHR.Tag = "horizontalrule"
        '
        'pnlFooter
        '
        Me.pnlFooter.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlFooter.Controls.Add(Me.btnClose)
        Me.pnlFooter.Controls.Add(Me.btnSetPasswords)
        Me.pnlFooter.Controls.Add(Me.btnExport)
        Me.pnlFooter.Controls.Add(Me.pnlHR)
        Me.pnlFooter.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlFooter.Location = New System.Drawing.Point(0, 521)
        Me.pnlFooter.Name = "pnlFooter"
        Me.pnlFooter.Size = New System.Drawing.Size(872, 80)
        Me.pnlFooter.TabIndex = 89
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
        Me.btnClose.Location = New System.Drawing.Point(702, 19)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(158, 42)
        Me.btnClose.TabIndex = 14
        Me.btnClose.Tag = "CancelAction"
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'btnSetPasswords
        '
        Me.btnSetPasswords.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSetPasswords.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnSetPasswords.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSetPasswords.FlatAppearance.BorderSize = 0
        Me.btnSetPasswords.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSetPasswords.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnSetPasswords.ForeColor = System.Drawing.Color.White
        Me.btnSetPasswords.Location = New System.Drawing.Point(354, 19)
        Me.btnSetPasswords.Name = "btnSetPasswords"
        Me.btnSetPasswords.Size = New System.Drawing.Size(178, 42)
        Me.btnSetPasswords.TabIndex = 1
        Me.btnSetPasswords.Tag = "MainAction"
        Me.btnSetPasswords.Text = "Generate Passwords"
        Me.btnSetPasswords.UseVisualStyleBackColor = False
        '
        'btnExport
        '
        Me.btnExport.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExport.BackColor = System.Drawing.Color.White
        Me.btnExport.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnExport.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnExport.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExport.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnExport.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnExport.Location = New System.Drawing.Point(538, 19)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(158, 42)
        Me.btnExport.TabIndex = 3
        Me.btnExport.Tag = "SubAction"
        Me.btnExport.Text = "Export All"
        Me.btnExport.UseVisualStyleBackColor = False
        '
        'pnlContainer
        '
        Me.pnlContainer.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlContainer.AutoScroll = True
        Me.pnlContainer.Controls.Add(Me.pnlEmployeesDGV)
        Me.pnlContainer.Controls.Add(Me.rbEmployees)
        Me.pnlContainer.Controls.Add(Me.rbCompanies)
        Me.pnlContainer.Controls.Add(Me.pnlNoDatagridRows)
        Me.pnlContainer.Controls.Add(Me.pnlCompaniesDGV)
        Me.pnlContainer.Controls.Add(Me.pnlHeader)
        Me.pnlContainer.Controls.Add(Me.pnlEmployees)
        Me.pnlContainer.Controls.Add(Me.pnlCompanies)
        Me.pnlContainer.Location = New System.Drawing.Point(0, 0)
        Me.pnlContainer.Name = "pnlContainer"
        Me.pnlContainer.Size = New System.Drawing.Size(872, 521)
        Me.pnlContainer.TabIndex = 90
        '
        'pnlEmployeesDGV
        '
        Me.pnlEmployeesDGV.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlEmployeesDGV.AutoScroll = True
        Me.pnlEmployeesDGV.Controls.Add(Me.dgvEmployeePasswords)
        Me.pnlEmployeesDGV.Location = New System.Drawing.Point(12, 130)
        Me.pnlEmployeesDGV.Name = "pnlEmployeesDGV"
        Me.pnlEmployeesDGV.Size = New System.Drawing.Size(846, 379)
        Me.pnlEmployeesDGV.TabIndex = 6238
        '
        'dgvEmployeePasswords
        '
        Me.dgvEmployeePasswords.AllowUserToAddRows = False
        Me.dgvEmployeePasswords.AllowUserToDeleteRows = False
        Me.dgvEmployeePasswords.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvEmployeePasswords.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvEmployeePasswords.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvEmployeePasswords.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvEmployeePasswords.Location = New System.Drawing.Point(3, 3)
        Me.dgvEmployeePasswords.Name = "dgvEmployeePasswords"
        Me.dgvEmployeePasswords.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvEmployeePasswords.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvEmployeePasswords.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvEmployeePasswords.Size = New System.Drawing.Size(841, 376)
        Me.dgvEmployeePasswords.TabIndex = 50
        '
        'rbEmployees
        '
        Me.rbEmployees.AutoSize = True
        Me.rbEmployees.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.rbEmployees.Location = New System.Drawing.Point(123, 91)
        Me.rbEmployees.Name = "rbEmployees"
        Me.rbEmployees.Size = New System.Drawing.Size(92, 23)
        Me.rbEmployees.TabIndex = 89
        Me.rbEmployees.TabStop = True
        Me.rbEmployees.Text = "Employees"
        Me.rbEmployees.UseVisualStyleBackColor = True
        '
        'rbCompanies
        '
        Me.rbCompanies.AutoSize = True
        Me.rbCompanies.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.rbCompanies.Location = New System.Drawing.Point(15, 91)
        Me.rbCompanies.Name = "rbCompanies"
        Me.rbCompanies.Size = New System.Drawing.Size(95, 23)
        Me.rbCompanies.TabIndex = 88
        Me.rbCompanies.TabStop = True
        Me.rbCompanies.Text = "Companies"
        Me.rbCompanies.UseVisualStyleBackColor = True
        '
        'pnlNoDatagridRows
        '
        Me.pnlNoDatagridRows.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlNoDatagridRows.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlNoDatagridRows.Controls.Add(Me.Label7)
        Me.pnlNoDatagridRows.Controls.Add(Me.Label8)
        Me.pnlNoDatagridRows.ForeColor = System.Drawing.Color.Gray
        Me.pnlNoDatagridRows.Location = New System.Drawing.Point(12, 134)
        Me.pnlNoDatagridRows.Name = "pnlNoDatagridRows"
        Me.pnlNoDatagridRows.Size = New System.Drawing.Size(845, 379)
        Me.pnlNoDatagridRows.TabIndex = 6237
        Me.pnlNoDatagridRows.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(26, 46)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(516, 20)
        Me.Label7.TabIndex = 86
        Me.Label7.Tag = "H5"
        Me.Label7.Text = "There are no companies or employees which require attention in this section."
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(26, 15)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(144, 21)
        Me.Label8.TabIndex = 85
        Me.Label8.Tag = "H4"
        Me.Label8.Text = "No items to display"
        '
        'pnlCompaniesDGV
        '
        Me.pnlCompaniesDGV.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlCompaniesDGV.AutoScroll = True
        Me.pnlCompaniesDGV.Controls.Add(Me.dgvCompanyPasswords)
        Me.pnlCompaniesDGV.Location = New System.Drawing.Point(13, 134)
        Me.pnlCompaniesDGV.Name = "pnlCompaniesDGV"
        Me.pnlCompaniesDGV.Size = New System.Drawing.Size(846, 379)
        Me.pnlCompaniesDGV.TabIndex = 87
        '
        'dgvCompanyPasswords
        '
        Me.dgvCompanyPasswords.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvCompanyPasswords.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvCompanyPasswords.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvCompanyPasswords.DefaultCellStyle = DataGridViewCellStyle5
        Me.dgvCompanyPasswords.Location = New System.Drawing.Point(3, 3)
        Me.dgvCompanyPasswords.Name = "dgvCompanyPasswords"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvCompanyPasswords.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.dgvCompanyPasswords.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvCompanyPasswords.Size = New System.Drawing.Size(841, 376)
        Me.dgvCompanyPasswords.TabIndex = 50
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
        Me.pnlHeader.Size = New System.Drawing.Size(872, 70)
        Me.pnlHeader.TabIndex = 72
        '
        'lblHeaderTitle
        '
        Me.lblHeaderTitle.AutoSize = True
        Me.lblHeaderTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblHeaderTitle.Font = New System.Drawing.Font("Segoe UI", 19.0!)
        Me.lblHeaderTitle.ForeColor = System.Drawing.Color.White
        Me.lblHeaderTitle.Location = New System.Drawing.Point(8, 16)
        Me.lblHeaderTitle.Name = "lblHeaderTitle"
        Me.lblHeaderTitle.Size = New System.Drawing.Size(327, 36)
        Me.lblHeaderTitle.TabIndex = 25
        Me.lblHeaderTitle.Tag = "headertitle"
        Me.lblHeaderTitle.Text = "Data Security Management"
        '
        'pnlEmployees
        '
        Me.pnlEmployees.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlEmployees.Controls.Add(Me.cboEmployeeCompany)
        Me.pnlEmployees.Controls.Add(Me.Label2)
        Me.pnlEmployees.Controls.Add(Me.cboEmployeeSection)
        Me.pnlEmployees.Controls.Add(Me.Label1)
        Me.pnlEmployees.Location = New System.Drawing.Point(292, 76)
        Me.pnlEmployees.Name = "pnlEmployees"
        Me.pnlEmployees.Size = New System.Drawing.Size(567, 51)
        Me.pnlEmployees.TabIndex = 93
        '
        'cboEmployeeCompany
        '
        Me.cboEmployeeCompany.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.cboEmployeeCompany.FormattingEnabled = True
        Me.cboEmployeeCompany.Location = New System.Drawing.Point(377, 13)
        Me.cboEmployeeCompany.Name = "cboEmployeeCompany"
        Me.cboEmployeeCompany.Size = New System.Drawing.Size(187, 25)
        Me.cboEmployeeCompany.TabIndex = 92
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label2.Location = New System.Drawing.Point(301, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(75, 20)
        Me.Label2.TabIndex = 93
        Me.Label2.Tag = "controltitle"
        Me.Label2.Text = "Company:"
        '
        'cboEmployeeSection
        '
        Me.cboEmployeeSection.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.cboEmployeeSection.FormattingEnabled = True
        Me.cboEmployeeSection.Location = New System.Drawing.Point(99, 13)
        Me.cboEmployeeSection.Name = "cboEmployeeSection"
        Me.cboEmployeeSection.Size = New System.Drawing.Size(187, 25)
        Me.cboEmployeeSection.TabIndex = 90
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label1.Location = New System.Drawing.Point(38, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 20)
        Me.Label1.TabIndex = 91
        Me.Label1.Tag = "controltitle"
        Me.Label1.Text = "Section:"
        '
        'pnlCompanies
        '
        Me.pnlCompanies.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlCompanies.Controls.Add(Me.cboCompanySection)
        Me.pnlCompanies.Controls.Add(Me.lblSection)
        Me.pnlCompanies.Location = New System.Drawing.Point(549, 76)
        Me.pnlCompanies.Name = "pnlCompanies"
        Me.pnlCompanies.Size = New System.Drawing.Size(308, 51)
        Me.pnlCompanies.TabIndex = 92
        '
        'cboCompanySection
        '
        Me.cboCompanySection.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.cboCompanySection.FormattingEnabled = True
        Me.cboCompanySection.Location = New System.Drawing.Point(118, 13)
        Me.cboCompanySection.Name = "cboCompanySection"
        Me.cboCompanySection.Size = New System.Drawing.Size(187, 25)
        Me.cboCompanySection.TabIndex = 90
        '
        'lblSection
        '
        Me.lblSection.AutoSize = True
        Me.lblSection.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.lblSection.Location = New System.Drawing.Point(51, 16)
        Me.lblSection.Name = "lblSection"
        Me.lblSection.Size = New System.Drawing.Size(61, 20)
        Me.lblSection.TabIndex = 91
        Me.lblSection.Tag = "controltitle"
        Me.lblSection.Text = "Section:"
        '
        'frmDataSecurityManagement
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(872, 601)
        Me.Controls.Add(Me.pnlFooter)
        Me.Controls.Add(Me.pnlContainer)
        Me.Name = "frmDataSecurityManagement"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Data Security Management"
        Me.pnlFooter.ResumeLayout(False)
        Me.pnlContainer.ResumeLayout(False)
        Me.pnlContainer.PerformLayout()
        Me.pnlEmployeesDGV.ResumeLayout(False)
        CType(Me.dgvEmployeePasswords, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlNoDatagridRows.ResumeLayout(False)
        Me.pnlNoDatagridRows.PerformLayout()
        Me.pnlCompaniesDGV.ResumeLayout(False)
        CType(Me.dgvCompanyPasswords, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlHeader.PerformLayout()
        Me.pnlEmployees.ResumeLayout(False)
        Me.pnlEmployees.PerformLayout()
        Me.pnlCompanies.ResumeLayout(False)
        Me.pnlCompanies.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents pnlHR As System.Windows.Forms.Panel
    Private WithEvents pnlFooter As System.Windows.Forms.Panel
    Private WithEvents btnSetPasswords As System.Windows.Forms.Button
    Private WithEvents pnlContainer As System.Windows.Forms.Panel
    Private WithEvents btnExport As System.Windows.Forms.Button
    Private WithEvents btnClose As System.Windows.Forms.Button
    Private WithEvents pnlHeader As System.Windows.Forms.Panel
    Private WithEvents lblHeaderTitle As System.Windows.Forms.Label
    Friend WithEvents rbEmployees As System.Windows.Forms.RadioButton
    Friend WithEvents rbCompanies As System.Windows.Forms.RadioButton
    Friend WithEvents pnlCompaniesDGV As System.Windows.Forms.Panel
    Friend WithEvents dgvCompanyPasswords As System.Windows.Forms.DataGridView
    Friend WithEvents cboCompanySection As System.Windows.Forms.ComboBox
    Friend WithEvents lblSection As System.Windows.Forms.Label
    Friend WithEvents pnlCompanies As System.Windows.Forms.Panel
    Friend WithEvents pnlEmployees As System.Windows.Forms.Panel
    Friend WithEvents cboEmployeeCompany As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboEmployeeSection As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents pnlNoDatagridRows As System.Windows.Forms.Panel
    Private WithEvents Label7 As System.Windows.Forms.Label
    Private WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents pnlEmployeesDGV As System.Windows.Forms.Panel
    Friend WithEvents dgvEmployeePasswords As System.Windows.Forms.DataGridView
End Class
