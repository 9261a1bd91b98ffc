<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInvoiceDashboard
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
        Me.pnlHeader = New System.Windows.Forms.Panel()
        Me.btnDisplaySearch = New System.Windows.Forms.Button()
        Me.lblHeaderTitle = New System.Windows.Forms.Label()
        Me.pnlFooter = New System.Windows.Forms.Panel()
        Me.btnExportToAccounting = New System.Windows.Forms.Button()
        Me.btnInvoiceCancel = New System.Windows.Forms.Button()
        Me.btnInvoicePaid = New System.Windows.Forms.Button()
        Me.btnInvoiceSend = New System.Windows.Forms.Button()
        Me.pnlHR = New System.Windows.Forms.Panel()
        Me.btnViewInvoice = New System.Windows.Forms.Button()
        Me.btnInvoiceApprove = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnKPIOverdue = New System.Windows.Forms.Button()
        Me.lblKPIOverdue = New System.Windows.Forms.Label()
        Me.btnKPINotApproved = New System.Windows.Forms.Button()
        Me.lblKPINotApproved = New System.Windows.Forms.Label()
        Me.lblKPIAllInvoices = New System.Windows.Forms.Label()
        Me.btnKPINotSent = New System.Windows.Forms.Button()
        Me.lblKPINotSent = New System.Windows.Forms.Label()
        Me.btnKPIAllInvoices = New System.Windows.Forms.Button()
        Me.pnlSearchSideBar = New System.Windows.Forms.Panel()
        Me.btnReset = New System.Windows.Forms.Button()
        Me.cboFilterCompany = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboFilterSection = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtSearchTo = New System.Windows.Forms.TextBox()
        Me.txtSearchFrom = New System.Windows.Forms.TextBox()
        Me.btnInvoiceSearch = New System.Windows.Forms.Button()
        Me.txtInvoiceSearchTotal = New System.Windows.Forms.TextBox()
        Me.lblInvoiceSearchTotal = New System.Windows.Forms.Label()
        Me.txtInvoiceSearchNumber = New System.Windows.Forms.TextBox()
        Me.lblInvoiceSearchNumber = New System.Windows.Forms.Label()
        Me.lblInvoiceSearchTo = New System.Windows.Forms.Label()
        Me.lblInvoiceSearchFrom = New System.Windows.Forms.Label()
        Me.pnlInvoiceSearchHeading = New System.Windows.Forms.Panel()
        Me.lblInvoiceSearch = New System.Windows.Forms.Label()
        Me.lblInvoiceSearchBorder = New System.Windows.Forms.Panel()
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.btnExportResults = New System.Windows.Forms.Button()
        Me.btnKPINotPaid = New System.Windows.Forms.Button()
        Me.lblKPINotPaid = New System.Windows.Forms.Label()
        Me.pnlContainer = New System.Windows.Forms.Panel()
        Me.dgvInvoices = New System.Windows.Forms.DataGridView()
        Me.pnlNoDatagridRows = New System.Windows.Forms.Panel()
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
        Me.pnlFilterSidebar = New System.Windows.Forms.Panel()
        Me.btnFilterApply = New System.Windows.Forms.Button()
        Me.cboFilterCompanyold = New System.Windows.Forms.ComboBox()
        Me.lblInvoiceFilteringCompany = New System.Windows.Forms.Label()
        Me.cboFilterSectionold = New System.Windows.Forms.ComboBox()
        Me.lblInvoiceFilteringSection = New System.Windows.Forms.Label()
        Me.pnlInvoiceFilteringHeader = New System.Windows.Forms.Panel()
        Me.lblInvoiceFiltering = New System.Windows.Forms.Label()
        Me.pnlInvoiceFilteringBorder = New System.Windows.Forms.Panel()
        Me.dlgSaveResults = New System.Windows.Forms.SaveFileDialog()
        Me.pnlHeader.SuspendLayout()
        Me.pnlFooter.SuspendLayout()
        Me.pnlSearchSideBar.SuspendLayout()
        Me.pnlInvoiceSearchHeading.SuspendLayout()
        Me.pnlMain.SuspendLayout()
        Me.pnlContainer.SuspendLayout()
        CType(Me.dgvInvoices, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlNoDatagridRows.SuspendLayout()
        Me.pnlPaging.SuspendLayout()
        Me.pnlFilterSidebar.SuspendLayout()
        Me.pnlInvoiceFilteringHeader.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlHeader
        '
        Me.pnlHeader.AutoSize = True
        Me.pnlHeader.BackColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.pnlHeader.Controls.Add(Me.btnDisplaySearch)
        Me.pnlHeader.Controls.Add(Me.lblHeaderTitle)
        Me.pnlHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlHeader.Location = New System.Drawing.Point(0, 0)
        Me.pnlHeader.MinimumSize = New System.Drawing.Size(60, 70)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(1238, 70)
        Me.pnlHeader.TabIndex = 71
        '
        'btnDisplaySearch
        '
        Me.btnDisplaySearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDisplaySearch.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDisplaySearch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDisplaySearch.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.btnDisplaySearch.ForeColor = System.Drawing.Color.White
        Me.btnDisplaySearch.Image = My.Resources.Resources.Search_Icon
        Me.btnDisplaySearch.Location = New System.Drawing.Point(1183, 19)
        Me.btnDisplaySearch.Name = "btnDisplaySearch"
        Me.btnDisplaySearch.Size = New System.Drawing.Size(35, 33)
        Me.btnDisplaySearch.TabIndex = 26
        Me.btnDisplaySearch.TabStop = False
        Me.btnDisplaySearch.Tag = "HeaderAction"
        Me.btnDisplaySearch.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDisplaySearch.UseVisualStyleBackColor = True
        '
        'lblHeaderTitle
        '
        Me.lblHeaderTitle.AutoSize = True
        Me.lblHeaderTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblHeaderTitle.Font = New System.Drawing.Font("Segoe UI", 19.0!)
        Me.lblHeaderTitle.ForeColor = System.Drawing.Color.White
        Me.lblHeaderTitle.Location = New System.Drawing.Point(21, 16)
        Me.lblHeaderTitle.Name = "lblHeaderTitle"
        Me.lblHeaderTitle.Size = New System.Drawing.Size(227, 36)
        Me.lblHeaderTitle.TabIndex = 25
        Me.lblHeaderTitle.Tag = "headertitle"
        Me.lblHeaderTitle.Text = "Invoice Dashboard"
        '
        'pnlFooter
        '
        Me.pnlFooter.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlFooter.Controls.Add(Me.btnExportToAccounting)
        Me.pnlFooter.Controls.Add(Me.btnInvoiceCancel)
        Me.pnlFooter.Controls.Add(Me.btnInvoicePaid)
        Me.pnlFooter.Controls.Add(Me.btnInvoiceSend)
        Me.pnlFooter.Controls.Add(Me.pnlHR)
        Me.pnlFooter.Controls.Add(Me.btnViewInvoice)
        Me.pnlFooter.Controls.Add(Me.btnInvoiceApprove)
        Me.pnlFooter.Controls.Add(Me.btnClose)
        Me.pnlFooter.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlFooter.Location = New System.Drawing.Point(0, 666)
        Me.pnlFooter.Name = "pnlFooter"
        Me.pnlFooter.Size = New System.Drawing.Size(1238, 80)
        Me.pnlFooter.TabIndex = 82
        '
        'btnExportToAccounting
        '
        Me.btnExportToAccounting.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExportToAccounting.BackColor = System.Drawing.Color.White
        Me.btnExportToAccounting.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnExportToAccounting.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnExportToAccounting.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExportToAccounting.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnExportToAccounting.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnExportToAccounting.Location = New System.Drawing.Point(740, 18)
        Me.btnExportToAccounting.Name = "btnExportToAccounting"
        Me.btnExportToAccounting.Size = New System.Drawing.Size(158, 42)
        Me.btnExportToAccounting.TabIndex = 17
        Me.btnExportToAccounting.Tag = "SubAction"
        Me.btnExportToAccounting.Text = "Accounting Export"
        Me.btnExportToAccounting.UseVisualStyleBackColor = False
        '
        'btnInvoiceCancel
        '
        Me.btnInvoiceCancel.BackColor = System.Drawing.Color.White
        Me.btnInvoiceCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnInvoiceCancel.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnInvoiceCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnInvoiceCancel.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnInvoiceCancel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnInvoiceCancel.Location = New System.Drawing.Point(176, 18)
        Me.btnInvoiceCancel.Name = "btnInvoiceCancel"
        Me.btnInvoiceCancel.Size = New System.Drawing.Size(158, 42)
        Me.btnInvoiceCancel.TabIndex = 16
        Me.btnInvoiceCancel.Tag = "SubAction"
        Me.btnInvoiceCancel.Text = "Cancel"
        Me.btnInvoiceCancel.UseVisualStyleBackColor = False
        '
        'btnInvoicePaid
        '
        Me.btnInvoicePaid.BackColor = System.Drawing.Color.White
        Me.btnInvoicePaid.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnInvoicePaid.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnInvoicePaid.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnInvoicePaid.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnInvoicePaid.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnInvoicePaid.Location = New System.Drawing.Point(340, 18)
        Me.btnInvoicePaid.Name = "btnInvoicePaid"
        Me.btnInvoicePaid.Size = New System.Drawing.Size(158, 42)
        Me.btnInvoicePaid.TabIndex = 15
        Me.btnInvoicePaid.Tag = "SubAction"
        Me.btnInvoicePaid.Text = "Paid"
        Me.btnInvoicePaid.UseVisualStyleBackColor = False
        '
        'btnInvoiceSend
        '
        Me.btnInvoiceSend.BackColor = System.Drawing.Color.White
        Me.btnInvoiceSend.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnInvoiceSend.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnInvoiceSend.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnInvoiceSend.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnInvoiceSend.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnInvoiceSend.Location = New System.Drawing.Point(12, 18)
        Me.btnInvoiceSend.Name = "btnInvoiceSend"
        Me.btnInvoiceSend.Size = New System.Drawing.Size(158, 42)
        Me.btnInvoiceSend.TabIndex = 14
        Me.btnInvoiceSend.Tag = "SubAction"
        Me.btnInvoiceSend.Text = "Send"
        Me.btnInvoiceSend.UseVisualStyleBackColor = False
        '
        'pnlHR
        '
        Me.pnlHR.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlHR.BackColor = System.Drawing.Color.LightGray
        Me.pnlHR.Location = New System.Drawing.Point(-11, 2)
        Me.pnlHR.Name = "pnlHR"
        Me.pnlHR.Size = New System.Drawing.Size(1270, 1)
        Me.pnlHR.TabIndex = 13
        Me.pnlHR.Tag = "horizontalrule"
        '
        'btnViewInvoice
        '
        Me.btnViewInvoice.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnViewInvoice.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnViewInvoice.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnViewInvoice.FlatAppearance.BorderSize = 0
        Me.btnViewInvoice.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnViewInvoice.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnViewInvoice.ForeColor = System.Drawing.Color.White
        Me.btnViewInvoice.Location = New System.Drawing.Point(904, 18)
        Me.btnViewInvoice.Name = "btnViewInvoice"
        Me.btnViewInvoice.Size = New System.Drawing.Size(158, 42)
        Me.btnViewInvoice.TabIndex = 11
        Me.btnViewInvoice.Tag = "MainAction"
        Me.btnViewInvoice.Text = "View Invoice"
        Me.btnViewInvoice.UseVisualStyleBackColor = False
        '
        'btnInvoiceApprove
        '
        Me.btnInvoiceApprove.BackColor = System.Drawing.Color.White
        Me.btnInvoiceApprove.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnInvoiceApprove.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnInvoiceApprove.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnInvoiceApprove.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnInvoiceApprove.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnInvoiceApprove.Location = New System.Drawing.Point(12, 18)
        Me.btnInvoiceApprove.Name = "btnInvoiceApprove"
        Me.btnInvoiceApprove.Size = New System.Drawing.Size(158, 42)
        Me.btnInvoiceApprove.TabIndex = 8
        Me.btnInvoiceApprove.Tag = "SubAction"
        Me.btnInvoiceApprove.Text = "Approve"
        Me.btnInvoiceApprove.UseVisualStyleBackColor = False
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
        Me.btnClose.Location = New System.Drawing.Point(1068, 18)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(158, 42)
        Me.btnClose.TabIndex = 7
        Me.btnClose.Tag = "CancelAction"
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'btnKPIOverdue
        '
        Me.btnKPIOverdue.BackColor = System.Drawing.Color.White
        Me.btnKPIOverdue.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnKPIOverdue.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnKPIOverdue.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnKPIOverdue.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnKPIOverdue.ForeColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(17, Byte), Integer), CType(CType(17, Byte), Integer))
        Me.btnKPIOverdue.Location = New System.Drawing.Point(865, 177)
        Me.btnKPIOverdue.Name = "btnKPIOverdue"
        Me.btnKPIOverdue.Size = New System.Drawing.Size(152, 42)
        Me.btnKPIOverdue.TabIndex = 99
        Me.btnKPIOverdue.Tag = "KPIWarning"
        Me.btnKPIOverdue.Text = "Overdue"
        Me.btnKPIOverdue.UseVisualStyleBackColor = False
        '
        'lblKPIOverdue
        '
        Me.lblKPIOverdue.Font = New System.Drawing.Font("Segoe UI", 40.0!)
        Me.lblKPIOverdue.ForeColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(17, Byte), Integer), CType(CType(17, Byte), Integer))
        Me.lblKPIOverdue.Location = New System.Drawing.Point(865, 18)
        Me.lblKPIOverdue.Name = "lblKPIOverdue"
        Me.lblKPIOverdue.Size = New System.Drawing.Size(148, 148)
        Me.lblKPIOverdue.TabIndex = 100
        Me.lblKPIOverdue.Tag = "KPILabelWarning"
        Me.lblKPIOverdue.Text = "50"
        Me.lblKPIOverdue.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnKPINotApproved
        '
        Me.btnKPINotApproved.BackColor = System.Drawing.Color.White
        Me.btnKPINotApproved.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnKPINotApproved.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnKPINotApproved.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnKPINotApproved.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnKPINotApproved.ForeColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.btnKPINotApproved.Location = New System.Drawing.Point(227, 177)
        Me.btnKPINotApproved.Name = "btnKPINotApproved"
        Me.btnKPINotApproved.Size = New System.Drawing.Size(152, 42)
        Me.btnKPINotApproved.TabIndex = 97
        Me.btnKPINotApproved.Tag = "KPIActive"
        Me.btnKPINotApproved.Text = "Not Approved"
        Me.btnKPINotApproved.UseVisualStyleBackColor = False
        '
        'lblKPINotApproved
        '
        Me.lblKPINotApproved.Font = New System.Drawing.Font("Segoe UI", 40.0!)
        Me.lblKPINotApproved.ForeColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.lblKPINotApproved.Location = New System.Drawing.Point(229, 18)
        Me.lblKPINotApproved.Name = "lblKPINotApproved"
        Me.lblKPINotApproved.Size = New System.Drawing.Size(148, 148)
        Me.lblKPINotApproved.TabIndex = 98
        Me.lblKPINotApproved.Tag = "KPILabelActive"
        Me.lblKPINotApproved.Text = "10"
        Me.lblKPINotApproved.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKPIAllInvoices
        '
        Me.lblKPIAllInvoices.Font = New System.Drawing.Font("Segoe UI", 40.0!)
        Me.lblKPIAllInvoices.ForeColor = System.Drawing.Color.White
        Me.lblKPIAllInvoices.Location = New System.Drawing.Point(35, 18)
        Me.lblKPIAllInvoices.Name = "lblKPIAllInvoices"
        Me.lblKPIAllInvoices.Size = New System.Drawing.Size(148, 148)
        Me.lblKPIAllInvoices.TabIndex = 95
        Me.lblKPIAllInvoices.Tag = "KPILabelSelected"
        Me.lblKPIAllInvoices.Text = "87"
        Me.lblKPIAllInvoices.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnKPINotSent
        '
        Me.btnKPINotSent.BackColor = System.Drawing.Color.White
        Me.btnKPINotSent.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnKPINotSent.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnKPINotSent.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnKPINotSent.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnKPINotSent.ForeColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.btnKPINotSent.Location = New System.Drawing.Point(441, 177)
        Me.btnKPINotSent.Name = "btnKPINotSent"
        Me.btnKPINotSent.Size = New System.Drawing.Size(152, 42)
        Me.btnKPINotSent.TabIndex = 94
        Me.btnKPINotSent.Tag = "KPIActive"
        Me.btnKPINotSent.Text = "Not Sent"
        Me.btnKPINotSent.UseVisualStyleBackColor = False
        '
        'lblKPINotSent
        '
        Me.lblKPINotSent.Font = New System.Drawing.Font("Segoe UI", 40.0!)
        Me.lblKPINotSent.ForeColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.lblKPINotSent.Location = New System.Drawing.Point(443, 18)
        Me.lblKPINotSent.Name = "lblKPINotSent"
        Me.lblKPINotSent.Size = New System.Drawing.Size(148, 148)
        Me.lblKPINotSent.TabIndex = 96
        Me.lblKPINotSent.Tag = "KPILabelActive"
        Me.lblKPINotSent.Text = "25"
        Me.lblKPINotSent.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnKPIAllInvoices
        '
        Me.btnKPIAllInvoices.BackColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.btnKPIAllInvoices.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnKPIAllInvoices.FlatAppearance.BorderSize = 0
        Me.btnKPIAllInvoices.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnKPIAllInvoices.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnKPIAllInvoices.ForeColor = System.Drawing.Color.White
        Me.btnKPIAllInvoices.Location = New System.Drawing.Point(35, 177)
        Me.btnKPIAllInvoices.Name = "btnKPIAllInvoices"
        Me.btnKPIAllInvoices.Size = New System.Drawing.Size(144, 42)
        Me.btnKPIAllInvoices.TabIndex = 93
        Me.btnKPIAllInvoices.Tag = "KPISelected"
        Me.btnKPIAllInvoices.Text = "All Invoices"
        Me.btnKPIAllInvoices.UseVisualStyleBackColor = False
        '
        'pnlSearchSideBar
        '
        Me.pnlSearchSideBar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlSearchSideBar.BackColor = System.Drawing.Color.White
        Me.pnlSearchSideBar.Controls.Add(Me.btnReset)
        Me.pnlSearchSideBar.Controls.Add(Me.cboFilterCompany)
        Me.pnlSearchSideBar.Controls.Add(Me.Label1)
        Me.pnlSearchSideBar.Controls.Add(Me.cboFilterSection)
        Me.pnlSearchSideBar.Controls.Add(Me.Label2)
        Me.pnlSearchSideBar.Controls.Add(Me.txtSearchTo)
        Me.pnlSearchSideBar.Controls.Add(Me.txtSearchFrom)
        Me.pnlSearchSideBar.Controls.Add(Me.btnInvoiceSearch)
        Me.pnlSearchSideBar.Controls.Add(Me.txtInvoiceSearchTotal)
        Me.pnlSearchSideBar.Controls.Add(Me.lblInvoiceSearchTotal)
        Me.pnlSearchSideBar.Controls.Add(Me.txtInvoiceSearchNumber)
        Me.pnlSearchSideBar.Controls.Add(Me.lblInvoiceSearchNumber)
        Me.pnlSearchSideBar.Controls.Add(Me.lblInvoiceSearchTo)
        Me.pnlSearchSideBar.Controls.Add(Me.lblInvoiceSearchFrom)
        Me.pnlSearchSideBar.Controls.Add(Me.pnlInvoiceSearchHeading)
        Me.pnlSearchSideBar.Controls.Add(Me.lblInvoiceSearchBorder)
        Me.pnlSearchSideBar.Location = New System.Drawing.Point(985, 70)
        Me.pnlSearchSideBar.Name = "pnlSearchSideBar"
        Me.pnlSearchSideBar.Size = New System.Drawing.Size(255, 599)
        Me.pnlSearchSideBar.TabIndex = 103
        Me.pnlSearchSideBar.Visible = False
        '
        'btnReset
        '
        Me.btnReset.BackColor = System.Drawing.Color.White
        Me.btnReset.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnReset.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnReset.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnReset.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnReset.ForeColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.btnReset.Location = New System.Drawing.Point(129, 391)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(101, 42)
        Me.btnReset.TabIndex = 113
        Me.btnReset.Tag = "nostyle"
        Me.btnReset.Text = "Reset"
        Me.btnReset.UseVisualStyleBackColor = False
        '
        'cboFilterCompany
        '
        Me.cboFilterCompany.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cboFilterCompany.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cboFilterCompany.FormattingEnabled = True
        Me.cboFilterCompany.Location = New System.Drawing.Point(17, 148)
        Me.cboFilterCompany.MinimumSize = New System.Drawing.Size(50, 0)
        Me.cboFilterCompany.Name = "cboFilterCompany"
        Me.cboFilterCompany.Size = New System.Drawing.Size(213, 23)
        Me.cboFilterCompany.TabIndex = 112
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label1.Location = New System.Drawing.Point(13, 125)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 20)
        Me.Label1.TabIndex = 111
        Me.Label1.Tag = "controltitle"
        Me.Label1.Text = "Company:"
        '
        'cboFilterSection
        '
        Me.cboFilterSection.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cboFilterSection.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cboFilterSection.FormattingEnabled = True
        Me.cboFilterSection.Location = New System.Drawing.Point(17, 84)
        Me.cboFilterSection.MinimumSize = New System.Drawing.Size(50, 0)
        Me.cboFilterSection.Name = "cboFilterSection"
        Me.cboFilterSection.Size = New System.Drawing.Size(213, 23)
        Me.cboFilterSection.TabIndex = 110
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label2.Location = New System.Drawing.Point(13, 61)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(61, 20)
        Me.Label2.TabIndex = 109
        Me.Label2.Tag = "controltitle"
        Me.Label2.Text = "Section:"
        '
        'txtSearchTo
        '
        Me.txtSearchTo.Location = New System.Drawing.Point(136, 217)
        Me.txtSearchTo.Name = "txtSearchTo"
        Me.txtSearchTo.Size = New System.Drawing.Size(85, 20)
        Me.txtSearchTo.TabIndex = 108
        '
        'txtSearchFrom
        '
        Me.txtSearchFrom.Location = New System.Drawing.Point(18, 217)
        Me.txtSearchFrom.Name = "txtSearchFrom"
        Me.txtSearchFrom.Size = New System.Drawing.Size(85, 20)
        Me.txtSearchFrom.TabIndex = 107
        '
        'btnInvoiceSearch
        '
        Me.btnInvoiceSearch.BackColor = System.Drawing.Color.White
        Me.btnInvoiceSearch.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnInvoiceSearch.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnInvoiceSearch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnInvoiceSearch.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnInvoiceSearch.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnInvoiceSearch.Location = New System.Drawing.Point(18, 391)
        Me.btnInvoiceSearch.Name = "btnInvoiceSearch"
        Me.btnInvoiceSearch.Size = New System.Drawing.Size(101, 42)
        Me.btnInvoiceSearch.TabIndex = 106
        Me.btnInvoiceSearch.Tag = "SubAction"
        Me.btnInvoiceSearch.Text = "Search"
        Me.btnInvoiceSearch.UseVisualStyleBackColor = False
        '
        'txtInvoiceSearchTotal
        '
        Me.txtInvoiceSearchTotal.Location = New System.Drawing.Point(18, 345)
        Me.txtInvoiceSearchTotal.Name = "txtInvoiceSearchTotal"
        Me.txtInvoiceSearchTotal.Size = New System.Drawing.Size(113, 20)
        Me.txtInvoiceSearchTotal.TabIndex = 105
        '
        'lblInvoiceSearchTotal
        '
        Me.lblInvoiceSearchTotal.AutoSize = True
        Me.lblInvoiceSearchTotal.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.lblInvoiceSearchTotal.Location = New System.Drawing.Point(14, 317)
        Me.lblInvoiceSearchTotal.Name = "lblInvoiceSearchTotal"
        Me.lblInvoiceSearchTotal.Size = New System.Drawing.Size(45, 20)
        Me.lblInvoiceSearchTotal.TabIndex = 104
        Me.lblInvoiceSearchTotal.Tag = "controltitle"
        Me.lblInvoiceSearchTotal.Text = "Total:"
        '
        'txtInvoiceSearchNumber
        '
        Me.txtInvoiceSearchNumber.Location = New System.Drawing.Point(18, 280)
        Me.txtInvoiceSearchNumber.Name = "txtInvoiceSearchNumber"
        Me.txtInvoiceSearchNumber.Size = New System.Drawing.Size(211, 20)
        Me.txtInvoiceSearchNumber.TabIndex = 103
        '
        'lblInvoiceSearchNumber
        '
        Me.lblInvoiceSearchNumber.AutoSize = True
        Me.lblInvoiceSearchNumber.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.lblInvoiceSearchNumber.Location = New System.Drawing.Point(14, 252)
        Me.lblInvoiceSearchNumber.Name = "lblInvoiceSearchNumber"
        Me.lblInvoiceSearchNumber.Size = New System.Drawing.Size(117, 20)
        Me.lblInvoiceSearchNumber.TabIndex = 90
        Me.lblInvoiceSearchNumber.Tag = "controltitle"
        Me.lblInvoiceSearchNumber.Text = "Invoice Number:"
        '
        'lblInvoiceSearchTo
        '
        Me.lblInvoiceSearchTo.AutoSize = True
        Me.lblInvoiceSearchTo.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.lblInvoiceSearchTo.Location = New System.Drawing.Point(132, 188)
        Me.lblInvoiceSearchTo.Name = "lblInvoiceSearchTo"
        Me.lblInvoiceSearchTo.Size = New System.Drawing.Size(28, 20)
        Me.lblInvoiceSearchTo.TabIndex = 88
        Me.lblInvoiceSearchTo.Tag = "controltitle"
        Me.lblInvoiceSearchTo.Text = "To:"
        '
        'lblInvoiceSearchFrom
        '
        Me.lblInvoiceSearchFrom.AutoSize = True
        Me.lblInvoiceSearchFrom.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.lblInvoiceSearchFrom.Location = New System.Drawing.Point(14, 188)
        Me.lblInvoiceSearchFrom.Name = "lblInvoiceSearchFrom"
        Me.lblInvoiceSearchFrom.Size = New System.Drawing.Size(46, 20)
        Me.lblInvoiceSearchFrom.TabIndex = 86
        Me.lblInvoiceSearchFrom.Tag = "controltitle"
        Me.lblInvoiceSearchFrom.Text = "From:"
        '
        'pnlInvoiceSearchHeading
        '
        Me.pnlInvoiceSearchHeading.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.pnlInvoiceSearchHeading.Controls.Add(Me.lblInvoiceSearch)
        Me.pnlInvoiceSearchHeading.Location = New System.Drawing.Point(3, 0)
        Me.pnlInvoiceSearchHeading.Name = "pnlInvoiceSearchHeading"
        Me.pnlInvoiceSearchHeading.Size = New System.Drawing.Size(251, 50)
        Me.pnlInvoiceSearchHeading.TabIndex = 28
        '
        'lblInvoiceSearch
        '
        Me.lblInvoiceSearch.Font = New System.Drawing.Font("Segoe UI", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInvoiceSearch.ForeColor = System.Drawing.Color.White
        Me.lblInvoiceSearch.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblInvoiceSearch.Location = New System.Drawing.Point(12, 8)
        Me.lblInvoiceSearch.Name = "lblInvoiceSearch"
        Me.lblInvoiceSearch.Size = New System.Drawing.Size(225, 35)
        Me.lblInvoiceSearch.TabIndex = 0
        Me.lblInvoiceSearch.Tag = "nostyle"
        Me.lblInvoiceSearch.Text = "Invoice Search"
        Me.lblInvoiceSearch.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblInvoiceSearchBorder
        '
        Me.lblInvoiceSearchBorder.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblInvoiceSearchBorder.BackColor = System.Drawing.Color.LightGray
        Me.lblInvoiceSearchBorder.Location = New System.Drawing.Point(3, 1)
        Me.lblInvoiceSearchBorder.Name = "lblInvoiceSearchBorder"
        Me.lblInvoiceSearchBorder.Size = New System.Drawing.Size(1, 703)
        Me.lblInvoiceSearchBorder.TabIndex = 27
        '
        'pnlMain
        '
        Me.pnlMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlMain.Controls.Add(Me.btnExportResults)
        Me.pnlMain.Controls.Add(Me.btnKPINotPaid)
        Me.pnlMain.Controls.Add(Me.lblKPINotPaid)
        Me.pnlMain.Controls.Add(Me.pnlContainer)
        Me.pnlMain.Controls.Add(Me.pnlPaging)
        Me.pnlMain.Controls.Add(Me.btnKPIOverdue)
        Me.pnlMain.Controls.Add(Me.lblKPIOverdue)
        Me.pnlMain.Controls.Add(Me.btnKPINotApproved)
        Me.pnlMain.Controls.Add(Me.lblKPINotApproved)
        Me.pnlMain.Controls.Add(Me.lblKPIAllInvoices)
        Me.pnlMain.Controls.Add(Me.btnKPINotSent)
        Me.pnlMain.Controls.Add(Me.lblKPINotSent)
        Me.pnlMain.Controls.Add(Me.btnKPIAllInvoices)
        Me.pnlMain.Location = New System.Drawing.Point(0, 70)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(1239, 590)
        Me.pnlMain.TabIndex = 104
        '
        'btnExportResults
        '
        Me.btnExportResults.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnExportResults.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnExportResults.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnExportResults.FlatAppearance.BorderSize = 0
        Me.btnExportResults.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExportResults.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.btnExportResults.ForeColor = System.Drawing.Color.White
        Me.btnExportResults.Location = New System.Drawing.Point(12, 562)
        Me.btnExportResults.Name = "btnExportResults"
        Me.btnExportResults.Size = New System.Drawing.Size(112, 25)
        Me.btnExportResults.TabIndex = 18
        Me.btnExportResults.Tag = "SubAction"
        Me.btnExportResults.Text = "Export Results"
        Me.btnExportResults.UseVisualStyleBackColor = False
        '
        'btnKPINotPaid
        '
        Me.btnKPINotPaid.BackColor = System.Drawing.Color.White
        Me.btnKPINotPaid.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnKPINotPaid.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnKPINotPaid.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnKPINotPaid.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnKPINotPaid.ForeColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.btnKPINotPaid.Location = New System.Drawing.Point(654, 177)
        Me.btnKPINotPaid.Name = "btnKPINotPaid"
        Me.btnKPINotPaid.Size = New System.Drawing.Size(152, 42)
        Me.btnKPINotPaid.TabIndex = 6238
        Me.btnKPINotPaid.Tag = "KPIActive"
        Me.btnKPINotPaid.Text = "Not Paid"
        Me.btnKPINotPaid.UseVisualStyleBackColor = False
        '
        'lblKPINotPaid
        '
        Me.lblKPINotPaid.Font = New System.Drawing.Font("Segoe UI", 40.0!)
        Me.lblKPINotPaid.ForeColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.lblKPINotPaid.Location = New System.Drawing.Point(656, 18)
        Me.lblKPINotPaid.Name = "lblKPINotPaid"
        Me.lblKPINotPaid.Size = New System.Drawing.Size(148, 148)
        Me.lblKPINotPaid.TabIndex = 6239
        Me.lblKPINotPaid.Tag = "KPILabelActive"
        Me.lblKPINotPaid.Text = "25"
        Me.lblKPINotPaid.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlContainer
        '
        Me.pnlContainer.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlContainer.AutoScroll = True
        Me.pnlContainer.Controls.Add(Me.dgvInvoices)
        Me.pnlContainer.Controls.Add(Me.pnlNoDatagridRows)
        Me.pnlContainer.Location = New System.Drawing.Point(12, 228)
        Me.pnlContainer.Name = "pnlContainer"
        Me.pnlContainer.Size = New System.Drawing.Size(1213, 321)
        Me.pnlContainer.TabIndex = 6237
        '
        'dgvInvoices
        '
        Me.dgvInvoices.AllowUserToAddRows = False
        Me.dgvInvoices.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.ControlDark
        Me.dgvInvoices.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvInvoices.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvInvoices.BackgroundColor = System.Drawing.Color.White
        Me.dgvInvoices.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvInvoices.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgvInvoices.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(145, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.MenuHighlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvInvoices.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvInvoices.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.ScrollBar
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvInvoices.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgvInvoices.Location = New System.Drawing.Point(3, 3)
        Me.dgvInvoices.Name = "dgvInvoices"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvInvoices.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvInvoices.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvInvoices.Size = New System.Drawing.Size(1203, 315)
        Me.dgvInvoices.TabIndex = 84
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
        Me.pnlNoDatagridRows.Location = New System.Drawing.Point(3, 3)
        Me.pnlNoDatagridRows.Name = "pnlNoDatagridRows"
        Me.pnlNoDatagridRows.Size = New System.Drawing.Size(1203, 315)
        Me.pnlNoDatagridRows.TabIndex = 6236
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
        Me.Label7.Size = New System.Drawing.Size(337, 20)
        Me.Label7.TabIndex = 86
        Me.Label7.Tag = "H5"
        Me.Label7.Text = "Try adjusting your search/filters or add an invoice."
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(26, 15)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(162, 21)
        Me.Label8.TabIndex = 85
        Me.Label8.Tag = "H4"
        Me.Label8.Text = "No invoices to display"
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
        Me.pnlPaging.Location = New System.Drawing.Point(899, 552)
        Me.pnlPaging.Name = "pnlPaging"
        Me.pnlPaging.Size = New System.Drawing.Size(319, 37)
        Me.pnlPaging.TabIndex = 103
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
        'pnlFilterSidebar
        '
        Me.pnlFilterSidebar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlFilterSidebar.BackColor = System.Drawing.Color.White
        Me.pnlFilterSidebar.Controls.Add(Me.btnFilterApply)
        Me.pnlFilterSidebar.Controls.Add(Me.cboFilterCompanyold)
        Me.pnlFilterSidebar.Controls.Add(Me.lblInvoiceFilteringCompany)
        Me.pnlFilterSidebar.Controls.Add(Me.cboFilterSectionold)
        Me.pnlFilterSidebar.Controls.Add(Me.lblInvoiceFilteringSection)
        Me.pnlFilterSidebar.Controls.Add(Me.pnlInvoiceFilteringHeader)
        Me.pnlFilterSidebar.Controls.Add(Me.pnlInvoiceFilteringBorder)
        Me.pnlFilterSidebar.Location = New System.Drawing.Point(986, 70)
        Me.pnlFilterSidebar.Name = "pnlFilterSidebar"
        Me.pnlFilterSidebar.Size = New System.Drawing.Size(255, 599)
        Me.pnlFilterSidebar.TabIndex = 107
        Me.pnlFilterSidebar.Visible = False
        '
        'btnFilterApply
        '
        Me.btnFilterApply.BackColor = System.Drawing.Color.White
        Me.btnFilterApply.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnFilterApply.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnFilterApply.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFilterApply.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnFilterApply.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnFilterApply.Location = New System.Drawing.Point(19, 206)
        Me.btnFilterApply.Name = "btnFilterApply"
        Me.btnFilterApply.Size = New System.Drawing.Size(142, 42)
        Me.btnFilterApply.TabIndex = 106
        Me.btnFilterApply.Tag = "SubAction"
        Me.btnFilterApply.Text = "Apply"
        Me.btnFilterApply.UseVisualStyleBackColor = False
        '
        'cboFilterCompanyold
        '
        Me.cboFilterCompanyold.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cboFilterCompanyold.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cboFilterCompanyold.FormattingEnabled = True
        Me.cboFilterCompanyold.Location = New System.Drawing.Point(19, 158)
        Me.cboFilterCompanyold.MinimumSize = New System.Drawing.Size(50, 0)
        Me.cboFilterCompanyold.Name = "cboFilterCompanyold"
        Me.cboFilterCompanyold.Size = New System.Drawing.Size(213, 23)
        Me.cboFilterCompanyold.TabIndex = 89
        '
        'lblInvoiceFilteringCompany
        '
        Me.lblInvoiceFilteringCompany.AutoSize = True
        Me.lblInvoiceFilteringCompany.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.lblInvoiceFilteringCompany.Location = New System.Drawing.Point(15, 135)
        Me.lblInvoiceFilteringCompany.Name = "lblInvoiceFilteringCompany"
        Me.lblInvoiceFilteringCompany.Size = New System.Drawing.Size(75, 20)
        Me.lblInvoiceFilteringCompany.TabIndex = 88
        Me.lblInvoiceFilteringCompany.Tag = "controltitle"
        Me.lblInvoiceFilteringCompany.Text = "Company:"
        '
        'cboFilterSectionold
        '
        Me.cboFilterSectionold.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cboFilterSectionold.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cboFilterSectionold.FormattingEnabled = True
        Me.cboFilterSectionold.Location = New System.Drawing.Point(19, 94)
        Me.cboFilterSectionold.MinimumSize = New System.Drawing.Size(50, 0)
        Me.cboFilterSectionold.Name = "cboFilterSectionold"
        Me.cboFilterSectionold.Size = New System.Drawing.Size(213, 23)
        Me.cboFilterSectionold.TabIndex = 87
        '
        'lblInvoiceFilteringSection
        '
        Me.lblInvoiceFilteringSection.AutoSize = True
        Me.lblInvoiceFilteringSection.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.lblInvoiceFilteringSection.Location = New System.Drawing.Point(15, 71)
        Me.lblInvoiceFilteringSection.Name = "lblInvoiceFilteringSection"
        Me.lblInvoiceFilteringSection.Size = New System.Drawing.Size(61, 20)
        Me.lblInvoiceFilteringSection.TabIndex = 86
        Me.lblInvoiceFilteringSection.Tag = "controltitle"
        Me.lblInvoiceFilteringSection.Text = "Section:"
        '
        'pnlInvoiceFilteringHeader
        '
        Me.pnlInvoiceFilteringHeader.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.pnlInvoiceFilteringHeader.Controls.Add(Me.lblInvoiceFiltering)
        Me.pnlInvoiceFilteringHeader.Location = New System.Drawing.Point(3, 0)
        Me.pnlInvoiceFilteringHeader.Name = "pnlInvoiceFilteringHeader"
        Me.pnlInvoiceFilteringHeader.Size = New System.Drawing.Size(251, 50)
        Me.pnlInvoiceFilteringHeader.TabIndex = 28
        '
        'lblInvoiceFiltering
        '
        Me.lblInvoiceFiltering.Font = New System.Drawing.Font("Segoe UI", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInvoiceFiltering.ForeColor = System.Drawing.Color.White
        Me.lblInvoiceFiltering.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblInvoiceFiltering.Location = New System.Drawing.Point(12, 12)
        Me.lblInvoiceFiltering.Name = "lblInvoiceFiltering"
        Me.lblInvoiceFiltering.Size = New System.Drawing.Size(225, 28)
        Me.lblInvoiceFiltering.TabIndex = 0
        Me.lblInvoiceFiltering.Tag = "nostyle"
        Me.lblInvoiceFiltering.Text = "Invoice Filtering"
        Me.lblInvoiceFiltering.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlInvoiceFilteringBorder
        '
        Me.pnlInvoiceFilteringBorder.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnlInvoiceFilteringBorder.BackColor = System.Drawing.Color.LightGray
        Me.pnlInvoiceFilteringBorder.Location = New System.Drawing.Point(3, 1)
        Me.pnlInvoiceFilteringBorder.Name = "pnlInvoiceFilteringBorder"
        Me.pnlInvoiceFilteringBorder.Size = New System.Drawing.Size(1, 703)
        Me.pnlInvoiceFilteringBorder.TabIndex = 27
        '
        'dlgSaveResults
        '
        '
        'frmInvoiceDashboard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1238, 746)
        Me.Controls.Add(Me.pnlSearchSideBar)
        Me.Controls.Add(Me.pnlFilterSidebar)
        Me.Controls.Add(Me.pnlMain)
        Me.Controls.Add(Me.pnlFooter)
        Me.Controls.Add(Me.pnlHeader)
        Me.MinimumSize = New System.Drawing.Size(1065, 736)
        Me.Name = "frmInvoiceDashboard"
        Me.Text = "Invoice Dashboard"
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlHeader.PerformLayout()
        Me.pnlFooter.ResumeLayout(False)
        Me.pnlSearchSideBar.ResumeLayout(False)
        Me.pnlSearchSideBar.PerformLayout()
        Me.pnlInvoiceSearchHeading.ResumeLayout(False)
        Me.pnlMain.ResumeLayout(False)
        Me.pnlContainer.ResumeLayout(False)
        CType(Me.dgvInvoices, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlNoDatagridRows.ResumeLayout(False)
        Me.pnlNoDatagridRows.PerformLayout()
        Me.pnlPaging.ResumeLayout(False)
        Me.pnlFilterSidebar.ResumeLayout(False)
        Me.pnlFilterSidebar.PerformLayout()
        Me.pnlInvoiceFilteringHeader.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents pnlHeader As System.Windows.Forms.Panel
    Private WithEvents lblHeaderTitle As System.Windows.Forms.Label
    Private WithEvents pnlFooter As System.Windows.Forms.Panel
    Private WithEvents btnViewInvoice As System.Windows.Forms.Button
    Private WithEvents btnInvoiceApprove As System.Windows.Forms.Button
    Private WithEvents btnClose As System.Windows.Forms.Button
    Private WithEvents pnlHR As System.Windows.Forms.Panel
    Private WithEvents btnKPIOverdue As System.Windows.Forms.Button
    Private WithEvents lblKPIOverdue As System.Windows.Forms.Label
    Private WithEvents btnKPINotApproved As System.Windows.Forms.Button
    Private WithEvents lblKPINotApproved As System.Windows.Forms.Label
    Private WithEvents lblKPIAllInvoices As System.Windows.Forms.Label
    Private WithEvents btnKPINotSent As System.Windows.Forms.Button
    Private WithEvents lblKPINotSent As System.Windows.Forms.Label
    Private WithEvents btnKPIAllInvoices As System.Windows.Forms.Button
    Private WithEvents btnInvoicePaid As System.Windows.Forms.Button
    Private WithEvents btnInvoiceSend As System.Windows.Forms.Button
    Private WithEvents btnDisplaySearch As System.Windows.Forms.Button
    Private WithEvents pnlSearchSideBar As System.Windows.Forms.Panel
    Private WithEvents pnlInvoiceSearchHeading As System.Windows.Forms.Panel
    Private WithEvents lblInvoiceSearch As System.Windows.Forms.Label
    Private WithEvents lblInvoiceSearchBorder As System.Windows.Forms.Panel
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents lblInvoiceSearchFrom As System.Windows.Forms.Label
    Friend WithEvents lblInvoiceSearchNumber As System.Windows.Forms.Label
    Friend WithEvents lblInvoiceSearchTo As System.Windows.Forms.Label
    Private WithEvents btnInvoiceSearch As System.Windows.Forms.Button
    Friend WithEvents txtInvoiceSearchTotal As System.Windows.Forms.TextBox
    Friend WithEvents lblInvoiceSearchTotal As System.Windows.Forms.Label
    Friend WithEvents txtInvoiceSearchNumber As System.Windows.Forms.TextBox
    Private WithEvents btnInvoiceCancel As System.Windows.Forms.Button
    Private WithEvents pnlFilterSidebar As System.Windows.Forms.Panel
    Private WithEvents btnFilterApply As System.Windows.Forms.Button
    Private WithEvents cboFilterCompanyold As System.Windows.Forms.ComboBox
    Friend WithEvents lblInvoiceFilteringCompany As System.Windows.Forms.Label
    Private WithEvents cboFilterSectionold As System.Windows.Forms.ComboBox
    Friend WithEvents lblInvoiceFilteringSection As System.Windows.Forms.Label
    Private WithEvents pnlInvoiceFilteringHeader As System.Windows.Forms.Panel
    Private WithEvents lblInvoiceFiltering As System.Windows.Forms.Label
    Private WithEvents pnlInvoiceFilteringBorder As System.Windows.Forms.Panel
    Friend WithEvents txtSearchTo As System.Windows.Forms.TextBox
    Friend WithEvents txtSearchFrom As System.Windows.Forms.TextBox
    Private WithEvents pnlPaging As System.Windows.Forms.Panel
    Private WithEvents btnPage5 As System.Windows.Forms.Button
    Private WithEvents btnNext As System.Windows.Forms.Button
    Private WithEvents btnPage4 As System.Windows.Forms.Button
    Private WithEvents btnPrevious As System.Windows.Forms.Button
    Private WithEvents btnPage3 As System.Windows.Forms.Button
    Private WithEvents btnPage1 As System.Windows.Forms.Button
    Private WithEvents btnPage2 As System.Windows.Forms.Button
    Private WithEvents cboPageSize As System.Windows.Forms.ComboBox
    Private WithEvents pnlNoDatagridRows As System.Windows.Forms.Panel
    Private WithEvents Label7 As System.Windows.Forms.Label
    Private WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents pnlContainer As System.Windows.Forms.Panel
    Private WithEvents btnExportToAccounting As System.Windows.Forms.Button
    Private WithEvents btnKPINotPaid As System.Windows.Forms.Button
    Private WithEvents lblKPINotPaid As System.Windows.Forms.Label
    Private WithEvents btnExportResults As System.Windows.Forms.Button
    Friend WithEvents dlgSaveResults As System.Windows.Forms.SaveFileDialog
    Friend WithEvents dgvInvoices As System.Windows.Forms.DataGridView
    Private WithEvents cboFilterCompany As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents cboFilterSection As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents btnReset As System.Windows.Forms.Button
End Class
