<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCompanyInvoiceStatus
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
        Me.pnlHeader = New System.Windows.Forms.Panel()
        Me.lblHeaderTitle = New System.Windows.Forms.Label()
        Me.pnlFooter = New System.Windows.Forms.Panel()
        Me.btnClearInvoice = New System.Windows.Forms.Button()
        Me.btnEditInvoice = New System.Windows.Forms.Button()
        Me.pnlHR = New System.Windows.Forms.Panel()
        Me.btnGenerateInvoices = New System.Windows.Forms.Button()
        Me.btnCreateInvoice = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.dgvCompanies = New System.Windows.Forms.DataGridView()
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.pnlNoDatagridRows = New System.Windows.Forms.Panel()
        Me.btnConfigure = New System.Windows.Forms.Button()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.pnlPaging = New System.Windows.Forms.Panel()
        Me.btnPage5 = New System.Windows.Forms.Button()
        Me.btnNext = New System.Windows.Forms.Button()
        Me.btnPage4 = New System.Windows.Forms.Button()
        Me.btnPrevious = New System.Windows.Forms.Button()
        Me.btnPage3 = New System.Windows.Forms.Button()
        Me.btnPage1 = New System.Windows.Forms.Button()
        Me.btnPage2 = New System.Windows.Forms.Button()
        Me.cboPageSize = New System.Windows.Forms.ComboBox()
        Me.pnlContainer = New System.Windows.Forms.Panel()
        Me.lblFirstElement = New System.Windows.Forms.Label()
        Me.cboSection = New System.Windows.Forms.ComboBox()
        Me.lblInvoiceSearchFrom = New System.Windows.Forms.Label()
        Me.pnlHeader.SuspendLayout()
        Me.pnlFooter.SuspendLayout()
        CType(Me.dgvCompanies, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlMain.SuspendLayout()
        Me.pnlNoDatagridRows.SuspendLayout()
        Me.pnlPaging.SuspendLayout()
        Me.pnlContainer.SuspendLayout()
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
        Me.pnlHeader.Size = New System.Drawing.Size(1049, 70)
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
        Me.lblHeaderTitle.Size = New System.Drawing.Size(289, 36)
        Me.lblHeaderTitle.TabIndex = 25
        Me.lblHeaderTitle.Tag = "headertitle"
        Me.lblHeaderTitle.Text = "Company Invoice Status"
        '
        'pnlFooter
        '
        Me.pnlFooter.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlFooter.Controls.Add(Me.btnClearInvoice)
        Me.pnlFooter.Controls.Add(Me.btnEditInvoice)
        Me.pnlFooter.Controls.Add(Me.pnlHR)
        Me.pnlFooter.Controls.Add(Me.btnGenerateInvoices)
        Me.pnlFooter.Controls.Add(Me.btnCreateInvoice)
        Me.pnlFooter.Controls.Add(Me.btnClose)
        Me.pnlFooter.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlFooter.Location = New System.Drawing.Point(0, 666)
        Me.pnlFooter.Name = "pnlFooter"
        Me.pnlFooter.Size = New System.Drawing.Size(1049, 80)
        Me.pnlFooter.TabIndex = 82
        '
        'btnClearInvoice
        '
        Me.btnClearInvoice.BackColor = System.Drawing.Color.White
        Me.btnClearInvoice.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnClearInvoice.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnClearInvoice.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClearInvoice.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnClearInvoice.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnClearInvoice.Location = New System.Drawing.Point(179, 18)
        Me.btnClearInvoice.Name = "btnClearInvoice"
        Me.btnClearInvoice.Size = New System.Drawing.Size(158, 42)
        Me.btnClearInvoice.TabIndex = 15
        Me.btnClearInvoice.Tag = "SubAction"
        Me.btnClearInvoice.Text = "Clear Invoice"
        Me.btnClearInvoice.UseVisualStyleBackColor = False
        '
        'btnEditInvoice
        '
        Me.btnEditInvoice.BackColor = System.Drawing.Color.White
        Me.btnEditInvoice.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnEditInvoice.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnEditInvoice.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEditInvoice.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnEditInvoice.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnEditInvoice.Location = New System.Drawing.Point(15, 18)
        Me.btnEditInvoice.Name = "btnEditInvoice"
        Me.btnEditInvoice.Size = New System.Drawing.Size(158, 42)
        Me.btnEditInvoice.TabIndex = 14
        Me.btnEditInvoice.Tag = "SubAction"
        Me.btnEditInvoice.Text = "Edit Invoice"
        Me.btnEditInvoice.UseVisualStyleBackColor = False
        '
        'pnlHR
        '
        Me.pnlHR.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlHR.BackColor = System.Drawing.Color.LightGray
        Me.pnlHR.Location = New System.Drawing.Point(-11, 2)
        Me.pnlHR.Name = "pnlHR"
        Me.pnlHR.Size = New System.Drawing.Size(1081, 1)
        Me.pnlHR.TabIndex = 13
        Me.pnlHR.Tag = "horizontalrule"
        '
        'btnGenerateInvoices
        '
        Me.btnGenerateInvoices.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnGenerateInvoices.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnGenerateInvoices.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnGenerateInvoices.FlatAppearance.BorderSize = 0
        Me.btnGenerateInvoices.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGenerateInvoices.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnGenerateInvoices.ForeColor = System.Drawing.Color.White
        Me.btnGenerateInvoices.Location = New System.Drawing.Point(715, 17)
        Me.btnGenerateInvoices.Name = "btnGenerateInvoices"
        Me.btnGenerateInvoices.Size = New System.Drawing.Size(158, 42)
        Me.btnGenerateInvoices.TabIndex = 11
        Me.btnGenerateInvoices.Tag = "MainAction"
        Me.btnGenerateInvoices.Text = "Generate Invoices"
        Me.btnGenerateInvoices.UseVisualStyleBackColor = False
        '
        'btnCreateInvoice
        '
        Me.btnCreateInvoice.BackColor = System.Drawing.Color.White
        Me.btnCreateInvoice.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCreateInvoice.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnCreateInvoice.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCreateInvoice.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnCreateInvoice.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnCreateInvoice.Location = New System.Drawing.Point(15, 18)
        Me.btnCreateInvoice.Name = "btnCreateInvoice"
        Me.btnCreateInvoice.Size = New System.Drawing.Size(158, 42)
        Me.btnCreateInvoice.TabIndex = 8
        Me.btnCreateInvoice.Tag = "SubAction"
        Me.btnCreateInvoice.Text = "Create Invoice"
        Me.btnCreateInvoice.UseVisualStyleBackColor = False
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
        Me.btnClose.Location = New System.Drawing.Point(879, 18)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(158, 42)
        Me.btnClose.TabIndex = 7
        Me.btnClose.Tag = "CancelAction"
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'dgvCompanies
        '
        Me.dgvCompanies.AllowUserToAddRows = False
        Me.dgvCompanies.AllowUserToDeleteRows = False
        Me.dgvCompanies.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvCompanies.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvCompanies.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvCompanies.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvCompanies.Location = New System.Drawing.Point(0, 0)
        Me.dgvCompanies.Name = "dgvCompanies"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvCompanies.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvCompanies.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvCompanies.Size = New System.Drawing.Size(1001, 516)
        Me.dgvCompanies.TabIndex = 84
        '
        'pnlMain
        '
        Me.pnlMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlMain.Controls.Add(Me.pnlContainer)
        Me.pnlMain.Controls.Add(Me.pnlNoDatagridRows)
        Me.pnlMain.Controls.Add(Me.pnlPaging)
        Me.pnlMain.Controls.Add(Me.cboSection)
        Me.pnlMain.Controls.Add(Me.lblInvoiceSearchFrom)
        Me.pnlMain.Location = New System.Drawing.Point(0, 70)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(1050, 590)
        Me.pnlMain.TabIndex = 104
        '
        'pnlNoDatagridRows
        '
        Me.pnlNoDatagridRows.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlNoDatagridRows.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlNoDatagridRows.Controls.Add(Me.btnConfigure)
        Me.pnlNoDatagridRows.Controls.Add(Me.btnHelp)
        Me.pnlNoDatagridRows.Controls.Add(Me.Label7)
        Me.pnlNoDatagridRows.Controls.Add(Me.Label8)
        Me.pnlNoDatagridRows.ForeColor = System.Drawing.Color.Gray
        Me.pnlNoDatagridRows.Location = New System.Drawing.Point(15, 18)
        Me.pnlNoDatagridRows.Name = "pnlNoDatagridRows"
        Me.pnlNoDatagridRows.Size = New System.Drawing.Size(1019, 516)
        Me.pnlNoDatagridRows.TabIndex = 6236
        Me.pnlNoDatagridRows.Visible = False
        '
        'btnConfigure
        '
        Me.btnConfigure.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnConfigure.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnConfigure.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnConfigure.FlatAppearance.BorderSize = 0
        Me.btnConfigure.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnConfigure.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnConfigure.ForeColor = System.Drawing.Color.White
        Me.btnConfigure.Location = New System.Drawing.Point(194, 80)
        Me.btnConfigure.Name = "btnConfigure"
        Me.btnConfigure.Size = New System.Drawing.Size(158, 42)
        Me.btnConfigure.TabIndex = 88
        Me.btnConfigure.Tag = "MainAction"
        Me.btnConfigure.Text = "Configure Now"
        Me.btnConfigure.UseVisualStyleBackColor = False
        '
        'btnHelp
        '
        Me.btnHelp.BackColor = System.Drawing.Color.White
        Me.btnHelp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnHelp.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnHelp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHelp.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnHelp.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnHelp.Location = New System.Drawing.Point(30, 80)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(158, 42)
        Me.btnHelp.TabIndex = 87
        Me.btnHelp.Tag = "SubAction"
        Me.btnHelp.Text = "View Help"
        Me.btnHelp.UseVisualStyleBackColor = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(26, 48)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(474, 20)
        Me.Label7.TabIndex = 86
        Me.Label7.Tag = "H5"
        Me.Label7.Text = "Invoicing has not been configured for any company within this section."
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(26, 15)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(181, 21)
        Me.Label8.TabIndex = 85
        Me.Label8.Tag = "H4"
        Me.Label8.Text = "No companies to display"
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
        Me.pnlPaging.Location = New System.Drawing.Point(718, 543)
        Me.pnlPaging.Name = "pnlPaging"
        Me.pnlPaging.Size = New System.Drawing.Size(319, 37)
        Me.pnlPaging.TabIndex = 102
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
        Me.cboPageSize.Items.AddRange(New Object() {"25", "50", "75", "100", "250"})
        Me.cboPageSize.Location = New System.Drawing.Point(8, 6)
        Me.cboPageSize.MinimumSize = New System.Drawing.Size(50, 0)
        Me.cboPageSize.Name = "cboPageSize"
        Me.cboPageSize.Size = New System.Drawing.Size(50, 23)
        Me.cboPageSize.TabIndex = 59
        '
        'pnlContainer
        '
        Me.pnlContainer.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlContainer.AutoScroll = True
        Me.pnlContainer.Controls.Add(Me.lblFirstElement)
        Me.pnlContainer.Controls.Add(Me.dgvCompanies)
        Me.pnlContainer.Location = New System.Drawing.Point(15, 18)
        Me.pnlContainer.Name = "pnlContainer"
        Me.pnlContainer.Size = New System.Drawing.Size(1022, 519)
        Me.pnlContainer.TabIndex = 101
        '
        'lblFirstElement
        '
        Me.lblFirstElement.AutoSize = True
        Me.lblFirstElement.Location = New System.Drawing.Point(0, 0)
        Me.lblFirstElement.Name = "lblFirstElement"
        Me.lblFirstElement.Size = New System.Drawing.Size(0, 13)
        Me.lblFirstElement.TabIndex = 89
        '
        'cboSection
        '
        Me.cboSection.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cboSection.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cboSection.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cboSection.FormattingEnabled = True
        Me.cboSection.Location = New System.Drawing.Point(79, 553)
        Me.cboSection.MinimumSize = New System.Drawing.Size(50, 0)
        Me.cboSection.Name = "cboSection"
        Me.cboSection.Size = New System.Drawing.Size(255, 23)
        Me.cboSection.TabIndex = 100
        '
        'lblInvoiceSearchFrom
        '
        Me.lblInvoiceSearchFrom.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblInvoiceSearchFrom.AutoSize = True
        Me.lblInvoiceSearchFrom.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.lblInvoiceSearchFrom.Location = New System.Drawing.Point(12, 553)
        Me.lblInvoiceSearchFrom.Name = "lblInvoiceSearchFrom"
        Me.lblInvoiceSearchFrom.Size = New System.Drawing.Size(61, 20)
        Me.lblInvoiceSearchFrom.TabIndex = 99
        Me.lblInvoiceSearchFrom.Tag = "controltitle"
        Me.lblInvoiceSearchFrom.Text = "Section:"
        '
        'frmCompanyInvoiceStatus
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1049, 746)
        Me.Controls.Add(Me.pnlMain)
        Me.Controls.Add(Me.pnlFooter)
        Me.Controls.Add(Me.pnlHeader)
        Me.MinimumSize = New System.Drawing.Size(1065, 785)
        Me.Name = "frmCompanyInvoiceStatus"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Company Invoice Status"
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlHeader.PerformLayout()
        Me.pnlFooter.ResumeLayout(False)
        CType(Me.dgvCompanies, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlMain.ResumeLayout(False)
        Me.pnlMain.PerformLayout()
        Me.pnlNoDatagridRows.ResumeLayout(False)
        Me.pnlNoDatagridRows.PerformLayout()
        Me.pnlPaging.ResumeLayout(False)
        Me.pnlContainer.ResumeLayout(False)
        Me.pnlContainer.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents pnlHeader As System.Windows.Forms.Panel
    Private WithEvents lblHeaderTitle As System.Windows.Forms.Label
    Private WithEvents pnlFooter As System.Windows.Forms.Panel
    Private WithEvents btnGenerateInvoices As Button
    Private WithEvents btnCreateInvoice As Button
    Private WithEvents btnClose As Button
    Private WithEvents pnlHR As Panel
    Friend WithEvents dgvCompanies As DataGridView
    Private WithEvents btnClearInvoice As Button
    Private WithEvents btnEditInvoice As Button
    Friend WithEvents pnlMain As Panel
    Private WithEvents cboSection As ComboBox
    Friend WithEvents lblInvoiceSearchFrom As Label
    Friend WithEvents pnlContainer As Panel
    Private WithEvents pnlPaging As Panel
    Private WithEvents btnPage5 As Button
    Private WithEvents btnNext As Button
    Private WithEvents btnPage4 As Button
    Private WithEvents btnPrevious As Button
    Private WithEvents btnPage3 As Button
    Private WithEvents btnPage1 As Button
    Private WithEvents btnPage2 As Button
    Private WithEvents cboPageSize As ComboBox
    Private WithEvents pnlNoDatagridRows As Panel
    Private WithEvents Label7 As Label
    Private WithEvents Label8 As Label
    Private WithEvents btnConfigure As Button
    Private WithEvents btnHelp As Button
    Friend WithEvents lblFirstElement As System.Windows.Forms.Label
End Class
