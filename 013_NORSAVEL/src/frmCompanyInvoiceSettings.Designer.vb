<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCompanyInvoiceSettings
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
        Me.btnDeleteItem = New System.Windows.Forms.Button()
        Me.btnEdit = New System.Windows.Forms.Button()
        Me.pnlHR = New System.Windows.Forms.Panel()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnAddRegularCharge = New System.Windows.Forms.Button()
        Me.dgvInvoices = New System.Windows.Forms.DataGridView()
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.pnlContainer = New System.Windows.Forms.Panel()
        Me.cboSection = New System.Windows.Forms.ComboBox()
        Me.lblFirstElement = New System.Windows.Forms.Label()
        Me.pnlNotification = New System.Windows.Forms.Panel()
        Me.lnkNotificationClose = New System.Windows.Forms.LinkLabel()
        Me.lnkNotificationDetails = New System.Windows.Forms.LinkLabel()
        Me.lblNotificationDescription = New System.Windows.Forms.Label()
        Me.lblVATRate = New System.Windows.Forms.Label()
        Me.cboVATRate = New System.Windows.Forms.ComboBox()
        Me.txtInvoicePrefix = New System.Windows.Forms.TextBox()
        Me.txtInvoiceSeed = New System.Windows.Forms.TextBox()
        Me.lblSeed = New System.Windows.Forms.Label()
        Me.lblPrefix = New System.Windows.Forms.Label()
        Me.txtInvoiceSuffix = New System.Windows.Forms.TextBox()
        Me.lblSuffix = New System.Windows.Forms.Label()
        Me.lblAutoChaseLevel = New System.Windows.Forms.Label()
        Me.cboAutoChaseLevel = New System.Windows.Forms.ComboBox()
        Me.lblPaymentDueDays = New System.Windows.Forms.Label()
        Me.cboPaymentDueDays = New System.Windows.Forms.ComboBox()
        Me.lblInvoiceMethod = New System.Windows.Forms.Label()
        Me.cboInvoiceMethod = New System.Windows.Forms.ComboBox()
        Me.lblFrequency = New System.Windows.Forms.Label()
        Me.cboInvoiceFrequency = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lstCompanies = New System.Windows.Forms.ListBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.pnlNoDatagridRows = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.pnlHeader.SuspendLayout()
        Me.pnlFooter.SuspendLayout()
        CType(Me.dgvInvoices, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlMain.SuspendLayout()
        Me.pnlContainer.SuspendLayout()
        Me.pnlNotification.SuspendLayout()
        Me.pnlNoDatagridRows.SuspendLayout()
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
        Me.lblHeaderTitle.Location = New System.Drawing.Point(6, 14)
        Me.lblHeaderTitle.Name = "lblHeaderTitle"
        Me.lblHeaderTitle.Size = New System.Drawing.Size(376, 36)
        Me.lblHeaderTitle.TabIndex = 25
        Me.lblHeaderTitle.Tag = "headertitle"
        Me.lblHeaderTitle.Text = "Company Invoice Configuration"
        '
        'pnlFooter
        '
        Me.pnlFooter.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlFooter.Controls.Add(Me.btnDeleteItem)
        Me.pnlFooter.Controls.Add(Me.btnEdit)
        Me.pnlFooter.Controls.Add(Me.pnlHR)
        Me.pnlFooter.Controls.Add(Me.btnSave)
        Me.pnlFooter.Controls.Add(Me.btnClose)
        Me.pnlFooter.Controls.Add(Me.btnAddRegularCharge)
        Me.pnlFooter.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlFooter.Location = New System.Drawing.Point(0, 666)
        Me.pnlFooter.Name = "pnlFooter"
        Me.pnlFooter.Size = New System.Drawing.Size(1049, 80)
        Me.pnlFooter.TabIndex = 82
        '
        'btnDeleteItem
        '
        Me.btnDeleteItem.BackColor = System.Drawing.Color.White
        Me.btnDeleteItem.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDeleteItem.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnDeleteItem.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDeleteItem.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnDeleteItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnDeleteItem.Location = New System.Drawing.Point(308, 18)
        Me.btnDeleteItem.Name = "btnDeleteItem"
        Me.btnDeleteItem.Size = New System.Drawing.Size(142, 42)
        Me.btnDeleteItem.TabIndex = 130
        Me.btnDeleteItem.Tag = "SubAction"
        Me.btnDeleteItem.Text = "Delete Item"
        Me.btnDeleteItem.UseVisualStyleBackColor = False
        '
        'btnEdit
        '
        Me.btnEdit.BackColor = System.Drawing.Color.White
        Me.btnEdit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnEdit.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnEdit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEdit.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnEdit.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnEdit.Location = New System.Drawing.Point(160, 18)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(142, 42)
        Me.btnEdit.TabIndex = 120
        Me.btnEdit.Tag = "SubAction"
        Me.btnEdit.Text = "Edit Item"
        Me.btnEdit.UseVisualStyleBackColor = False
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
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnSave.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSave.FlatAppearance.BorderSize = 0
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnSave.ForeColor = System.Drawing.Color.White
        Me.btnSave.Location = New System.Drawing.Point(715, 18)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(158, 42)
        Me.btnSave.TabIndex = 140
        Me.btnSave.Tag = "MainAction"
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = False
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
        Me.btnClose.TabIndex = 150
        Me.btnClose.Tag = "CancelAction"
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'btnAddRegularCharge
        '
        Me.btnAddRegularCharge.BackColor = System.Drawing.Color.White
        Me.btnAddRegularCharge.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAddRegularCharge.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnAddRegularCharge.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAddRegularCharge.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnAddRegularCharge.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnAddRegularCharge.Location = New System.Drawing.Point(12, 18)
        Me.btnAddRegularCharge.Name = "btnAddRegularCharge"
        Me.btnAddRegularCharge.Size = New System.Drawing.Size(142, 42)
        Me.btnAddRegularCharge.TabIndex = 110
        Me.btnAddRegularCharge.Tag = "SubAction"
        Me.btnAddRegularCharge.Text = "Add Item"
        Me.btnAddRegularCharge.UseVisualStyleBackColor = False
        '
        'dgvInvoices
        '
        Me.dgvInvoices.AllowUserToAddRows = False
        Me.dgvInvoices.AllowUserToDeleteRows = False
        Me.dgvInvoices.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvInvoices.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvInvoices.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvInvoices.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvInvoices.Location = New System.Drawing.Point(0, 3)
        Me.dgvInvoices.MultiSelect = False
        Me.dgvInvoices.Name = "dgvInvoices"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvInvoices.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvInvoices.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvInvoices.Size = New System.Drawing.Size(734, 401)
        Me.dgvInvoices.TabIndex = 100
        '
        'pnlMain
        '
        Me.pnlMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlMain.Controls.Add(Me.pnlNoDatagridRows)
        Me.pnlMain.Controls.Add(Me.pnlContainer)
        Me.pnlMain.Controls.Add(Me.cboSection)
        Me.pnlMain.Controls.Add(Me.lblFirstElement)
        Me.pnlMain.Controls.Add(Me.pnlNotification)
        Me.pnlMain.Controls.Add(Me.lblVATRate)
        Me.pnlMain.Controls.Add(Me.cboVATRate)
        Me.pnlMain.Controls.Add(Me.txtInvoicePrefix)
        Me.pnlMain.Controls.Add(Me.txtInvoiceSeed)
        Me.pnlMain.Controls.Add(Me.lblSeed)
        Me.pnlMain.Controls.Add(Me.lblPrefix)
        Me.pnlMain.Controls.Add(Me.txtInvoiceSuffix)
        Me.pnlMain.Controls.Add(Me.lblSuffix)
        Me.pnlMain.Controls.Add(Me.lblAutoChaseLevel)
        Me.pnlMain.Controls.Add(Me.cboAutoChaseLevel)
        Me.pnlMain.Controls.Add(Me.lblPaymentDueDays)
        Me.pnlMain.Controls.Add(Me.cboPaymentDueDays)
        Me.pnlMain.Controls.Add(Me.lblInvoiceMethod)
        Me.pnlMain.Controls.Add(Me.cboInvoiceMethod)
        Me.pnlMain.Controls.Add(Me.lblFrequency)
        Me.pnlMain.Controls.Add(Me.cboInvoiceFrequency)
        Me.pnlMain.Controls.Add(Me.Label2)
        Me.pnlMain.Controls.Add(Me.Label1)
        Me.pnlMain.Controls.Add(Me.lstCompanies)
        Me.pnlMain.Controls.Add(Me.Label3)
        Me.pnlMain.Location = New System.Drawing.Point(0, 70)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(1050, 590)
        Me.pnlMain.TabIndex = 104
        '
        'pnlContainer
        '
        Me.pnlContainer.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlContainer.AutoScroll = True
        Me.pnlContainer.Controls.Add(Me.dgvInvoices)
        Me.pnlContainer.Location = New System.Drawing.Point(284, 167)
        Me.pnlContainer.Name = "pnlContainer"
        Me.pnlContainer.Size = New System.Drawing.Size(734, 404)
        Me.pnlContainer.TabIndex = 131
        '
        'cboSection
        '
        Me.cboSection.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cboSection.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cboSection.FormattingEnabled = True
        Me.cboSection.Location = New System.Drawing.Point(12, 42)
        Me.cboSection.MinimumSize = New System.Drawing.Size(50, 0)
        Me.cboSection.Name = "cboSection"
        Me.cboSection.Size = New System.Drawing.Size(216, 23)
        Me.cboSection.TabIndex = 10
        '
        'lblFirstElement
        '
        Me.lblFirstElement.AutoSize = True
        Me.lblFirstElement.Location = New System.Drawing.Point(0, 0)
        Me.lblFirstElement.Name = "lblFirstElement"
        Me.lblFirstElement.Size = New System.Drawing.Size(0, 13)
        Me.lblFirstElement.TabIndex = 128
        '
        'pnlNotification
        '
        Me.pnlNotification.BackColor = System.Drawing.Color.DodgerBlue
        Me.pnlNotification.Controls.Add(Me.lnkNotificationClose)
        Me.pnlNotification.Controls.Add(Me.lnkNotificationDetails)
        Me.pnlNotification.Controls.Add(Me.lblNotificationDescription)
        Me.pnlNotification.Location = New System.Drawing.Point(0, 0)
        Me.pnlNotification.Name = "pnlNotification"
        Me.pnlNotification.Size = New System.Drawing.Size(1068, 42)
        Me.pnlNotification.TabIndex = 127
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
        'lblVATRate
        '
        Me.lblVATRate.AutoSize = True
        Me.lblVATRate.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.lblVATRate.Location = New System.Drawing.Point(811, 74)
        Me.lblVATRate.Name = "lblVATRate"
        Me.lblVATRate.Size = New System.Drawing.Size(71, 20)
        Me.lblVATRate.TabIndex = 126
        Me.lblVATRate.Tag = "controltitle"
        Me.lblVATRate.Text = "VAT Rate:"
        '
        'cboVATRate
        '
        Me.cboVATRate.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cboVATRate.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cboVATRate.FormattingEnabled = True
        Me.cboVATRate.Location = New System.Drawing.Point(815, 103)
        Me.cboVATRate.MinimumSize = New System.Drawing.Size(50, 0)
        Me.cboVATRate.Name = "cboVATRate"
        Me.cboVATRate.Size = New System.Drawing.Size(206, 23)
        Me.cboVATRate.TabIndex = 90
        '
        'txtInvoicePrefix
        '
        Me.txtInvoicePrefix.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.txtInvoicePrefix.Location = New System.Drawing.Point(702, 103)
        Me.txtInvoicePrefix.Name = "txtInvoicePrefix"
        Me.txtInvoicePrefix.Size = New System.Drawing.Size(64, 23)
        Me.txtInvoicePrefix.TabIndex = 80
        '
        'txtInvoiceSeed
        '
        Me.txtInvoiceSeed.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.txtInvoiceSeed.Location = New System.Drawing.Point(611, 103)
        Me.txtInvoiceSeed.Name = "txtInvoiceSeed"
        Me.txtInvoiceSeed.Size = New System.Drawing.Size(85, 23)
        Me.txtInvoiceSeed.TabIndex = 70
        '
        'lblSeed
        '
        Me.lblSeed.AutoSize = True
        Me.lblSeed.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.lblSeed.Location = New System.Drawing.Point(608, 74)
        Me.lblSeed.Name = "lblSeed"
        Me.lblSeed.Size = New System.Drawing.Size(45, 20)
        Me.lblSeed.TabIndex = 122
        Me.lblSeed.Tag = "controltitle"
        Me.lblSeed.Text = "Seed:"
        '
        'lblPrefix
        '
        Me.lblPrefix.AutoSize = True
        Me.lblPrefix.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.lblPrefix.Location = New System.Drawing.Point(698, 74)
        Me.lblPrefix.Name = "lblPrefix"
        Me.lblPrefix.Size = New System.Drawing.Size(49, 20)
        Me.lblPrefix.TabIndex = 120
        Me.lblPrefix.Tag = "controltitle"
        Me.lblPrefix.Text = "Prefix:"
        '
        'txtInvoiceSuffix
        '
        Me.txtInvoiceSuffix.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.txtInvoiceSuffix.Location = New System.Drawing.Point(541, 103)
        Me.txtInvoiceSuffix.Name = "txtInvoiceSuffix"
        Me.txtInvoiceSuffix.Size = New System.Drawing.Size(64, 23)
        Me.txtInvoiceSuffix.TabIndex = 60
        '
        'lblSuffix
        '
        Me.lblSuffix.AutoSize = True
        Me.lblSuffix.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.lblSuffix.Location = New System.Drawing.Point(536, 74)
        Me.lblSuffix.Name = "lblSuffix"
        Me.lblSuffix.Size = New System.Drawing.Size(49, 20)
        Me.lblSuffix.TabIndex = 118
        Me.lblSuffix.Tag = "controltitle"
        Me.lblSuffix.Text = "Suffix:"
        '
        'lblAutoChaseLevel
        '
        Me.lblAutoChaseLevel.AutoSize = True
        Me.lblAutoChaseLevel.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.lblAutoChaseLevel.Location = New System.Drawing.Point(811, 13)
        Me.lblAutoChaseLevel.Name = "lblAutoChaseLevel"
        Me.lblAutoChaseLevel.Size = New System.Drawing.Size(125, 20)
        Me.lblAutoChaseLevel.TabIndex = 116
        Me.lblAutoChaseLevel.Tag = "controltitle"
        Me.lblAutoChaseLevel.Text = "Auto Chase Level:"
        '
        'cboAutoChaseLevel
        '
        Me.cboAutoChaseLevel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cboAutoChaseLevel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cboAutoChaseLevel.FormattingEnabled = True
        Me.cboAutoChaseLevel.Location = New System.Drawing.Point(815, 42)
        Me.cboAutoChaseLevel.MinimumSize = New System.Drawing.Size(50, 0)
        Me.cboAutoChaseLevel.Name = "cboAutoChaseLevel"
        Me.cboAutoChaseLevel.Size = New System.Drawing.Size(206, 23)
        Me.cboAutoChaseLevel.TabIndex = 40
        '
        'lblPaymentDueDays
        '
        Me.lblPaymentDueDays.AutoSize = True
        Me.lblPaymentDueDays.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.lblPaymentDueDays.Location = New System.Drawing.Point(536, 13)
        Me.lblPaymentDueDays.Name = "lblPaymentDueDays"
        Me.lblPaymentDueDays.Size = New System.Drawing.Size(135, 20)
        Me.lblPaymentDueDays.TabIndex = 114
        Me.lblPaymentDueDays.Tag = "controltitle"
        Me.lblPaymentDueDays.Text = "Payment Due Days:"
        '
        'cboPaymentDueDays
        '
        Me.cboPaymentDueDays.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cboPaymentDueDays.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cboPaymentDueDays.FormattingEnabled = True
        Me.cboPaymentDueDays.Location = New System.Drawing.Point(540, 42)
        Me.cboPaymentDueDays.MinimumSize = New System.Drawing.Size(50, 0)
        Me.cboPaymentDueDays.Name = "cboPaymentDueDays"
        Me.cboPaymentDueDays.Size = New System.Drawing.Size(226, 23)
        Me.cboPaymentDueDays.TabIndex = 30
        '
        'lblInvoiceMethod
        '
        Me.lblInvoiceMethod.AutoSize = True
        Me.lblInvoiceMethod.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.lblInvoiceMethod.Location = New System.Drawing.Point(278, 74)
        Me.lblInvoiceMethod.Name = "lblInvoiceMethod"
        Me.lblInvoiceMethod.Size = New System.Drawing.Size(115, 20)
        Me.lblInvoiceMethod.TabIndex = 112
        Me.lblInvoiceMethod.Tag = "controltitle"
        Me.lblInvoiceMethod.Text = "Invoice Method:"
        '
        'cboInvoiceMethod
        '
        Me.cboInvoiceMethod.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cboInvoiceMethod.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cboInvoiceMethod.FormattingEnabled = True
        Me.cboInvoiceMethod.Location = New System.Drawing.Point(281, 104)
        Me.cboInvoiceMethod.MinimumSize = New System.Drawing.Size(50, 0)
        Me.cboInvoiceMethod.Name = "cboInvoiceMethod"
        Me.cboInvoiceMethod.Size = New System.Drawing.Size(206, 23)
        Me.cboInvoiceMethod.TabIndex = 50
        '
        'lblFrequency
        '
        Me.lblFrequency.AutoSize = True
        Me.lblFrequency.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.lblFrequency.Location = New System.Drawing.Point(278, 13)
        Me.lblFrequency.Name = "lblFrequency"
        Me.lblFrequency.Size = New System.Drawing.Size(130, 20)
        Me.lblFrequency.TabIndex = 110
        Me.lblFrequency.Tag = "controltitle"
        Me.lblFrequency.Text = "Invoice Frequency:"
        '
        'cboInvoiceFrequency
        '
        Me.cboInvoiceFrequency.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cboInvoiceFrequency.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cboInvoiceFrequency.FormattingEnabled = True
        Me.cboInvoiceFrequency.Location = New System.Drawing.Point(281, 42)
        Me.cboInvoiceFrequency.MinimumSize = New System.Drawing.Size(50, 0)
        Me.cboInvoiceFrequency.Name = "cboInvoiceFrequency"
        Me.cboInvoiceFrequency.Size = New System.Drawing.Size(206, 23)
        Me.cboInvoiceFrequency.TabIndex = 20
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label2.Location = New System.Drawing.Point(280, 144)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 20)
        Me.Label2.TabIndex = 108
        Me.Label2.Tag = "controltitle"
        Me.Label2.Text = "Regular Charges:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label1.Location = New System.Drawing.Point(8, 74)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(86, 20)
        Me.Label1.TabIndex = 90
        Me.Label1.Tag = "controltitle"
        Me.Label1.Text = "Companies:"
        '
        'lstCompanies
        '
        Me.lstCompanies.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lstCompanies.FormattingEnabled = True
        Me.lstCompanies.ItemHeight = 15
        Me.lstCompanies.Location = New System.Drawing.Point(12, 102)
        Me.lstCompanies.Name = "lstCompanies"
        Me.lstCompanies.Size = New System.Drawing.Size(255, 469)
        Me.lstCompanies.TabIndex = 15
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label3.Location = New System.Drawing.Point(8, 13)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(61, 20)
        Me.Label3.TabIndex = 129
        Me.Label3.Tag = "controltitle"
        Me.Label3.Text = "Section:"
        '
        'pnlNoDatagridRows
        '
        Me.pnlNoDatagridRows.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlNoDatagridRows.Controls.Add(Me.Label4)
        Me.pnlNoDatagridRows.Controls.Add(Me.Label6)
        Me.pnlNoDatagridRows.ForeColor = System.Drawing.Color.Gray
        Me.pnlNoDatagridRows.Location = New System.Drawing.Point(284, 167)
        Me.pnlNoDatagridRows.Name = "pnlNoDatagridRows"
        Me.pnlNoDatagridRows.Size = New System.Drawing.Size(693, 158)
        Me.pnlNoDatagridRows.TabIndex = 132
        Me.pnlNoDatagridRows.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(26, 52)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(406, 20)
        Me.Label4.TabIndex = 86
        Me.Label4.Tag = "H5"
        Me.Label4.Text = "To set regular charges against this company click 'Add Item'."
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(26, 15)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(247, 21)
        Me.Label6.TabIndex = 85
        Me.Label6.Tag = "H4"
        Me.Label6.Text = "No regular charges have been set!"
        '
        'frmCompanyInvoiceSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1049, 746)
        Me.Controls.Add(Me.pnlMain)
        Me.Controls.Add(Me.pnlFooter)
        Me.Controls.Add(Me.pnlHeader)
        Me.MinimumSize = New System.Drawing.Size(1065, 785)
        Me.Name = "frmCompanyInvoiceSettings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Company Invoice Configuration"
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlHeader.PerformLayout()
        Me.pnlFooter.ResumeLayout(False)
        CType(Me.dgvInvoices, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlMain.ResumeLayout(False)
        Me.pnlMain.PerformLayout()
        Me.pnlContainer.ResumeLayout(False)
        Me.pnlNotification.ResumeLayout(False)
        Me.pnlNotification.PerformLayout()
        Me.pnlNoDatagridRows.ResumeLayout(False)
        Me.pnlNoDatagridRows.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents pnlHeader As System.Windows.Forms.Panel
    Private WithEvents lblHeaderTitle As System.Windows.Forms.Label
    Private WithEvents pnlFooter As System.Windows.Forms.Panel
    Private WithEvents btnSave As System.Windows.Forms.Button
    Private WithEvents btnClose As System.Windows.Forms.Button
    Private WithEvents pnlHR As System.Windows.Forms.Panel
    Friend WithEvents dgvInvoices As System.Windows.Forms.DataGridView
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents lstCompanies As System.Windows.Forms.ListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents btnAddRegularCharge As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblFrequency As System.Windows.Forms.Label
    Private WithEvents cboInvoiceFrequency As System.Windows.Forms.ComboBox
    Friend WithEvents lblPaymentDueDays As System.Windows.Forms.Label
    Private WithEvents cboPaymentDueDays As System.Windows.Forms.ComboBox
    Friend WithEvents lblInvoiceMethod As System.Windows.Forms.Label
    Private WithEvents cboInvoiceMethod As System.Windows.Forms.ComboBox
    Friend WithEvents lblSuffix As System.Windows.Forms.Label
    Friend WithEvents lblAutoChaseLevel As System.Windows.Forms.Label
    Private WithEvents cboAutoChaseLevel As System.Windows.Forms.ComboBox
    Friend WithEvents txtInvoicePrefix As System.Windows.Forms.TextBox
    Friend WithEvents txtInvoiceSeed As System.Windows.Forms.TextBox
    Friend WithEvents lblSeed As System.Windows.Forms.Label
    Friend WithEvents lblPrefix As System.Windows.Forms.Label
    Friend WithEvents txtInvoiceSuffix As System.Windows.Forms.TextBox
    Friend WithEvents lblVATRate As System.Windows.Forms.Label
    Private WithEvents cboVATRate As System.Windows.Forms.ComboBox
    Friend WithEvents pnlNotification As System.Windows.Forms.Panel
    Friend WithEvents lnkNotificationClose As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkNotificationDetails As System.Windows.Forms.LinkLabel
    Private WithEvents lblNotificationDescription As System.Windows.Forms.Label
    Friend WithEvents lblFirstElement As System.Windows.Forms.Label
    Private WithEvents btnEdit As System.Windows.Forms.Button
    Private WithEvents btnDeleteItem As System.Windows.Forms.Button
    Private WithEvents cboSection As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents pnlContainer As System.Windows.Forms.Panel
    Private WithEvents pnlNoDatagridRows As System.Windows.Forms.Panel
    Private WithEvents Label4 As System.Windows.Forms.Label
    Private WithEvents Label6 As System.Windows.Forms.Label
End Class
