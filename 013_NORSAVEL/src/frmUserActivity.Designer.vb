<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUserActivity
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUserActivity))
        Me.pnlHeader = New System.Windows.Forms.Panel()
        Me.label1 = New System.Windows.Forms.Label()
        Me.panel8 = New System.Windows.Forms.Panel()
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnRunActivity = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnViewActivity = New System.Windows.Forms.Button()
        Me.btnInProgress = New System.Windows.Forms.Button()
        Me.btnMarkAsComplete = New System.Windows.Forms.Button()
        Me.lblCompleteButtonPosition = New System.Windows.Forms.Label()
        Me.lblInProgressButtonPosition = New System.Windows.Forms.Label()
        Me.panel2 = New System.Windows.Forms.Panel()
        Me.panel3 = New System.Windows.Forms.Panel()
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.pnlPaging = New System.Windows.Forms.Panel()
        Me.btnPage5 = New System.Windows.Forms.Button()
        Me.btnNext = New System.Windows.Forms.Button()
        Me.btnPage4 = New System.Windows.Forms.Button()
        Me.btnPrevious = New System.Windows.Forms.Button()
        Me.btnPage3 = New System.Windows.Forms.Button()
        Me.btnPage1 = New System.Windows.Forms.Button()
        Me.btnPage2 = New System.Windows.Forms.Button()
        Me.cboPageSize = New System.Windows.Forms.ComboBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.btnActive = New System.Windows.Forms.Button()
        Me.lblActive = New System.Windows.Forms.Label()
        Me.btnAll = New System.Windows.Forms.Button()
        Me.pnlCompanySettings = New System.Windows.Forms.Panel()
        Me.btnCompanySettings = New System.Windows.Forms.Button()
        Me.label4 = New System.Windows.Forms.Label()
        Me.lblUsersName = New System.Windows.Forms.Label()
        Me.lblRole = New System.Windows.Forms.Label()
        Me.lblHoursPerWeek = New System.Windows.Forms.Label()
        Me.lblAllActivities = New System.Windows.Forms.Label()
        Me.pnlContainer = New NORMEVEX.Controls.clsPanelNoScrollOnFocus()
        Me.pnlKPI = New System.Windows.Forms.Panel()
        Me.lblFirstElement = New System.Windows.Forms.Label()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.dgvActivity = New System.Windows.Forms.DataGridView()
        Me.lblActivity = New System.Windows.Forms.Label()
        Me.panel9 = New System.Windows.Forms.Panel()
        Me.pnlHeader.SuspendLayout()
        Me.panel8.SuspendLayout()
        Me.FlowLayoutPanel2.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.panel3.SuspendLayout()
        Me.pnlPaging.SuspendLayout()
        Me.pnlCompanySettings.SuspendLayout()
        Me.pnlContainer.SuspendLayout()
        Me.pnlKPI.SuspendLayout()
        CType(Me.dgvActivity, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlHeader
        '
        Me.pnlHeader.AutoSize = True
        Me.pnlHeader.BackColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.pnlHeader.Controls.Add(Me.label1)
        Me.pnlHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlHeader.Location = New System.Drawing.Point(0, 0)
        Me.pnlHeader.MinimumSize = New System.Drawing.Size(60, 70)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(1229, 70)
        Me.pnlHeader.TabIndex = 71
        Me.pnlHeader.Tag = "pnlHeader"
        '
        'label1
        '
        Me.label1.AutoSize = True
        Me.label1.BackColor = System.Drawing.Color.Transparent
        Me.label1.Font = New System.Drawing.Font("Segoe UI", 16.0!)
        Me.label1.ForeColor = System.Drawing.Color.White
        Me.label1.Location = New System.Drawing.Point(25, 18)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(218, 30)
        Me.label1.TabIndex = 25
        Me.label1.Tag = "HeaderTitle"
        Me.label1.Text = "Activity Management"
        '
        'panel8
        '
        Me.panel8.BackColor = System.Drawing.Color.WhiteSmoke
        Me.panel8.Controls.Add(Me.FlowLayoutPanel2)
        Me.panel8.Controls.Add(Me.FlowLayoutPanel1)
        Me.panel8.Controls.Add(Me.lblCompleteButtonPosition)
        Me.panel8.Controls.Add(Me.lblInProgressButtonPosition)
        Me.panel8.Controls.Add(Me.panel2)
        Me.panel8.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.panel8.Location = New System.Drawing.Point(0, 666)
        Me.panel8.Name = "panel8"
        Me.panel8.Size = New System.Drawing.Size(1229, 80)
        Me.panel8.TabIndex = 82
        Me.panel8.Tag = "pnlFooter"
        '
        'FlowLayoutPanel2
        '
        Me.FlowLayoutPanel2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FlowLayoutPanel2.Controls.Add(Me.btnRunActivity)
        Me.FlowLayoutPanel2.Controls.Add(Me.btnClose)
        Me.FlowLayoutPanel2.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(827, 14)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(399, 54)
        Me.FlowLayoutPanel2.TabIndex = 20
        '
        'btnRunActivity
        '
        Me.btnRunActivity.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRunActivity.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnRunActivity.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnRunActivity.FlatAppearance.BorderSize = 0
        Me.btnRunActivity.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRunActivity.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnRunActivity.ForeColor = System.Drawing.Color.White
        Me.btnRunActivity.Location = New System.Drawing.Point(169, 3)
        Me.btnRunActivity.Name = "btnRunActivity"
        Me.btnRunActivity.Size = New System.Drawing.Size(227, 42)
        Me.btnRunActivity.TabIndex = 14
        Me.btnRunActivity.Tag = "MainAction"
        Me.btnRunActivity.Text = "Run Activity"
        Me.btnRunActivity.UseVisualStyleBackColor = False
        Me.btnRunActivity.Visible = False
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
        Me.btnClose.Location = New System.Drawing.Point(5, 3)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(158, 42)
        Me.btnClose.TabIndex = 7
        Me.btnClose.Tag = "CancelAction"
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnViewActivity)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnInProgress)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnMarkAsComplete)
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(17, 14)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(500, 54)
        Me.FlowLayoutPanel1.TabIndex = 19
        '
        'btnViewActivity
        '
        Me.btnViewActivity.BackColor = System.Drawing.Color.White
        Me.btnViewActivity.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnViewActivity.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnViewActivity.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnViewActivity.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnViewActivity.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnViewActivity.Location = New System.Drawing.Point(3, 3)
        Me.btnViewActivity.Name = "btnViewActivity"
        Me.btnViewActivity.Size = New System.Drawing.Size(158, 42)
        Me.btnViewActivity.TabIndex = 6
        Me.btnViewActivity.Tag = "SubAction"
        Me.btnViewActivity.Text = "View Activity"
        Me.btnViewActivity.UseVisualStyleBackColor = False
        '
        'btnInProgress
        '
        Me.btnInProgress.BackColor = System.Drawing.Color.White
        Me.btnInProgress.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnInProgress.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnInProgress.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnInProgress.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnInProgress.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnInProgress.Location = New System.Drawing.Point(167, 3)
        Me.btnInProgress.Name = "btnInProgress"
        Me.btnInProgress.Size = New System.Drawing.Size(158, 42)
        Me.btnInProgress.TabIndex = 16
        Me.btnInProgress.Tag = "SubAction"
        Me.btnInProgress.Text = "Set to 'In Progress'"
        Me.btnInProgress.UseVisualStyleBackColor = False
        '
        'btnMarkAsComplete
        '
        Me.btnMarkAsComplete.BackColor = System.Drawing.Color.White
        Me.btnMarkAsComplete.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnMarkAsComplete.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnMarkAsComplete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMarkAsComplete.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnMarkAsComplete.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnMarkAsComplete.Location = New System.Drawing.Point(331, 3)
        Me.btnMarkAsComplete.Name = "btnMarkAsComplete"
        Me.btnMarkAsComplete.Size = New System.Drawing.Size(158, 42)
        Me.btnMarkAsComplete.TabIndex = 15
        Me.btnMarkAsComplete.Tag = "SubAction"
        Me.btnMarkAsComplete.Text = "Set to 'Complete'"
        Me.btnMarkAsComplete.UseVisualStyleBackColor = False
        '
        'lblCompleteButtonPosition
        '
        Me.lblCompleteButtonPosition.AutoSize = True
        Me.lblCompleteButtonPosition.Location = New System.Drawing.Point(358, 64)
        Me.lblCompleteButtonPosition.Name = "lblCompleteButtonPosition"
        Me.lblCompleteButtonPosition.Size = New System.Drawing.Size(0, 13)
        Me.lblCompleteButtonPosition.TabIndex = 18
        '
        'lblInProgressButtonPosition
        '
        Me.lblInProgressButtonPosition.AutoSize = True
        Me.lblInProgressButtonPosition.Location = New System.Drawing.Point(194, 64)
        Me.lblInProgressButtonPosition.Name = "lblInProgressButtonPosition"
        Me.lblInProgressButtonPosition.Size = New System.Drawing.Size(0, 13)
        Me.lblInProgressButtonPosition.TabIndex = 17
        '
        'panel2
        '
        Me.panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panel2.BackColor = System.Drawing.Color.LightGray
        Me.panel2.Location = New System.Drawing.Point(5, 1)
        Me.panel2.Name = "panel2"
        Me.panel2.Size = New System.Drawing.Size(1224, 1)
        Me.panel2.TabIndex = 12
        Me.panel2.Tag = "pnlHR"
        '
        'panel3
        '
        Me.panel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panel3.BackColor = System.Drawing.Color.White
        Me.panel3.Controls.Add(Me.btnRefresh)
        Me.panel3.Controls.Add(Me.pnlPaging)
        Me.panel3.Location = New System.Drawing.Point(0, 623)
        Me.panel3.Name = "panel3"
        Me.panel3.Size = New System.Drawing.Size(1229, 43)
        Me.panel3.TabIndex = 84
        '
        'btnRefresh
        '
        Me.btnRefresh.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRefresh.BackColor = System.Drawing.Color.White
        Me.btnRefresh.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnRefresh.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnRefresh.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRefresh.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.btnRefresh.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnRefresh.Location = New System.Drawing.Point(735, 7)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(122, 30)
        Me.btnRefresh.TabIndex = 87
        Me.btnRefresh.Tag = "SubAction"
        Me.btnRefresh.Text = "Refresh"
        Me.btnRefresh.UseVisualStyleBackColor = False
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
        Me.pnlPaging.Location = New System.Drawing.Point(863, 4)
        Me.pnlPaging.Name = "pnlPaging"
        Me.pnlPaging.Size = New System.Drawing.Size(319, 37)
        Me.pnlPaging.TabIndex = 86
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
        Me.btnPage5.Tag = "pageactive"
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
        Me.btnPage4.Tag = "pageactive"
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
        Me.btnPage3.Tag = "pageactive"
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
        Me.btnPage1.Tag = "pageselected"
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
        Me.btnPage2.Tag = "pageactive"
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
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.DarkGray
        Me.Panel1.Location = New System.Drawing.Point(0, 666)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1229, 1)
        Me.Panel1.TabIndex = 85
        Me.Panel1.Tag = "pnlHR"
        '
        'Panel4
        '
        Me.Panel4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel4.BackColor = System.Drawing.Color.DarkGray
        Me.Panel4.Location = New System.Drawing.Point(0, 622)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1229, 1)
        Me.Panel4.TabIndex = 86
        Me.Panel4.Tag = "pnlHR"
        '
        'btnActive
        '
        Me.btnActive.BackColor = System.Drawing.Color.White
        Me.btnActive.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnActive.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnActive.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnActive.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnActive.ForeColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.btnActive.Location = New System.Drawing.Point(174, 159)
        Me.btnActive.Name = "btnActive"
        Me.btnActive.Size = New System.Drawing.Size(148, 42)
        Me.btnActive.TabIndex = 89
        Me.btnActive.Tag = "KPIActive"
        Me.btnActive.Text = "Active"
        Me.btnActive.UseVisualStyleBackColor = False
        '
        'lblActive
        '
        Me.lblActive.Font = New System.Drawing.Font("Segoe UI", 40.0!)
        Me.lblActive.ForeColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.lblActive.Image = My.Resources.Resources.Circle_Purple_Empty
        Me.lblActive.Location = New System.Drawing.Point(174, 0)
        Me.lblActive.Name = "lblActive"
        Me.lblActive.Size = New System.Drawing.Size(148, 148)
        Me.lblActive.TabIndex = 90
        Me.lblActive.Tag = "KPILabelActive"
        Me.lblActive.Text = "10"
        Me.lblActive.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnAll
        '
        Me.btnAll.BackColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.btnAll.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAll.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.btnAll.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAll.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnAll.ForeColor = System.Drawing.Color.White
        Me.btnAll.Location = New System.Drawing.Point(0, 159)
        Me.btnAll.Name = "btnAll"
        Me.btnAll.Size = New System.Drawing.Size(148, 42)
        Me.btnAll.TabIndex = 87
        Me.btnAll.Tag = "KPISelected"
        Me.btnAll.Text = "All Activities"
        Me.btnAll.UseVisualStyleBackColor = False
        '
        'pnlCompanySettings
        '
        Me.pnlCompanySettings.BackColor = System.Drawing.Color.White
        Me.pnlCompanySettings.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlCompanySettings.Controls.Add(Me.btnCompanySettings)
        Me.pnlCompanySettings.Controls.Add(Me.label4)
        Me.pnlCompanySettings.Controls.Add(Me.lblUsersName)
        Me.pnlCompanySettings.Controls.Add(Me.lblRole)
        Me.pnlCompanySettings.Controls.Add(Me.lblHoursPerWeek)
        Me.pnlCompanySettings.Location = New System.Drawing.Point(17, 68)
        Me.pnlCompanySettings.Name = "pnlCompanySettings"
        Me.pnlCompanySettings.Size = New System.Drawing.Size(285, 149)
        Me.pnlCompanySettings.TabIndex = 92
        '
        'btnCompanySettings
        '
        Me.btnCompanySettings.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCompanySettings.FlatAppearance.BorderSize = 0
        Me.btnCompanySettings.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCompanySettings.ForeColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.btnCompanySettings.Image = My.Resources.Resources.EditPencil
        Me.btnCompanySettings.Location = New System.Drawing.Point(239, 103)
        Me.btnCompanySettings.Name = "btnCompanySettings"
        Me.btnCompanySettings.Size = New System.Drawing.Size(44, 44)
        Me.btnCompanySettings.TabIndex = 8
        Me.btnCompanySettings.UseVisualStyleBackColor = True
        Me.btnCompanySettings.Visible = False
        '
        'label4
        '
        Me.label4.AutoSize = True
        Me.label4.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.label4.Location = New System.Drawing.Point(13, 15)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(104, 19)
        Me.label4.TabIndex = 0
        Me.label4.Tag = "nostyle"
        Me.label4.Text = "USER SETTINGS"
        '
        'lblUsersName
        '
        Me.lblUsersName.AutoSize = True
        Me.lblUsersName.BackColor = System.Drawing.Color.Transparent
        Me.lblUsersName.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUsersName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblUsersName.Location = New System.Drawing.Point(13, 43)
        Me.lblUsersName.Name = "lblUsersName"
        Me.lblUsersName.Size = New System.Drawing.Size(0, 19)
        Me.lblUsersName.TabIndex = 7
        '
        'lblRole
        '
        Me.lblRole.AutoSize = True
        Me.lblRole.BackColor = System.Drawing.Color.Transparent
        Me.lblRole.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRole.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblRole.Location = New System.Drawing.Point(13, 71)
        Me.lblRole.Name = "lblRole"
        Me.lblRole.Size = New System.Drawing.Size(0, 19)
        Me.lblRole.TabIndex = 8
        '
        'lblHoursPerWeek
        '
        Me.lblHoursPerWeek.AutoSize = True
        Me.lblHoursPerWeek.BackColor = System.Drawing.Color.Transparent
        Me.lblHoursPerWeek.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHoursPerWeek.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblHoursPerWeek.Location = New System.Drawing.Point(13, 98)
        Me.lblHoursPerWeek.Name = "lblHoursPerWeek"
        Me.lblHoursPerWeek.Size = New System.Drawing.Size(0, 19)
        Me.lblHoursPerWeek.TabIndex = 9
        '
        'lblAllActivities
        '
        Me.lblAllActivities.Font = New System.Drawing.Font("Segoe UI", 40.0!)
        Me.lblAllActivities.ForeColor = System.Drawing.Color.White
        Me.lblAllActivities.Image = My.Resources.Resources.Circle_Purple
        Me.lblAllActivities.Location = New System.Drawing.Point(0, 0)
        Me.lblAllActivities.Name = "lblAllActivities"
        Me.lblAllActivities.Size = New System.Drawing.Size(148, 148)
        Me.lblAllActivities.TabIndex = 88
        Me.lblAllActivities.Tag = "KPILabelSelected"
        Me.lblAllActivities.Text = "263"
        Me.lblAllActivities.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlContainer
        '
        Me.pnlContainer.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlContainer.AutoScroll = True
        Me.pnlContainer.Controls.Add(Me.pnlKPI)
        Me.pnlContainer.Controls.Add(Me.lblFirstElement)
        Me.pnlContainer.Controls.Add(Me.lblTitle)
        Me.pnlContainer.Controls.Add(Me.dgvActivity)
        Me.pnlContainer.Controls.Add(Me.lblActivity)
        Me.pnlContainer.Controls.Add(Me.panel9)
        Me.pnlContainer.Controls.Add(Me.pnlCompanySettings)
        Me.pnlContainer.Location = New System.Drawing.Point(0, 70)
        Me.pnlContainer.Name = "pnlContainer"
        Me.pnlContainer.Size = New System.Drawing.Size(1229, 551)
        Me.pnlContainer.TabIndex = 93
        '
        'pnlKPI
        '
        Me.pnlKPI.Controls.Add(Me.lblAllActivities)
        Me.pnlKPI.Controls.Add(Me.lblActive)
        Me.pnlKPI.Controls.Add(Me.btnActive)
        Me.pnlKPI.Controls.Add(Me.btnAll)
        Me.pnlKPI.Location = New System.Drawing.Point(328, 16)
        Me.pnlKPI.Name = "pnlKPI"
        Me.pnlKPI.Size = New System.Drawing.Size(346, 201)
        Me.pnlKPI.TabIndex = 99
        '
        'lblFirstElement
        '
        Me.lblFirstElement.AutoSize = True
        Me.lblFirstElement.Location = New System.Drawing.Point(688, 4)
        Me.lblFirstElement.Name = "lblFirstElement"
        Me.lblFirstElement.Size = New System.Drawing.Size(0, 13)
        Me.lblFirstElement.TabIndex = 98
        '
        'lblTitle
        '
        Me.lblTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.lblTitle.Font = New System.Drawing.Font("Segoe UI", 14.0!)
        Me.lblTitle.ForeColor = System.Drawing.Color.White
        Me.lblTitle.Location = New System.Drawing.Point(17, 16)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(285, 47)
        Me.lblTitle.TabIndex = 97
        Me.lblTitle.Tag = "nostyle"
        Me.lblTitle.Text = "X JOBS TODAY"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dgvActivity
        '
        Me.dgvActivity.AllowUserToAddRows = False
        Me.dgvActivity.AllowUserToDeleteRows = False
        Me.dgvActivity.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvActivity.BackgroundColor = System.Drawing.Color.White
        Me.dgvActivity.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvActivity.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgvActivity.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvActivity.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvActivity.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvActivity.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvActivity.Location = New System.Drawing.Point(18, 265)
        Me.dgvActivity.MultiSelect = False
        Me.dgvActivity.Name = "dgvActivity"
        Me.dgvActivity.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvActivity.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.ControlDark
        Me.dgvActivity.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvActivity.RowTemplate.DividerHeight = 1
        Me.dgvActivity.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.dgvActivity.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvActivity.Size = New System.Drawing.Size(1192, 279)
        Me.dgvActivity.TabIndex = 95
        '
        'lblActivity
        '
        Me.lblActivity.AutoSize = True
        Me.lblActivity.BackColor = System.Drawing.Color.Transparent
        Me.lblActivity.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblActivity.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblActivity.Location = New System.Drawing.Point(14, 231)
        Me.lblActivity.Name = "lblActivity"
        Me.lblActivity.Size = New System.Drawing.Size(129, 21)
        Me.lblActivity.TabIndex = 94
        Me.lblActivity.Tag = "H5"
        Me.lblActivity.Text = "Today's Activities"
        '
        'panel9
        '
        Me.panel9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panel9.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.panel9.Location = New System.Drawing.Point(60, 243)
        Me.panel9.Name = "panel9"
        Me.panel9.Size = New System.Drawing.Size(1150, 2)
        Me.panel9.TabIndex = 93
        '
        'frmUserActivity
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1229, 746)
        Me.Controls.Add(Me.pnlContainer)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.panel3)
        Me.Controls.Add(Me.panel8)
        Me.Controls.Add(Me.pnlHeader)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmUserActivity"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "User Activity"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlHeader.PerformLayout()
        Me.panel8.ResumeLayout(False)
        Me.panel8.PerformLayout()
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.panel3.ResumeLayout(False)
        Me.pnlPaging.ResumeLayout(False)
        Me.pnlCompanySettings.ResumeLayout(False)
        Me.pnlCompanySettings.PerformLayout()
        Me.pnlContainer.ResumeLayout(False)
        Me.pnlContainer.PerformLayout()
        Me.pnlKPI.ResumeLayout(False)
        CType(Me.dgvActivity, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents pnlHeader As System.Windows.Forms.Panel
    Private WithEvents label1 As System.Windows.Forms.Label
    Private WithEvents panel8 As System.Windows.Forms.Panel
    Private WithEvents panel2 As System.Windows.Forms.Panel
    Private WithEvents btnClose As System.Windows.Forms.Button
    Private WithEvents btnViewActivity As System.Windows.Forms.Button
    Private WithEvents panel3 As System.Windows.Forms.Panel
    Private WithEvents pnlPaging As System.Windows.Forms.Panel
    Private WithEvents btnPage5 As System.Windows.Forms.Button
    Private WithEvents btnNext As System.Windows.Forms.Button
    Private WithEvents btnPage4 As System.Windows.Forms.Button
    Private WithEvents btnPrevious As System.Windows.Forms.Button
    Private WithEvents btnPage3 As System.Windows.Forms.Button
    Private WithEvents btnPage1 As System.Windows.Forms.Button
    Private WithEvents btnPage2 As System.Windows.Forms.Button
    Private WithEvents cboPageSize As System.Windows.Forms.ComboBox
    Private WithEvents Panel1 As System.Windows.Forms.Panel
    Private WithEvents Panel4 As System.Windows.Forms.Panel
    Private WithEvents btnActive As System.Windows.Forms.Button
    Private WithEvents lblActive As System.Windows.Forms.Label
    Private WithEvents btnAll As System.Windows.Forms.Button
    Private WithEvents lblAllActivities As System.Windows.Forms.Label
    Private WithEvents pnlCompanySettings As System.Windows.Forms.Panel
    Private WithEvents btnCompanySettings As System.Windows.Forms.Button
    Private WithEvents label4 As System.Windows.Forms.Label
    Private WithEvents lblUsersName As System.Windows.Forms.Label
    Private WithEvents lblRole As System.Windows.Forms.Label
    Private WithEvents lblHoursPerWeek As System.Windows.Forms.Label
    Private WithEvents btnRunActivity As System.Windows.Forms.Button
    Private WithEvents lblActivity As System.Windows.Forms.Label
    Private WithEvents panel9 As System.Windows.Forms.Panel
    Private WithEvents btnMarkAsComplete As System.Windows.Forms.Button
    Friend WithEvents dgvActivity As System.Windows.Forms.DataGridView
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents lblFirstElement As System.Windows.Forms.Label
    Friend WithEvents pnlKPI As System.Windows.Forms.Panel
    Private WithEvents btnInProgress As System.Windows.Forms.Button
    Friend WithEvents lblCompleteButtonPosition As System.Windows.Forms.Label
    Friend WithEvents lblInProgressButtonPosition As System.Windows.Forms.Label
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents FlowLayoutPanel2 As System.Windows.Forms.FlowLayoutPanel
    Private WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents pnlContainer As NORMEVEX.Controls.clsPanelNoScrollOnFocus
End Class
