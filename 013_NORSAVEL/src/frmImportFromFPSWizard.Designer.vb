<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImportFromFPSWizard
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
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.pnlHeader = New System.Windows.Forms.Panel()
        Me.lblHeaderTitle = New System.Windows.Forms.Label()
        Me.pnlFooter = New System.Windows.Forms.Panel()
        Me.btnViewFiles = New System.Windows.Forms.Button()
        Me.pnlHR = New System.Windows.Forms.Panel()
        Me.btnAction = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.pnlStep1 = New System.Windows.Forms.Panel()
        Me.chkCompanyFileName = New System.Windows.Forms.CheckBox()
        Me.btnRemoveItems = New System.Windows.Forms.Button()
        Me.pnlDVG = New System.Windows.Forms.Panel()
        Me.dgvFileList = New System.Windows.Forms.DataGridView()
        Me.btnSelectLocation = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.pnlStep2 = New System.Windows.Forms.Panel()
        Me.lblMoreInfo2 = New System.Windows.Forms.Label()
        Me.lnkArticle = New System.Windows.Forms.LinkLabel()
        Me.lblMoreInfo = New System.Windows.Forms.Label()
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.pnlNoDatagridRows = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.LoadingPanelImport = New NORSAVEL.LoadingPanel()
        Me.pnlStatus = New System.Windows.Forms.Panel()
        Me.lblMessage5 = New System.Windows.Forms.Label()
        Me.lblMessage4 = New System.Windows.Forms.Label()
        Me.lblMessage3 = New System.Windows.Forms.Label()
        Me.lblMessage2 = New System.Windows.Forms.Label()
        Me.lblMessage1 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.pnlHeader.SuspendLayout()
        Me.pnlFooter.SuspendLayout()
        Me.pnlStep1.SuspendLayout()
        Me.pnlDVG.SuspendLayout()
        CType(Me.dgvFileList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlStep2.SuspendLayout()
        Me.pnlMain.SuspendLayout()
        Me.pnlNoDatagridRows.SuspendLayout()
        Me.pnlStatus.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlHeader
        '
        Me.pnlHeader.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlHeader.AutoSize = True
        Me.pnlHeader.BackColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.pnlHeader.Controls.Add(Me.lblHeaderTitle)
        Me.pnlHeader.Location = New System.Drawing.Point(0, 0)
        Me.pnlHeader.MinimumSize = New System.Drawing.Size(60, 70)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(1002, 70)
        Me.pnlHeader.TabIndex = 86
        '
        'lblHeaderTitle
        '
        Me.lblHeaderTitle.AutoSize = True
        Me.lblHeaderTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblHeaderTitle.Font = New System.Drawing.Font("Segoe UI", 19.0!)
        Me.lblHeaderTitle.ForeColor = System.Drawing.Color.White
        Me.lblHeaderTitle.Location = New System.Drawing.Point(12, 19)
        Me.lblHeaderTitle.Name = "lblHeaderTitle"
        Me.lblHeaderTitle.Size = New System.Drawing.Size(293, 36)
        Me.lblHeaderTitle.TabIndex = 25
        Me.lblHeaderTitle.Tag = "headertitle"
        Me.lblHeaderTitle.Text = "Import From FPS Wizard"
        Me.lblHeaderTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlFooter
        '
        Me.pnlFooter.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlFooter.Controls.Add(Me.btnViewFiles)
        Me.pnlFooter.Controls.Add(Me.pnlHR)
        Me.pnlFooter.Controls.Add(Me.btnAction)
        Me.pnlFooter.Controls.Add(Me.btnClose)
        Me.pnlFooter.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlFooter.Location = New System.Drawing.Point(0, 612)
        Me.pnlFooter.Name = "pnlFooter"
        Me.pnlFooter.Size = New System.Drawing.Size(1003, 80)
        Me.pnlFooter.TabIndex = 182
        '
        'btnViewFiles
        '
        Me.btnViewFiles.BackColor = System.Drawing.Color.White
        Me.btnViewFiles.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnViewFiles.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnViewFiles.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnViewFiles.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnViewFiles.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnViewFiles.Location = New System.Drawing.Point(28, 20)
        Me.btnViewFiles.Name = "btnViewFiles"
        Me.btnViewFiles.Size = New System.Drawing.Size(158, 42)
        Me.btnViewFiles.TabIndex = 192
        Me.btnViewFiles.Tag = "SubAction"
        Me.btnViewFiles.Text = "View Files"
        Me.btnViewFiles.UseVisualStyleBackColor = False
        Me.btnViewFiles.Visible = False
        '
        'pnlHR
        '
        Me.pnlHR.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlHR.BackColor = System.Drawing.Color.LightGray
        Me.pnlHR.Location = New System.Drawing.Point(-11, 2)
        Me.pnlHR.Name = "pnlHR"
        Me.pnlHR.Size = New System.Drawing.Size(1035, 1)
        Me.pnlHR.TabIndex = 13
        Me.pnlHR.Tag = "horizontalrule"
        '
        'btnAction
        '
        Me.btnAction.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAction.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnAction.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAction.Enabled = False
        Me.btnAction.FlatAppearance.BorderSize = 0
        Me.btnAction.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAction.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnAction.ForeColor = System.Drawing.Color.White
        Me.btnAction.Location = New System.Drawing.Point(669, 20)
        Me.btnAction.Name = "btnAction"
        Me.btnAction.Size = New System.Drawing.Size(158, 42)
        Me.btnAction.TabIndex = 11
        Me.btnAction.Tag = "MainAction"
        Me.btnAction.Text = "Next"
        Me.btnAction.UseVisualStyleBackColor = False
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
        Me.btnClose.Location = New System.Drawing.Point(833, 20)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(158, 42)
        Me.btnClose.TabIndex = 7
        Me.btnClose.Tag = "CancelAction"
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'pnlStep1
        '
        Me.pnlStep1.Controls.Add(Me.chkCompanyFileName)
        Me.pnlStep1.Controls.Add(Me.btnRemoveItems)
        Me.pnlStep1.Controls.Add(Me.pnlDVG)
        Me.pnlStep1.Controls.Add(Me.btnSelectLocation)
        Me.pnlStep1.Controls.Add(Me.Label2)
        Me.pnlStep1.Location = New System.Drawing.Point(12, 96)
        Me.pnlStep1.Name = "pnlStep1"
        Me.pnlStep1.Size = New System.Drawing.Size(987, 461)
        Me.pnlStep1.TabIndex = 186
        Me.pnlStep1.Tag = ""
        '
        'chkCompanyFileName
        '
        Me.chkCompanyFileName.AutoSize = True
        Me.chkCompanyFileName.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkCompanyFileName.Checked = True
        Me.chkCompanyFileName.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCompanyFileName.Font = New System.Drawing.Font("Segoe UI", 12.75!)
        Me.chkCompanyFileName.Location = New System.Drawing.Point(698, 11)
        Me.chkCompanyFileName.Name = "chkCompanyFileName"
        Me.chkCompanyFileName.Size = New System.Drawing.Size(280, 27)
        Me.chkCompanyFileName.TabIndex = 194
        Me.chkCompanyFileName.Tag = "h4"
        Me.chkCompanyFileName.Text = "Use Filename as Company Name"
        Me.chkCompanyFileName.UseVisualStyleBackColor = True
        '
        'btnRemoveItems
        '
        Me.btnRemoveItems.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnRemoveItems.BackColor = System.Drawing.Color.White
        Me.btnRemoveItems.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnRemoveItems.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnRemoveItems.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRemoveItems.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnRemoveItems.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnRemoveItems.Location = New System.Drawing.Point(16, 410)
        Me.btnRemoveItems.Name = "btnRemoveItems"
        Me.btnRemoveItems.Size = New System.Drawing.Size(142, 42)
        Me.btnRemoveItems.TabIndex = 191
        Me.btnRemoveItems.Tag = "SubAction"
        Me.btnRemoveItems.Text = "Remove Items"
        Me.btnRemoveItems.UseVisualStyleBackColor = False
        Me.btnRemoveItems.Visible = False
        '
        'pnlDVG
        '
        Me.pnlDVG.AutoScroll = True
        Me.pnlDVG.Controls.Add(Me.dgvFileList)
        Me.pnlDVG.Location = New System.Drawing.Point(16, 55)
        Me.pnlDVG.Name = "pnlDVG"
        Me.pnlDVG.Size = New System.Drawing.Size(968, 384)
        Me.pnlDVG.TabIndex = 187
        Me.pnlDVG.Tag = ""
        '
        'dgvFileList
        '
        Me.dgvFileList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvFileList.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.dgvFileList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvFileList.DefaultCellStyle = DataGridViewCellStyle7
        Me.dgvFileList.Location = New System.Drawing.Point(0, -4)
        Me.dgvFileList.Name = "dgvFileList"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvFileList.RowHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.dgvFileList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvFileList.Size = New System.Drawing.Size(968, 385)
        Me.dgvFileList.TabIndex = 186
        Me.dgvFileList.Visible = False
        '
        'btnSelectLocation
        '
        Me.btnSelectLocation.BackColor = System.Drawing.Color.White
        Me.btnSelectLocation.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSelectLocation.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnSelectLocation.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSelectLocation.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSelectLocation.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnSelectLocation.Location = New System.Drawing.Point(436, 12)
        Me.btnSelectLocation.Margin = New System.Windows.Forms.Padding(0)
        Me.btnSelectLocation.Name = "btnSelectLocation"
        Me.btnSelectLocation.Size = New System.Drawing.Size(98, 27)
        Me.btnSelectLocation.TabIndex = 185
        Me.btnSelectLocation.Tag = ""
        Me.btnSelectLocation.Text = "Select"
        Me.btnSelectLocation.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(13, 11)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(408, 23)
        Me.Label2.TabIndex = 184
        Me.Label2.Tag = "h4"
        Me.Label2.Text = "Please select the FPS file(s) that you wish to import..."
        '
        'pnlStep2
        '
        Me.pnlStep2.Controls.Add(Me.lblMoreInfo2)
        Me.pnlStep2.Controls.Add(Me.lnkArticle)
        Me.pnlStep2.Controls.Add(Me.lblMoreInfo)
        Me.pnlStep2.Location = New System.Drawing.Point(0, 76)
        Me.pnlStep2.Name = "pnlStep2"
        Me.pnlStep2.Size = New System.Drawing.Size(987, 66)
        Me.pnlStep2.TabIndex = 189
        Me.pnlStep2.Tag = ""
        Me.pnlStep2.Visible = False
        '
        'lblMoreInfo2
        '
        Me.lblMoreInfo2.AutoSize = True
        Me.lblMoreInfo2.Font = New System.Drawing.Font("Segoe UI", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMoreInfo2.Location = New System.Drawing.Point(243, 45)
        Me.lblMoreInfo2.Name = "lblMoreInfo2"
        Me.lblMoreInfo2.Size = New System.Drawing.Size(387, 23)
        Me.lblMoreInfo2.TabIndex = 188
        Me.lblMoreInfo2.Tag = "h4"
        Me.lblMoreInfo2.Text = "To view the files now click the 'View Files' button. "
        Me.lblMoreInfo2.Visible = False
        '
        'lnkArticle
        '
        Me.lnkArticle.AutoSize = True
        Me.lnkArticle.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.5!)
        Me.lnkArticle.Location = New System.Drawing.Point(739, 17)
        Me.lnkArticle.Name = "lnkArticle"
        Me.lnkArticle.Size = New System.Drawing.Size(85, 20)
        Me.lnkArticle.TabIndex = 192
        Me.lnkArticle.TabStop = True
        Me.lnkArticle.Text = "click here."
        Me.lnkArticle.Visible = False
        '
        'lblMoreInfo
        '
        Me.lblMoreInfo.AutoSize = True
        Me.lblMoreInfo.Font = New System.Drawing.Font("Segoe UI", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMoreInfo.Location = New System.Drawing.Point(243, 15)
        Me.lblMoreInfo.Name = "lblMoreInfo"
        Me.lblMoreInfo.Size = New System.Drawing.Size(504, 23)
        Me.lblMoreInfo.TabIndex = 187
        Me.lblMoreInfo.Tag = "h4"
        Me.lblMoreInfo.Text = "For instructions on how to complete the CSV import files, please "
        Me.lblMoreInfo.Visible = False
        '
        'pnlMain
        '
        Me.pnlMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlMain.BackColor = System.Drawing.Color.White
        Me.pnlMain.Controls.Add(Me.pnlNoDatagridRows)
        Me.pnlMain.Controls.Add(Me.LoadingPanelImport)
        Me.pnlMain.Controls.Add(Me.pnlStep2)
        Me.pnlMain.Controls.Add(Me.pnlStatus)
        Me.pnlMain.Controls.Add(Me.Label11)
        Me.pnlMain.Controls.Add(Me.pnlStep1)
        Me.pnlMain.Location = New System.Drawing.Point(0, 0)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(1003, 600)
        Me.pnlMain.TabIndex = 190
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
        Me.pnlNoDatagridRows.Location = New System.Drawing.Point(28, 147)
        Me.pnlNoDatagridRows.Name = "pnlNoDatagridRows"
        Me.pnlNoDatagridRows.Size = New System.Drawing.Size(959, 279)
        Me.pnlNoDatagridRows.TabIndex = 6236
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(26, 52)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(242, 20)
        Me.Label7.TabIndex = 86
        Me.Label7.Tag = "H5"
        Me.Label7.Text = "To add FPS XML items click 'Select'."
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(26, 15)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(265, 21)
        Me.Label8.TabIndex = 85
        Me.Label8.Tag = "H4"
        Me.Label8.Text = "No FPS XML items have been added!"
        '
        'LoadingPanelImport
        '
        Me.LoadingPanelImport.BackColor = System.Drawing.Color.White
        Me.LoadingPanelImport.ErrorFormTitle = Nothing
        Me.LoadingPanelImport.ErrorList = Nothing
        Me.LoadingPanelImport.ErrorMessage = Nothing
        Me.LoadingPanelImport.ErrorPanelVisible = True
        Me.LoadingPanelImport.Location = New System.Drawing.Point(28, 148)
        Me.LoadingPanelImport.Message1 = Nothing
        Me.LoadingPanelImport.Message2 = Nothing
        Me.LoadingPanelImport.Message3 = Nothing
        Me.LoadingPanelImport.MessagePanelVisible = True
        Me.LoadingPanelImport.Name = "LoadingPanelImport"
        Me.LoadingPanelImport.Size = New System.Drawing.Size(962, 348)
        Me.LoadingPanelImport.TabIndex = 190
        '
        'pnlStatus
        '
        Me.pnlStatus.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlStatus.Controls.Add(Me.lblMessage5)
        Me.pnlStatus.Controls.Add(Me.lblMessage4)
        Me.pnlStatus.Controls.Add(Me.lblMessage3)
        Me.pnlStatus.Controls.Add(Me.lblMessage2)
        Me.pnlStatus.Controls.Add(Me.lblMessage1)
        Me.pnlStatus.Location = New System.Drawing.Point(16, 411)
        Me.pnlStatus.Name = "pnlStatus"
        Me.pnlStatus.Size = New System.Drawing.Size(975, 180)
        Me.pnlStatus.TabIndex = 191
        Me.pnlStatus.Visible = False
        '
        'lblMessage5
        '
        Me.lblMessage5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMessage5.BackColor = System.Drawing.Color.Transparent
        Me.lblMessage5.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.lblMessage5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.lblMessage5.Location = New System.Drawing.Point(44, 149)
        Me.lblMessage5.Name = "lblMessage5"
        Me.lblMessage5.Size = New System.Drawing.Size(855, 29)
        Me.lblMessage5.TabIndex = 124
        Me.lblMessage5.Tag = "nostyle"
        Me.lblMessage5.Text = "Results Status"
        Me.lblMessage5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblMessage4
        '
        Me.lblMessage4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMessage4.BackColor = System.Drawing.Color.Transparent
        Me.lblMessage4.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.lblMessage4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.lblMessage4.Location = New System.Drawing.Point(61, 107)
        Me.lblMessage4.Name = "lblMessage4"
        Me.lblMessage4.Size = New System.Drawing.Size(893, 32)
        Me.lblMessage4.TabIndex = 123
        Me.lblMessage4.Tag = "nostyle"
        Me.lblMessage4.Text = "Results Status"
        Me.lblMessage4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblMessage3
        '
        Me.lblMessage3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMessage3.BackColor = System.Drawing.Color.Transparent
        Me.lblMessage3.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.lblMessage3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.lblMessage3.Location = New System.Drawing.Point(61, 75)
        Me.lblMessage3.Name = "lblMessage3"
        Me.lblMessage3.Size = New System.Drawing.Size(893, 32)
        Me.lblMessage3.TabIndex = 122
        Me.lblMessage3.Tag = "nostyle"
        Me.lblMessage3.Text = "Results Status"
        Me.lblMessage3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblMessage2
        '
        Me.lblMessage2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMessage2.BackColor = System.Drawing.Color.Transparent
        Me.lblMessage2.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.lblMessage2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.lblMessage2.Location = New System.Drawing.Point(61, 43)
        Me.lblMessage2.Name = "lblMessage2"
        Me.lblMessage2.Size = New System.Drawing.Size(893, 32)
        Me.lblMessage2.TabIndex = 121
        Me.lblMessage2.Tag = "nostyle"
        Me.lblMessage2.Text = "Results Status"
        Me.lblMessage2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblMessage1
        '
        Me.lblMessage1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMessage1.BackColor = System.Drawing.Color.Transparent
        Me.lblMessage1.Font = New System.Drawing.Font("Segoe UI", 14.0!)
        Me.lblMessage1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.lblMessage1.Location = New System.Drawing.Point(44, 4)
        Me.lblMessage1.Name = "lblMessage1"
        Me.lblMessage1.Size = New System.Drawing.Size(910, 39)
        Me.lblMessage1.TabIndex = 120
        Me.lblMessage1.Tag = "nostyle"
        Me.lblMessage1.Text = "Results Status"
        Me.lblMessage1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(0, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(0, 13)
        Me.Label11.TabIndex = 129
        '
        'frmImportFromFPSWizard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1003, 692)
        Me.Controls.Add(Me.pnlHeader)
        Me.Controls.Add(Me.pnlMain)
        Me.Controls.Add(Me.pnlFooter)
        Me.Name = "frmImportFromFPSWizard"
        Me.Text = "frmImportFromFPSWizard"
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlHeader.PerformLayout()
        Me.pnlFooter.ResumeLayout(False)
        Me.pnlStep1.ResumeLayout(False)
        Me.pnlStep1.PerformLayout()
        Me.pnlDVG.ResumeLayout(False)
        CType(Me.dgvFileList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlStep2.ResumeLayout(False)
        Me.pnlStep2.PerformLayout()
        Me.pnlMain.ResumeLayout(False)
        Me.pnlMain.PerformLayout()
        Me.pnlNoDatagridRows.ResumeLayout(False)
        Me.pnlNoDatagridRows.PerformLayout()
        Me.pnlStatus.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents pnlHeader As System.Windows.Forms.Panel
    Private WithEvents lblHeaderTitle As System.Windows.Forms.Label
    Private WithEvents pnlFooter As System.Windows.Forms.Panel
    Private WithEvents pnlHR As System.Windows.Forms.Panel
    Private WithEvents btnAction As System.Windows.Forms.Button
    Private WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents pnlStep1 As System.Windows.Forms.Panel
    Private WithEvents btnSelectLocation As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents pnlStep2 As System.Windows.Forms.Panel
    Friend WithEvents lblMoreInfo As System.Windows.Forms.Label
    Friend WithEvents lnkArticle As System.Windows.Forms.LinkLabel
    Friend WithEvents dgvFileList As System.Windows.Forms.DataGridView
    Friend WithEvents pnlDVG As System.Windows.Forms.Panel
    Private WithEvents btnRemoveItems As System.Windows.Forms.Button
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents LoadingPanelImport As NORSAVEL.LoadingPanel
    Private WithEvents btnViewFiles As System.Windows.Forms.Button
    Friend WithEvents chkCompanyFileName As System.Windows.Forms.CheckBox
    Private WithEvents pnlStatus As System.Windows.Forms.Panel
    Private WithEvents lblMessage3 As System.Windows.Forms.Label
    Private WithEvents lblMessage2 As System.Windows.Forms.Label
    Private WithEvents lblMessage1 As System.Windows.Forms.Label
    Private WithEvents lblMessage4 As System.Windows.Forms.Label
    Private WithEvents lblMessage5 As System.Windows.Forms.Label
    Friend WithEvents lblMoreInfo2 As System.Windows.Forms.Label
    Private WithEvents pnlNoDatagridRows As System.Windows.Forms.Panel
    Private WithEvents Label7 As System.Windows.Forms.Label
    Private WithEvents Label8 As System.Windows.Forms.Label
End Class
