<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNESTGlobalRetrieveResponses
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
        Me.dgvNestResults = New System.Windows.Forms.DataGridView()
        Me.lblResultStatus = New System.Windows.Forms.Label()
        Me.pnlHR = New System.Windows.Forms.Panel()
        Me.pnlFooter = New System.Windows.Forms.Panel()
        Me.chkAutomaticallyApproveForPayments = New System.Windows.Forms.CheckBox()
        Me.chkUseExpectedDate = New System.Windows.Forms.CheckBox()
        Me.btnPollResponses = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.imgPolling = New System.Windows.Forms.PictureBox()
        Me.btnViewErrors = New System.Windows.Forms.Button()
        Me.pnlHeader = New System.Windows.Forms.Panel()
        Me.lblHeaderTitle = New System.Windows.Forms.Label()
        Me.pnlAuthentication = New System.Windows.Forms.Panel()
        Me.btnUseCredentials = New System.Windows.Forms.Button()
        Me.label3 = New System.Windows.Forms.Label()
        Me.label12 = New System.Windows.Forms.Label()
        Me.label4 = New System.Windows.Forms.Label()
        Me.label5 = New System.Windows.Forms.Label()
        Me.txtUsername = New System.Windows.Forms.TextBox()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.pnlResults = New System.Windows.Forms.Panel()
        Me.lblNoSubmissions = New System.Windows.Forms.Label()
        Me.pnlContainer = New System.Windows.Forms.Panel()
        Me.lblFirstElement = New System.Windows.Forms.Label()
        CType(Me.dgvNestResults, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlFooter.SuspendLayout()
        CType(Me.imgPolling, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlHeader.SuspendLayout()
        Me.pnlAuthentication.SuspendLayout()
        Me.pnlResults.SuspendLayout()
        Me.pnlContainer.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgvNestResults
        '
        Me.dgvNestResults.AllowUserToAddRows = False
        Me.dgvNestResults.AllowUserToDeleteRows = False
        Me.dgvNestResults.AllowUserToResizeColumns = False
        Me.dgvNestResults.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.dgvNestResults.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvNestResults.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvNestResults.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvNestResults.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvNestResults.BackgroundColor = System.Drawing.Color.White
        Me.dgvNestResults.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvNestResults.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgvNestResults.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvNestResults.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvNestResults.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvNestResults.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgvNestResults.EnableHeadersVisualStyles = False
        Me.dgvNestResults.Location = New System.Drawing.Point(12, 3)
        Me.dgvNestResults.MultiSelect = False
        Me.dgvNestResults.Name = "dgvNestResults"
        Me.dgvNestResults.ReadOnly = True
        Me.dgvNestResults.RowHeadersVisible = False
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle4.Padding = New System.Windows.Forms.Padding(5)
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.dgvNestResults.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvNestResults.RowTemplate.DividerHeight = 1
        Me.dgvNestResults.RowTemplate.Height = 50
        Me.dgvNestResults.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.dgvNestResults.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvNestResults.Size = New System.Drawing.Size(991, 321)
        Me.dgvNestResults.TabIndex = 125
        '
        'lblResultStatus
        '
        Me.lblResultStatus.AutoSize = True
        Me.lblResultStatus.BackColor = System.Drawing.Color.Transparent
        Me.lblResultStatus.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.lblResultStatus.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblResultStatus.Location = New System.Drawing.Point(8, 7)
        Me.lblResultStatus.Name = "lblResultStatus"
        Me.lblResultStatus.Size = New System.Drawing.Size(99, 20)
        Me.lblResultStatus.TabIndex = 124
        Me.lblResultStatus.Tag = "H2"
        Me.lblResultStatus.Text = "Results Status"
        '
        'pnlHR
        '
        Me.pnlHR.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlHR.BackColor = System.Drawing.Color.LightGray
        Me.pnlHR.Location = New System.Drawing.Point(-8, 516)
        Me.pnlHR.Name = "pnlHR"
        Me.pnlHR.Size = New System.Drawing.Size(1058, 1)
        Me.pnlHR.TabIndex = 123
        '
        'pnlFooter
        '
        Me.pnlFooter.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlFooter.Controls.Add(Me.chkAutomaticallyApproveForPayments)
        Me.pnlFooter.Controls.Add(Me.chkUseExpectedDate)
        Me.pnlFooter.Controls.Add(Me.btnPollResponses)
        Me.pnlFooter.Controls.Add(Me.btnClose)
        Me.pnlFooter.Controls.Add(Me.imgPolling)
        Me.pnlFooter.Controls.Add(Me.btnViewErrors)
        Me.pnlFooter.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlFooter.Location = New System.Drawing.Point(0, 516)
        Me.pnlFooter.Name = "pnlFooter"
        Me.pnlFooter.Size = New System.Drawing.Size(1042, 80)
        Me.pnlFooter.TabIndex = 122
        '
        'chkAutomaticallyApproveForPayments
        '
        Me.chkAutomaticallyApproveForPayments.AutoSize = True
        Me.chkAutomaticallyApproveForPayments.Checked = True
        Me.chkAutomaticallyApproveForPayments.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAutomaticallyApproveForPayments.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.chkAutomaticallyApproveForPayments.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.chkAutomaticallyApproveForPayments.Location = New System.Drawing.Point(18, 48)
        Me.chkAutomaticallyApproveForPayments.Name = "chkAutomaticallyApproveForPayments"
        Me.chkAutomaticallyApproveForPayments.Size = New System.Drawing.Size(255, 23)
        Me.chkAutomaticallyApproveForPayments.TabIndex = 128
        Me.chkAutomaticallyApproveForPayments.Text = "Automatically Approve For Payments"
        Me.chkAutomaticallyApproveForPayments.UseVisualStyleBackColor = True
        '
        'chkUseExpectedDate
        '
        Me.chkUseExpectedDate.AutoSize = True
        Me.chkUseExpectedDate.Checked = True
        Me.chkUseExpectedDate.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkUseExpectedDate.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.chkUseExpectedDate.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.chkUseExpectedDate.Location = New System.Drawing.Point(18, 19)
        Me.chkUseExpectedDate.Name = "chkUseExpectedDate"
        Me.chkUseExpectedDate.Size = New System.Drawing.Size(262, 23)
        Me.chkUseExpectedDate.TabIndex = 127
        Me.chkUseExpectedDate.Text = "Do Not Send Until Expected Wait Time"
        Me.chkUseExpectedDate.UseVisualStyleBackColor = True
        '
        'btnPollResponses
        '
        Me.btnPollResponses.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPollResponses.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnPollResponses.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPollResponses.FlatAppearance.BorderSize = 0
        Me.btnPollResponses.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPollResponses.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnPollResponses.ForeColor = System.Drawing.Color.White
        Me.btnPollResponses.Location = New System.Drawing.Point(691, 19)
        Me.btnPollResponses.Name = "btnPollResponses"
        Me.btnPollResponses.Size = New System.Drawing.Size(169, 42)
        Me.btnPollResponses.TabIndex = 12
        Me.btnPollResponses.Tag = "MainAction"
        Me.btnPollResponses.Text = "Retrieve Responses"
        Me.btnPollResponses.UseVisualStyleBackColor = False
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.BackColor = System.Drawing.Color.White
        Me.btnClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnClose.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnClose.ForeColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.btnClose.Location = New System.Drawing.Point(866, 19)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(158, 42)
        Me.btnClose.TabIndex = 8
        Me.btnClose.Tag = "CancelAction"
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'imgPolling
        '
        Me.imgPolling.Image = My.Resources.Resources.AnimatedLoadingPurple_30x30
        Me.imgPolling.Location = New System.Drawing.Point(499, 25)
        Me.imgPolling.Name = "imgPolling"
        Me.imgPolling.Size = New System.Drawing.Size(32, 31)
        Me.imgPolling.TabIndex = 13
        Me.imgPolling.TabStop = False
        Me.imgPolling.Visible = False
        '
        'btnViewErrors
        '
        Me.btnViewErrors.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnViewErrors.BackColor = System.Drawing.Color.White
        Me.btnViewErrors.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnViewErrors.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnViewErrors.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnViewErrors.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnViewErrors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(17, Byte), Integer), CType(CType(17, Byte), Integer))
        Me.btnViewErrors.Location = New System.Drawing.Point(433, 19)
        Me.btnViewErrors.Name = "btnViewErrors"
        Me.btnViewErrors.Size = New System.Drawing.Size(427, 42)
        Me.btnViewErrors.TabIndex = 126
        Me.btnViewErrors.Text = "View Errors"
        Me.btnViewErrors.UseVisualStyleBackColor = False
        '
        'pnlHeader
        '
        Me.pnlHeader.BackColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.pnlHeader.Controls.Add(Me.lblHeaderTitle)
        Me.pnlHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlHeader.Location = New System.Drawing.Point(0, 0)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(1042, 80)
        Me.pnlHeader.TabIndex = 121
        '
        'lblHeaderTitle
        '
        Me.lblHeaderTitle.AutoSize = True
        Me.lblHeaderTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblHeaderTitle.Font = New System.Drawing.Font("Segoe UI", 19.0!)
        Me.lblHeaderTitle.ForeColor = System.Drawing.Color.White
        Me.lblHeaderTitle.Location = New System.Drawing.Point(12, 21)
        Me.lblHeaderTitle.Name = "lblHeaderTitle"
        Me.lblHeaderTitle.Size = New System.Drawing.Size(324, 36)
        Me.lblHeaderTitle.TabIndex = 27
        Me.lblHeaderTitle.Tag = "Title"
        Me.lblHeaderTitle.Text = "Retrieve Results from NEST"
        '
        'pnlAuthentication
        '
        Me.pnlAuthentication.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlAuthentication.Controls.Add(Me.btnUseCredentials)
        Me.pnlAuthentication.Controls.Add(Me.label3)
        Me.pnlAuthentication.Controls.Add(Me.label12)
        Me.pnlAuthentication.Controls.Add(Me.label4)
        Me.pnlAuthentication.Controls.Add(Me.label5)
        Me.pnlAuthentication.Controls.Add(Me.txtUsername)
        Me.pnlAuthentication.Controls.Add(Me.txtPassword)
        Me.pnlAuthentication.Location = New System.Drawing.Point(6, 86)
        Me.pnlAuthentication.Name = "pnlAuthentication"
        Me.pnlAuthentication.Size = New System.Drawing.Size(1024, 410)
        Me.pnlAuthentication.TabIndex = 163
        '
        'btnUseCredentials
        '
        Me.btnUseCredentials.BackColor = System.Drawing.Color.White
        Me.btnUseCredentials.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnUseCredentials.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnUseCredentials.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnUseCredentials.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnUseCredentials.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnUseCredentials.Location = New System.Drawing.Point(299, 228)
        Me.btnUseCredentials.Name = "btnUseCredentials"
        Me.btnUseCredentials.Size = New System.Drawing.Size(158, 42)
        Me.btnUseCredentials.TabIndex = 162
        Me.btnUseCredentials.Tag = "SubAction"
        Me.btnUseCredentials.Text = "Proceed"
        Me.btnUseCredentials.UseVisualStyleBackColor = False
        '
        'label3
        '
        Me.label3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.label3.AutoSize = True
        Me.label3.BackColor = System.Drawing.Color.Transparent
        Me.label3.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.label3.Location = New System.Drawing.Point(143, 67)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(106, 20)
        Me.label3.TabIndex = 161
        Me.label3.Tag = "h4"
        Me.label3.Text = "Authentication"
        '
        'label12
        '
        Me.label12.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.label12.AutoSize = True
        Me.label12.BackColor = System.Drawing.Color.Transparent
        Me.label12.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.label12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.label12.Location = New System.Drawing.Point(212, 142)
        Me.label12.Name = "label12"
        Me.label12.Size = New System.Drawing.Size(75, 20)
        Me.label12.TabIndex = 159
        Me.label12.Tag = "controltitle"
        Me.label12.Text = "Username"
        '
        'label4
        '
        Me.label4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.label4.BackColor = System.Drawing.Color.Transparent
        Me.label4.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.label4.Location = New System.Drawing.Point(143, 99)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(767, 26)
        Me.label4.TabIndex = 156
        Me.label4.Text = "Please specify the NEST account details for the company that you are submitting."
        '
        'label5
        '
        Me.label5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.label5.AutoSize = True
        Me.label5.BackColor = System.Drawing.Color.Transparent
        Me.label5.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.label5.Location = New System.Drawing.Point(216, 175)
        Me.label5.Name = "label5"
        Me.label5.Size = New System.Drawing.Size(70, 20)
        Me.label5.TabIndex = 160
        Me.label5.Tag = "controltitle"
        Me.label5.Text = "Password"
        '
        'txtUsername
        '
        Me.txtUsername.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.txtUsername.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtUsername.Location = New System.Drawing.Point(304, 142)
        Me.txtUsername.MaxLength = 50
        Me.txtUsername.Name = "txtUsername"
        Me.txtUsername.Size = New System.Drawing.Size(208, 27)
        Me.txtUsername.TabIndex = 157
        Me.txtUsername.Tag = "!"
        '
        'txtPassword
        '
        Me.txtPassword.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.txtPassword.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtPassword.Location = New System.Drawing.Point(304, 175)
        Me.txtPassword.MaxLength = 20
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(208, 27)
        Me.txtPassword.TabIndex = 158
        Me.txtPassword.Tag = "!"
        '
        'pnlResults
        '
        Me.pnlResults.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlResults.Controls.Add(Me.pnlContainer)
        Me.pnlResults.Controls.Add(Me.lblNoSubmissions)
        Me.pnlResults.Controls.Add(Me.lblResultStatus)
        Me.pnlResults.Location = New System.Drawing.Point(6, 86)
        Me.pnlResults.Name = "pnlResults"
        Me.pnlResults.Size = New System.Drawing.Size(1024, 410)
        Me.pnlResults.TabIndex = 164
        '
        'lblNoSubmissions
        '
        Me.lblNoSubmissions.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblNoSubmissions.AutoSize = True
        Me.lblNoSubmissions.Location = New System.Drawing.Point(90, 172)
        Me.lblNoSubmissions.Name = "lblNoSubmissions"
        Me.lblNoSubmissions.Size = New System.Drawing.Size(238, 13)
        Me.lblNoSubmissions.TabIndex = 126
        Me.lblNoSubmissions.Tag = "h1"
        Me.lblNoSubmissions.Text = "There are no outstanding submissions to retrieve."
        Me.lblNoSubmissions.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlContainer
        '
        Me.pnlContainer.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlContainer.AutoScroll = True
        Me.pnlContainer.Controls.Add(Me.lblFirstElement)
        Me.pnlContainer.Controls.Add(Me.dgvNestResults)
        Me.pnlContainer.Location = New System.Drawing.Point(12, 48)
        Me.pnlContainer.Name = "pnlContainer"
        Me.pnlContainer.Size = New System.Drawing.Size(1006, 359)
        Me.pnlContainer.TabIndex = 127
        '
        'lblFirstElement
        '
        Me.lblFirstElement.AutoSize = True
        Me.lblFirstElement.Location = New System.Drawing.Point(-15, -51)
        Me.lblFirstElement.Name = "lblFirstElement"
        Me.lblFirstElement.Size = New System.Drawing.Size(0, 13)
        Me.lblFirstElement.TabIndex = 126
        '
        'frmNESTGlobalRetrieveResponses
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1042, 596)
        Me.Controls.Add(Me.pnlResults)
        Me.Controls.Add(Me.pnlHR)
        Me.Controls.Add(Me.pnlFooter)
        Me.Controls.Add(Me.pnlHeader)
        Me.Controls.Add(Me.pnlAuthentication)
        Me.MinimumSize = New System.Drawing.Size(1058, 635)
        Me.Name = "frmNESTGlobalRetrieveResponses"
        Me.Text = "Retrieve NEST Responses"
        CType(Me.dgvNestResults, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlFooter.ResumeLayout(False)
        Me.pnlFooter.PerformLayout()
        CType(Me.imgPolling, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlHeader.PerformLayout()
        Me.pnlAuthentication.ResumeLayout(False)
        Me.pnlAuthentication.PerformLayout()
        Me.pnlResults.ResumeLayout(False)
        Me.pnlResults.PerformLayout()
        Me.pnlContainer.ResumeLayout(False)
        Me.pnlContainer.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents dgvNestResults As System.Windows.Forms.DataGridView
    Private WithEvents lblResultStatus As System.Windows.Forms.Label
    Private WithEvents pnlHR As System.Windows.Forms.Panel
    Private WithEvents pnlFooter As System.Windows.Forms.Panel
    Private WithEvents btnClose As System.Windows.Forms.Button
    Private WithEvents pnlHeader As System.Windows.Forms.Panel
    Private WithEvents lblHeaderTitle As System.Windows.Forms.Label
    Private WithEvents btnPollResponses As System.Windows.Forms.Button
    Friend WithEvents imgPolling As System.Windows.Forms.PictureBox
    Friend WithEvents pnlAuthentication As System.Windows.Forms.Panel
    Private WithEvents btnUseCredentials As System.Windows.Forms.Button
    Private WithEvents label3 As System.Windows.Forms.Label
    Private WithEvents label12 As System.Windows.Forms.Label
    Private WithEvents label4 As System.Windows.Forms.Label
    Private WithEvents label5 As System.Windows.Forms.Label
    Private WithEvents txtUsername As System.Windows.Forms.TextBox
    Private WithEvents txtPassword As System.Windows.Forms.TextBox
    Private WithEvents btnViewErrors As System.Windows.Forms.Button
    Friend WithEvents pnlResults As System.Windows.Forms.Panel
    Friend WithEvents chkUseExpectedDate As System.Windows.Forms.CheckBox
    Friend WithEvents chkAutomaticallyApproveForPayments As System.Windows.Forms.CheckBox
    Friend WithEvents lblNoSubmissions As System.Windows.Forms.Label
    Friend WithEvents pnlContainer As System.Windows.Forms.Panel
    Friend WithEvents lblFirstElement As System.Windows.Forms.Label
End Class
