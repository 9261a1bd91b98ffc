Partial Class frmNESTNewEmployer
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNESTNewEmployer))
        Me.pnlHeader = New System.Windows.Forms.Panel()
        Me.lblHeaderSubTitle = New System.Windows.Forms.Label()
        Me.lblHeaderTitle = New System.Windows.Forms.Label()
        Me.pnlFooter = New System.Windows.Forms.Panel()
        Me.btnBack = New System.Windows.Forms.Button()
        Me.pnlHR = New System.Windows.Forms.Panel()
        Me.btnNext = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.pnlStep1 = New System.Windows.Forms.Panel()
        Me.label5 = New System.Windows.Forms.Label()
        Me.label12 = New System.Windows.Forms.Label()
        Me.txtAuthPassword = New System.Windows.Forms.TextBox()
        Me.txtAuthUsername = New System.Windows.Forms.TextBox()
        Me.lnkKBSchemeSetup = New System.Windows.Forms.LinkLabel()
        Me.label4 = New System.Windows.Forms.Label()
        Me.label3 = New System.Windows.Forms.Label()
        Me.btnGetNestSchemeDetails = New System.Windows.Forms.Button()
        Me.btnPensionSchemeMaintenance = New System.Windows.Forms.Button()
        Me.label2 = New System.Windows.Forms.Label()
        Me.label1 = New System.Windows.Forms.Label()
        Me.pnlStep3 = New System.Windows.Forms.Panel()
        Me.txtTelephone = New System.Windows.Forms.TextBox()
        Me.cboCountry = New System.Windows.Forms.ComboBox()
        Me.label10 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.label9 = New System.Windows.Forms.Label()
        Me.label8 = New System.Windows.Forms.Label()
        Me.label7 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtEmailAddress = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtPostCode = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtCity = New System.Windows.Forms.TextBox()
        Me.txtAddress2 = New System.Windows.Forms.TextBox()
        Me.txtAddress1 = New System.Windows.Forms.TextBox()
        Me.txtSurname = New System.Windows.Forms.TextBox()
        Me.txtForename = New System.Windows.Forms.TextBox()
        Me.cboTitle = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Title = New System.Windows.Forms.Label()
        Me.panel1 = New System.Windows.Forms.Panel()
        Me.pnlStep4 = New System.Windows.Forms.Panel()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.cboPaymentPayFrequency = New System.Windows.Forms.ComboBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.panel4 = New System.Windows.Forms.Panel()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.radPaymentDueSpecificDays = New System.Windows.Forms.RadioButton()
        Me.radPaymentDueSpecificDayOnPRP = New System.Windows.Forms.RadioButton()
        Me.radPaymentDueSpecificDayAfterPRP = New System.Windows.Forms.RadioButton()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtPaymentDueSpecificDayOnDay = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.panel3 = New System.Windows.Forms.Panel()
        Me.radPaymentDueRelativeDays = New System.Windows.Forms.RadioButton()
        Me.cboDaysAfterEndPeriod = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.panel2 = New System.Windows.Forms.Panel()
        Me.radPaymentDueDefault = New System.Windows.Forms.RadioButton()
        Me.pictureBox1 = New System.Windows.Forms.PictureBox()
        Me.pictureBox3 = New System.Windows.Forms.PictureBox()
        Me.pictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.cboEarningsBasis = New System.Windows.Forms.ComboBox()
        Me.txtGroupName = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.pnlStep5 = New System.Windows.Forms.Panel()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.radContLevelEnhanced = New System.Windows.Forms.RadioButton()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.radContLevelBasic = New System.Windows.Forms.RadioButton()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.pnlStep2 = New System.Windows.Forms.Panel()
        Me.cboNumberOfWorkers = New System.Windows.Forms.ComboBox()
        Me.dtpStagingDate = New System.Windows.Forms.DateTimePicker()
        Me.pnlCompanyDetails = New System.Windows.Forms.Panel()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.btnUpdateCompany = New System.Windows.Forms.Button()
        Me.lblCompanyName = New System.Windows.Forms.Label()
        Me.lblPayeReference = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.pnlStep6 = New System.Windows.Forms.Panel()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.lblSumContributionLevel = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.lblSumDueDateBasis = New System.Windows.Forms.Label()
        Me.lblSumEarningsBasis = New System.Windows.Forms.Label()
        Me.lblSumGroupName = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.lblSumTelephone = New System.Windows.Forms.Label()
        Me.lblSumEmailAddress = New System.Windows.Forms.Label()
        Me.lblSumCountry = New System.Windows.Forms.Label()
        Me.lblSumPostCode = New System.Windows.Forms.Label()
        Me.lblSumTownOrCity = New System.Windows.Forms.Label()
        Me.lblSumAddress2 = New System.Windows.Forms.Label()
        Me.lblSumAddress1 = New System.Windows.Forms.Label()
        Me.lblSumSurname = New System.Windows.Forms.Label()
        Me.lblSumForename = New System.Windows.Forms.Label()
        Me.lblSumTitle = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.lblSumNumberOfWorkers = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.lblSumStagingDate = New System.Windows.Forms.Label()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.lblSumPAYERef = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.lblSumCompanyName = New System.Windows.Forms.Label()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.LoadingPanel = New NORSAVEL.LoadingPanel()
        Me.pnlHeader.SuspendLayout()
        Me.pnlFooter.SuspendLayout()
        Me.pnlStep1.SuspendLayout()
        Me.pnlStep3.SuspendLayout()
        Me.pnlStep4.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panel4.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.panel3.SuspendLayout()
        Me.panel2.SuspendLayout()
        CType(Me.pictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlStep5.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.pnlStep2.SuspendLayout()
        Me.pnlCompanyDetails.SuspendLayout()
        Me.pnlStep6.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlHeader
        '
        Me.pnlHeader.AutoSize = True
        Me.pnlHeader.BackColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.pnlHeader.Controls.Add(Me.lblHeaderSubTitle)
        Me.pnlHeader.Controls.Add(Me.lblHeaderTitle)
        Me.pnlHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlHeader.Location = New System.Drawing.Point(0, 0)
        Me.pnlHeader.MinimumSize = New System.Drawing.Size(60, 80)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(704, 80)
        Me.pnlHeader.TabIndex = 72
        '
        'lblHeaderSubTitle
        '
        Me.lblHeaderSubTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblHeaderSubTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblHeaderSubTitle.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.lblHeaderSubTitle.ForeColor = System.Drawing.Color.White
        Me.lblHeaderSubTitle.Location = New System.Drawing.Point(28, 46)
        Me.lblHeaderSubTitle.Name = "lblHeaderSubTitle"
        Me.lblHeaderSubTitle.Size = New System.Drawing.Size(305, 20)
        Me.lblHeaderSubTitle.TabIndex = 137
        Me.lblHeaderSubTitle.Tag = "headersubtitle"
        Me.lblHeaderSubTitle.Text = "Getting Started"
        Me.lblHeaderSubTitle.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblHeaderTitle
        '
        Me.lblHeaderTitle.AutoSize = True
        Me.lblHeaderTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblHeaderTitle.Font = New System.Drawing.Font("Segoe UI", 19.0!)
        Me.lblHeaderTitle.ForeColor = System.Drawing.Color.White
        Me.lblHeaderTitle.Location = New System.Drawing.Point(22, 11)
        Me.lblHeaderTitle.Name = "lblHeaderTitle"
        Me.lblHeaderTitle.Size = New System.Drawing.Size(333, 36)
        Me.lblHeaderTitle.TabIndex = 25
        Me.lblHeaderTitle.Tag = "headertitle"
        Me.lblHeaderTitle.Text = "NEST Scheme Setup Wizard"
        '
        'pnlFooter
        '
        Me.pnlFooter.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlFooter.Controls.Add(Me.btnBack)
        Me.pnlFooter.Controls.Add(Me.pnlHR)
        Me.pnlFooter.Controls.Add(Me.btnNext)
        Me.pnlFooter.Controls.Add(Me.btnClose)
        Me.pnlFooter.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlFooter.Location = New System.Drawing.Point(0, 484)
        Me.pnlFooter.Name = "pnlFooter"
        Me.pnlFooter.Size = New System.Drawing.Size(704, 80)
        Me.pnlFooter.TabIndex = 154
        '
        'btnBack
        '
        Me.btnBack.BackColor = System.Drawing.Color.White
        Me.btnBack.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnBack.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnBack.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBack.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnBack.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnBack.Location = New System.Drawing.Point(11, 19)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(158, 42)
        Me.btnBack.TabIndex = 14
        Me.btnBack.Tag = "SubAction"
        Me.btnBack.Text = "<< Back"
        Me.btnBack.UseVisualStyleBackColor = False
        '
        'pnlHR
        '
        Me.pnlHR.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlHR.BackColor = System.Drawing.Color.LightGray
        Me.pnlHR.Location = New System.Drawing.Point(-11, 2)
        Me.pnlHR.Name = "pnlHR"
        Me.pnlHR.Size = New System.Drawing.Size(736, 1)
        Me.pnlHR.TabIndex = 13
        Me.pnlHR.Tag = "horizontalrule"
        '
        'btnNext
        '
        Me.btnNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNext.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnNext.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnNext.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnNext.FlatAppearance.BorderSize = 0
        Me.btnNext.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNext.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnNext.ForeColor = System.Drawing.Color.White
        Me.btnNext.Location = New System.Drawing.Point(365, 22)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(158, 42)
        Me.btnNext.TabIndex = 3
        Me.btnNext.Tag = "mainaction"
        Me.btnNext.Text = "Next >>"
        Me.btnNext.UseVisualStyleBackColor = False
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
        Me.btnClose.Location = New System.Drawing.Point(533, 22)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(158, 42)
        Me.btnClose.TabIndex = 6
        Me.btnClose.Tag = "CancelAction"
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'pnlStep1
        '
        Me.pnlStep1.Controls.Add(Me.label5)
        Me.pnlStep1.Controls.Add(Me.label12)
        Me.pnlStep1.Controls.Add(Me.txtAuthPassword)
        Me.pnlStep1.Controls.Add(Me.txtAuthUsername)
        Me.pnlStep1.Controls.Add(Me.lnkKBSchemeSetup)
        Me.pnlStep1.Controls.Add(Me.label4)
        Me.pnlStep1.Controls.Add(Me.label3)
        Me.pnlStep1.Controls.Add(Me.btnGetNestSchemeDetails)
        Me.pnlStep1.Controls.Add(Me.btnPensionSchemeMaintenance)
        Me.pnlStep1.Controls.Add(Me.label2)
        Me.pnlStep1.Controls.Add(Me.label1)
        Me.pnlStep1.Location = New System.Drawing.Point(12, 86)
        Me.pnlStep1.Name = "pnlStep1"
        Me.pnlStep1.Size = New System.Drawing.Size(680, 391)
        Me.pnlStep1.TabIndex = 155
        '
        'label5
        '
        Me.label5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.label5.AutoSize = True
        Me.label5.BackColor = System.Drawing.Color.Transparent
        Me.label5.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.label5.Location = New System.Drawing.Point(197, 318)
        Me.label5.Name = "label5"
        Me.label5.Size = New System.Drawing.Size(70, 20)
        Me.label5.TabIndex = 154
        Me.label5.Tag = "controltitle"
        Me.label5.Text = "Password"
        '
        'label12
        '
        Me.label12.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.label12.AutoSize = True
        Me.label12.BackColor = System.Drawing.Color.Transparent
        Me.label12.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.label12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.label12.Location = New System.Drawing.Point(193, 285)
        Me.label12.Name = "label12"
        Me.label12.Size = New System.Drawing.Size(75, 20)
        Me.label12.TabIndex = 153
        Me.label12.Tag = "controltitle"
        Me.label12.Text = "Username"
        '
        'txtAuthPassword
        '
        Me.txtAuthPassword.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.txtAuthPassword.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtAuthPassword.Location = New System.Drawing.Point(274, 315)
        Me.txtAuthPassword.MaxLength = 20
        Me.txtAuthPassword.Name = "txtAuthPassword"
        Me.txtAuthPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtAuthPassword.Size = New System.Drawing.Size(208, 27)
        Me.txtAuthPassword.TabIndex = 152
        Me.txtAuthPassword.Tag = "!"
        '
        'txtAuthUsername
        '
        Me.txtAuthUsername.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.txtAuthUsername.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtAuthUsername.Location = New System.Drawing.Point(274, 282)
        Me.txtAuthUsername.MaxLength = 50
        Me.txtAuthUsername.Name = "txtAuthUsername"
        Me.txtAuthUsername.Size = New System.Drawing.Size(208, 27)
        Me.txtAuthUsername.TabIndex = 151
        Me.txtAuthUsername.Tag = "!"
        '
        'lnkKBSchemeSetup
        '
        Me.lnkKBSchemeSetup.AutoSize = True
        Me.lnkKBSchemeSetup.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.lnkKBSchemeSetup.Location = New System.Drawing.Point(227, 237)
        Me.lnkKBSchemeSetup.Name = "lnkKBSchemeSetup"
        Me.lnkKBSchemeSetup.Size = New System.Drawing.Size(68, 19)
        Me.lnkKBSchemeSetup.TabIndex = 150
        Me.lnkKBSchemeSetup.TabStop = True
        Me.lnkKBSchemeSetup.Text = "click here."
        '
        'label4
        '
        Me.label4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.label4.BackColor = System.Drawing.Color.Transparent
        Me.label4.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.label4.Location = New System.Drawing.Point(8, 219)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(664, 47)
        Me.label4.TabIndex = 149
        Me.label4.Text = "Before you can create a scheme you must have a NEST Employer or NEST Connect logi" & _
    "n. For more information on how to create a login "
        '
        'label3
        '
        Me.label3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.label3.AutoSize = True
        Me.label3.BackColor = System.Drawing.Color.Transparent
        Me.label3.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.label3.Location = New System.Drawing.Point(8, 192)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(106, 20)
        Me.label3.TabIndex = 148
        Me.label3.Tag = "h4"
        Me.label3.Text = "Authentication"
        '
        'btnGetNestSchemeDetails
        '
        Me.btnGetNestSchemeDetails.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnGetNestSchemeDetails.BackColor = System.Drawing.Color.White
        Me.btnGetNestSchemeDetails.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnGetNestSchemeDetails.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnGetNestSchemeDetails.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGetNestSchemeDetails.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.btnGetNestSchemeDetails.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnGetNestSchemeDetails.Location = New System.Drawing.Point(284, 128)
        Me.btnGetNestSchemeDetails.Name = "btnGetNestSchemeDetails"
        Me.btnGetNestSchemeDetails.Size = New System.Drawing.Size(266, 27)
        Me.btnGetNestSchemeDetails.TabIndex = 147
        Me.btnGetNestSchemeDetails.Tag = "subaction"
        Me.btnGetNestSchemeDetails.Text = "Get Current Scheme Details from Nest"
        Me.btnGetNestSchemeDetails.UseVisualStyleBackColor = False
        '
        'btnPensionSchemeMaintenance
        '
        Me.btnPensionSchemeMaintenance.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPensionSchemeMaintenance.BackColor = System.Drawing.Color.White
        Me.btnPensionSchemeMaintenance.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPensionSchemeMaintenance.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnPensionSchemeMaintenance.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPensionSchemeMaintenance.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.btnPensionSchemeMaintenance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnPensionSchemeMaintenance.Location = New System.Drawing.Point(12, 128)
        Me.btnPensionSchemeMaintenance.Name = "btnPensionSchemeMaintenance"
        Me.btnPensionSchemeMaintenance.Size = New System.Drawing.Size(266, 27)
        Me.btnPensionSchemeMaintenance.TabIndex = 146
        Me.btnPensionSchemeMaintenance.Tag = "subaction"
        Me.btnPensionSchemeMaintenance.Text = "Go to Pension Scheme Maintenance"
        Me.btnPensionSchemeMaintenance.UseVisualStyleBackColor = False
        '
        'label2
        '
        Me.label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.label2.BackColor = System.Drawing.Color.Transparent
        Me.label2.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.label2.Location = New System.Drawing.Point(8, 54)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(664, 63)
        Me.label2.TabIndex = 145
        Me.label2.Text = resources.GetString("label2.Text")
        '
        'label1
        '
        Me.label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.label1.AutoSize = True
        Me.label1.BackColor = System.Drawing.Color.Transparent
        Me.label1.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.label1.Location = New System.Drawing.Point(8, 25)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(68, 20)
        Me.label1.TabIndex = 144
        Me.label1.Tag = "h4"
        Me.label1.Text = "Warning!"
        '
        'pnlStep3
        '
        Me.pnlStep3.Controls.Add(Me.txtTelephone)
        Me.pnlStep3.Controls.Add(Me.cboCountry)
        Me.pnlStep3.Controls.Add(Me.label10)
        Me.pnlStep3.Controls.Add(Me.Label6)
        Me.pnlStep3.Controls.Add(Me.label9)
        Me.pnlStep3.Controls.Add(Me.label8)
        Me.pnlStep3.Controls.Add(Me.label7)
        Me.pnlStep3.Controls.Add(Me.Label11)
        Me.pnlStep3.Controls.Add(Me.txtEmailAddress)
        Me.pnlStep3.Controls.Add(Me.Label13)
        Me.pnlStep3.Controls.Add(Me.Label14)
        Me.pnlStep3.Controls.Add(Me.txtPostCode)
        Me.pnlStep3.Controls.Add(Me.Label15)
        Me.pnlStep3.Controls.Add(Me.txtCity)
        Me.pnlStep3.Controls.Add(Me.txtAddress2)
        Me.pnlStep3.Controls.Add(Me.txtAddress1)
        Me.pnlStep3.Controls.Add(Me.txtSurname)
        Me.pnlStep3.Controls.Add(Me.txtForename)
        Me.pnlStep3.Controls.Add(Me.cboTitle)
        Me.pnlStep3.Controls.Add(Me.Label16)
        Me.pnlStep3.Controls.Add(Me.Label17)
        Me.pnlStep3.Controls.Add(Me.Title)
        Me.pnlStep3.Controls.Add(Me.panel1)
        Me.pnlStep3.Location = New System.Drawing.Point(11, 86)
        Me.pnlStep3.Name = "pnlStep3"
        Me.pnlStep3.Size = New System.Drawing.Size(680, 391)
        Me.pnlStep3.TabIndex = 156
        '
        'txtTelephone
        '
        Me.txtTelephone.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.txtTelephone.Location = New System.Drawing.Point(165, 309)
        Me.txtTelephone.Name = "txtTelephone"
        Me.txtTelephone.Size = New System.Drawing.Size(266, 27)
        Me.txtTelephone.TabIndex = 187
        '
        'cboCountry
        '
        Me.cboCountry.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.cboCountry.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cboCountry.FormattingEnabled = True
        Me.cboCountry.Location = New System.Drawing.Point(165, 243)
        Me.cboCountry.Name = "cboCountry"
        Me.cboCountry.Size = New System.Drawing.Size(267, 28)
        Me.cboCountry.TabIndex = 189
        Me.cboCountry.Tag = "!nostyle"
        '
        'label10
        '
        Me.label10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.label10.AutoSize = True
        Me.label10.BackColor = System.Drawing.Color.Transparent
        Me.label10.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.label10.Location = New System.Drawing.Point(560, 14)
        Me.label10.Name = "label10"
        Me.label10.Size = New System.Drawing.Size(103, 19)
        Me.label10.TabIndex = 179
        Me.label10.Tag = "controltitle"
        Me.label10.Text = "= required field"
        '
        'Label6
        '
        Me.Label6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(523, 14)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(40, 19)
        Me.Label6.TabIndex = 178
        Me.Label6.Tag = "controltitlebold"
        Me.Label6.Text = "bold"
        '
        'label9
        '
        Me.label9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.label9.AutoSize = True
        Me.label9.BackColor = System.Drawing.Color.Transparent
        Me.label9.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.label9.Location = New System.Drawing.Point(65, 81)
        Me.label9.Name = "label9"
        Me.label9.Size = New System.Drawing.Size(71, 20)
        Me.label9.TabIndex = 177
        Me.label9.Tag = "controltitlebold"
        Me.label9.Text = "Surname"
        '
        'label8
        '
        Me.label8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.label8.AutoSize = True
        Me.label8.BackColor = System.Drawing.Color.Transparent
        Me.label8.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.label8.Location = New System.Drawing.Point(57, 48)
        Me.label8.Name = "label8"
        Me.label8.Size = New System.Drawing.Size(79, 20)
        Me.label8.TabIndex = 176
        Me.label8.Tag = "controltitlebold"
        Me.label8.Text = "Forename"
        '
        'label7
        '
        Me.label7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.label7.AutoSize = True
        Me.label7.BackColor = System.Drawing.Color.Transparent
        Me.label7.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.label7.Location = New System.Drawing.Point(21, 313)
        Me.label7.Name = "label7"
        Me.label7.Size = New System.Drawing.Size(115, 20)
        Me.label7.TabIndex = 175
        Me.label7.Tag = "controltitlebold"
        Me.label7.Text = "Phone Number"
        '
        'Label11
        '
        Me.Label11.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label11.Location = New System.Drawing.Point(28, 279)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(108, 20)
        Me.Label11.TabIndex = 173
        Me.Label11.Tag = "controltitlebold"
        Me.Label11.Text = "Email Address"
        '
        'txtEmailAddress
        '
        Me.txtEmailAddress.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.txtEmailAddress.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtEmailAddress.Location = New System.Drawing.Point(165, 276)
        Me.txtEmailAddress.MaxLength = 50
        Me.txtEmailAddress.Name = "txtEmailAddress"
        Me.txtEmailAddress.Size = New System.Drawing.Size(267, 27)
        Me.txtEmailAddress.TabIndex = 184
        Me.txtEmailAddress.Tag = ""
        '
        'Label13
        '
        Me.Label13.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Label13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label13.Location = New System.Drawing.Point(71, 246)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(66, 20)
        Me.Label13.TabIndex = 171
        Me.Label13.Tag = "controltitlebold"
        Me.Label13.Text = "Country"
        '
        'Label14
        '
        Me.Label14.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Label14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label14.Location = New System.Drawing.Point(57, 213)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(79, 20)
        Me.Label14.TabIndex = 169
        Me.Label14.Tag = "controltitlebold"
        Me.Label14.Text = "Post Code"
        '
        'txtPostCode
        '
        Me.txtPostCode.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.txtPostCode.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtPostCode.Location = New System.Drawing.Point(165, 210)
        Me.txtPostCode.MaxLength = 9
        Me.txtPostCode.Name = "txtPostCode"
        Me.txtPostCode.Size = New System.Drawing.Size(133, 27)
        Me.txtPostCode.TabIndex = 168
        Me.txtPostCode.Tag = ""
        '
        'Label15
        '
        Me.Label15.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Label15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label15.Location = New System.Drawing.Point(40, 180)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(97, 20)
        Me.Label15.TabIndex = 167
        Me.Label15.Tag = "controltitlebold"
        Me.Label15.Text = "Town or City"
        '
        'txtCity
        '
        Me.txtCity.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.txtCity.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtCity.Location = New System.Drawing.Point(165, 177)
        Me.txtCity.MaxLength = 50
        Me.txtCity.Name = "txtCity"
        Me.txtCity.Size = New System.Drawing.Size(267, 27)
        Me.txtCity.TabIndex = 166
        Me.txtCity.Tag = "!"
        '
        'txtAddress2
        '
        Me.txtAddress2.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.txtAddress2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtAddress2.Location = New System.Drawing.Point(165, 144)
        Me.txtAddress2.MaxLength = 50
        Me.txtAddress2.Name = "txtAddress2"
        Me.txtAddress2.Size = New System.Drawing.Size(267, 27)
        Me.txtAddress2.TabIndex = 165
        Me.txtAddress2.Tag = ""
        '
        'txtAddress1
        '
        Me.txtAddress1.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.txtAddress1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtAddress1.Location = New System.Drawing.Point(165, 111)
        Me.txtAddress1.MaxLength = 50
        Me.txtAddress1.Name = "txtAddress1"
        Me.txtAddress1.Size = New System.Drawing.Size(267, 27)
        Me.txtAddress1.TabIndex = 164
        Me.txtAddress1.Tag = "!"
        '
        'txtSurname
        '
        Me.txtSurname.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.txtSurname.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtSurname.Location = New System.Drawing.Point(165, 78)
        Me.txtSurname.MaxLength = 50
        Me.txtSurname.Name = "txtSurname"
        Me.txtSurname.Size = New System.Drawing.Size(208, 27)
        Me.txtSurname.TabIndex = 163
        Me.txtSurname.Tag = "!"
        '
        'txtForename
        '
        Me.txtForename.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.txtForename.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtForename.Location = New System.Drawing.Point(165, 45)
        Me.txtForename.MaxLength = 50
        Me.txtForename.Name = "txtForename"
        Me.txtForename.Size = New System.Drawing.Size(208, 27)
        Me.txtForename.TabIndex = 162
        Me.txtForename.Tag = "!"
        '
        'cboTitle
        '
        Me.cboTitle.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.cboTitle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cboTitle.FormattingEnabled = True
        Me.cboTitle.Location = New System.Drawing.Point(165, 11)
        Me.cboTitle.Name = "cboTitle"
        Me.cboTitle.Size = New System.Drawing.Size(53, 28)
        Me.cboTitle.TabIndex = 161
        Me.cboTitle.Tag = "!nostyle"
        '
        'Label16
        '
        Me.Label16.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label16.Location = New System.Drawing.Point(31, 114)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(105, 20)
        Me.Label16.TabIndex = 160
        Me.Label16.Tag = "controltitlebold"
        Me.Label16.Text = "Address Line 1"
        '
        'Label17
        '
        Me.Label17.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label17.Location = New System.Drawing.Point(31, 147)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(105, 20)
        Me.Label17.TabIndex = 159
        Me.Label17.Tag = "controltitle"
        Me.Label17.Text = "Address Line 2"
        '
        'Title
        '
        Me.Title.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Title.AutoSize = True
        Me.Title.BackColor = System.Drawing.Color.Transparent
        Me.Title.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Title.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Title.Location = New System.Drawing.Point(96, 14)
        Me.Title.Name = "Title"
        Me.Title.Size = New System.Drawing.Size(40, 20)
        Me.Title.TabIndex = 158
        Me.Title.Tag = "controltitlebold"
        Me.Title.Text = "Title"
        '
        'panel1
        '
        Me.panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.panel1.Location = New System.Drawing.Point(142, -4)
        Me.panel1.Name = "panel1"
        Me.panel1.Size = New System.Drawing.Size(2, 420)
        Me.panel1.TabIndex = 157
        '
        'pnlStep4
        '
        Me.pnlStep4.Controls.Add(Me.PictureBox4)
        Me.pnlStep4.Controls.Add(Me.cboPaymentPayFrequency)
        Me.pnlStep4.Controls.Add(Me.Label45)
        Me.pnlStep4.Controls.Add(Me.panel4)
        Me.pnlStep4.Controls.Add(Me.panel3)
        Me.pnlStep4.Controls.Add(Me.panel2)
        Me.pnlStep4.Controls.Add(Me.pictureBox3)
        Me.pnlStep4.Controls.Add(Me.pictureBox2)
        Me.pnlStep4.Controls.Add(Me.Label21)
        Me.pnlStep4.Controls.Add(Me.cboEarningsBasis)
        Me.pnlStep4.Controls.Add(Me.txtGroupName)
        Me.pnlStep4.Controls.Add(Me.Label22)
        Me.pnlStep4.Controls.Add(Me.Label23)
        Me.pnlStep4.Controls.Add(Me.Panel5)
        Me.pnlStep4.Location = New System.Drawing.Point(10, 86)
        Me.pnlStep4.Name = "pnlStep4"
        Me.pnlStep4.Size = New System.Drawing.Size(685, 391)
        Me.pnlStep4.TabIndex = 157
        '
        'PictureBox4
        '
        Me.PictureBox4.Location = New System.Drawing.Point(494, 81)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(27, 22)
        Me.PictureBox4.TabIndex = 174
        Me.PictureBox4.TabStop = False
        '
        'cboPaymentPayFrequency
        '
        Me.cboPaymentPayFrequency.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.cboPaymentPayFrequency.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cboPaymentPayFrequency.FormattingEnabled = True
        Me.cboPaymentPayFrequency.Items.AddRange(New Object() {"Qualifying Earnings", "Pensionable earnings using a tier 1 certificate", "Pensionable earnings using a tier 2 certificate", "Total earnings using a tier 3 certificate"})
        Me.cboPaymentPayFrequency.Location = New System.Drawing.Point(191, 78)
        Me.cboPaymentPayFrequency.Name = "cboPaymentPayFrequency"
        Me.cboPaymentPayFrequency.Size = New System.Drawing.Size(293, 28)
        Me.cboPaymentPayFrequency.TabIndex = 173
        Me.cboPaymentPayFrequency.Tag = "!"
        '
        'Label45
        '
        Me.Label45.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label45.AutoSize = True
        Me.Label45.BackColor = System.Drawing.Color.Transparent
        Me.Label45.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label45.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label45.Location = New System.Drawing.Point(37, 81)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(136, 20)
        Me.Label45.TabIndex = 172
        Me.Label45.Tag = "controltitle"
        Me.Label45.Text = "Payment Frequency"
        '
        'panel4
        '
        Me.panel4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.panel4.Controls.Add(Me.Panel11)
        Me.panel4.Controls.Add(Me.radPaymentDueSpecificDayOnPRP)
        Me.panel4.Controls.Add(Me.radPaymentDueSpecificDayAfterPRP)
        Me.panel4.Controls.Add(Me.Label18)
        Me.panel4.Controls.Add(Me.txtPaymentDueSpecificDayOnDay)
        Me.panel4.Controls.Add(Me.Label19)
        Me.panel4.Location = New System.Drawing.Point(191, 244)
        Me.panel4.Name = "panel4"
        Me.panel4.Size = New System.Drawing.Size(492, 133)
        Me.panel4.TabIndex = 171
        '
        'Panel11
        '
        Me.Panel11.Controls.Add(Me.radPaymentDueSpecificDays)
        Me.Panel11.Location = New System.Drawing.Point(9, 3)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(261, 34)
        Me.Panel11.TabIndex = 158
        '
        'radPaymentDueSpecificDays
        '
        Me.radPaymentDueSpecificDays.AutoSize = True
        Me.radPaymentDueSpecificDays.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.radPaymentDueSpecificDays.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.radPaymentDueSpecificDays.Location = New System.Drawing.Point(1, 3)
        Me.radPaymentDueSpecificDays.Name = "radPaymentDueSpecificDays"
        Me.radPaymentDueSpecificDays.Size = New System.Drawing.Size(223, 24)
        Me.radPaymentDueSpecificDays.TabIndex = 147
        Me.radPaymentDueSpecificDays.Tag = "controltitle"
        Me.radPaymentDueSpecificDays.Text = "Specific day within the month"
        Me.radPaymentDueSpecificDays.UseVisualStyleBackColor = True
        '
        'radPaymentDueSpecificDayOnPRP
        '
        Me.radPaymentDueSpecificDayOnPRP.AutoSize = True
        Me.radPaymentDueSpecificDayOnPRP.Checked = True
        Me.radPaymentDueSpecificDayOnPRP.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.radPaymentDueSpecificDayOnPRP.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.radPaymentDueSpecificDayOnPRP.Location = New System.Drawing.Point(25, 76)
        Me.radPaymentDueSpecificDayOnPRP.Name = "radPaymentDueSpecificDayOnPRP"
        Me.radPaymentDueSpecificDayOnPRP.Size = New System.Drawing.Size(349, 23)
        Me.radPaymentDueSpecificDayOnPRP.TabIndex = 153
        Me.radPaymentDueSpecificDayOnPRP.TabStop = True
        Me.radPaymentDueSpecificDayOnPRP.Tag = "controltitle"
        Me.radPaymentDueSpecificDayOnPRP.Text = "On the month of the Pay Reference Period End Date."
        Me.radPaymentDueSpecificDayOnPRP.UseVisualStyleBackColor = True
        '
        'radPaymentDueSpecificDayAfterPRP
        '
        Me.radPaymentDueSpecificDayAfterPRP.AutoSize = True
        Me.radPaymentDueSpecificDayAfterPRP.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.radPaymentDueSpecificDayAfterPRP.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.radPaymentDueSpecificDayAfterPRP.Location = New System.Drawing.Point(25, 100)
        Me.radPaymentDueSpecificDayAfterPRP.Name = "radPaymentDueSpecificDayAfterPRP"
        Me.radPaymentDueSpecificDayAfterPRP.Size = New System.Drawing.Size(403, 23)
        Me.radPaymentDueSpecificDayAfterPRP.TabIndex = 154
        Me.radPaymentDueSpecificDayAfterPRP.Tag = "controltitle"
        Me.radPaymentDueSpecificDayAfterPRP.Text = "The following month after the Pay Reference Period End Date."
        Me.radPaymentDueSpecificDayAfterPRP.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.Label18.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label18.Location = New System.Drawing.Point(112, 44)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(93, 19)
        Me.Label18.TabIndex = 157
        Me.Label18.Tag = "controltitle"
        Me.Label18.Text = "of the month."
        '
        'txtPaymentDueSpecificDayOnDay
        '
        Me.txtPaymentDueSpecificDayOnDay.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.txtPaymentDueSpecificDayOnDay.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtPaymentDueSpecificDayOnDay.Location = New System.Drawing.Point(62, 39)
        Me.txtPaymentDueSpecificDayOnDay.MaxLength = 2
        Me.txtPaymentDueSpecificDayOnDay.Name = "txtPaymentDueSpecificDayOnDay"
        Me.txtPaymentDueSpecificDayOnDay.Size = New System.Drawing.Size(44, 27)
        Me.txtPaymentDueSpecificDayOnDay.TabIndex = 155
        Me.txtPaymentDueSpecificDayOnDay.Tag = "!"
        '
        'Label19
        '
        Me.Label19.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.Label19.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label19.Location = New System.Drawing.Point(23, 44)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(33, 19)
        Me.Label19.TabIndex = 156
        Me.Label19.Tag = "controltitle"
        Me.Label19.Text = "Day"
        '
        'panel3
        '
        Me.panel3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.panel3.Controls.Add(Me.radPaymentDueRelativeDays)
        Me.panel3.Controls.Add(Me.cboDaysAfterEndPeriod)
        Me.panel3.Controls.Add(Me.Label20)
        Me.panel3.Location = New System.Drawing.Point(191, 162)
        Me.panel3.Name = "panel3"
        Me.panel3.Size = New System.Drawing.Size(492, 76)
        Me.panel3.TabIndex = 170
        '
        'radPaymentDueRelativeDays
        '
        Me.radPaymentDueRelativeDays.AutoSize = True
        Me.radPaymentDueRelativeDays.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.radPaymentDueRelativeDays.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.radPaymentDueRelativeDays.Location = New System.Drawing.Point(9, 8)
        Me.radPaymentDueRelativeDays.Name = "radPaymentDueRelativeDays"
        Me.radPaymentDueRelativeDays.Size = New System.Drawing.Size(244, 24)
        Me.radPaymentDueRelativeDays.TabIndex = 146
        Me.radPaymentDueRelativeDays.TabStop = True
        Me.radPaymentDueRelativeDays.Tag = "controltitle"
        Me.radPaymentDueRelativeDays.Text = "Relative days after end of period"
        Me.radPaymentDueRelativeDays.UseVisualStyleBackColor = True
        '
        'cboDaysAfterEndPeriod
        '
        Me.cboDaysAfterEndPeriod.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.cboDaysAfterEndPeriod.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cboDaysAfterEndPeriod.FormattingEnabled = True
        Me.cboDaysAfterEndPeriod.Location = New System.Drawing.Point(28, 38)
        Me.cboDaysAfterEndPeriod.Name = "cboDaysAfterEndPeriod"
        Me.cboDaysAfterEndPeriod.Size = New System.Drawing.Size(54, 28)
        Me.cboDaysAfterEndPeriod.TabIndex = 151
        '
        'Label20
        '
        Me.Label20.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.Label20.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label20.Location = New System.Drawing.Point(88, 43)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(294, 19)
        Me.Label20.TabIndex = 152
        Me.Label20.Tag = "controltitle"
        Me.Label20.Text = "days after the end of the Pay Reference Period."
        '
        'panel2
        '
        Me.panel2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.panel2.Controls.Add(Me.radPaymentDueDefault)
        Me.panel2.Controls.Add(Me.pictureBox1)
        Me.panel2.Location = New System.Drawing.Point(191, 116)
        Me.panel2.Name = "panel2"
        Me.panel2.Size = New System.Drawing.Size(492, 40)
        Me.panel2.TabIndex = 169
        '
        'radPaymentDueDefault
        '
        Me.radPaymentDueDefault.AutoSize = True
        Me.radPaymentDueDefault.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.radPaymentDueDefault.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.radPaymentDueDefault.Location = New System.Drawing.Point(9, 9)
        Me.radPaymentDueDefault.Name = "radPaymentDueDefault"
        Me.radPaymentDueDefault.Size = New System.Drawing.Size(142, 24)
        Me.radPaymentDueDefault.TabIndex = 145
        Me.radPaymentDueDefault.TabStop = True
        Me.radPaymentDueDefault.Tag = "controltitle"
        Me.radPaymentDueDefault.Text = "Use Nest defaults"
        Me.radPaymentDueDefault.UseVisualStyleBackColor = True
        '
        'pictureBox1
        '
        Me.pictureBox1.Location = New System.Drawing.Point(161, 10)
        Me.pictureBox1.Name = "pictureBox1"
        Me.pictureBox1.Size = New System.Drawing.Size(27, 22)
        Me.pictureBox1.TabIndex = 148
        Me.pictureBox1.TabStop = False
        '
        'pictureBox3
        '
        Me.pictureBox3.Location = New System.Drawing.Point(490, 43)
        Me.pictureBox3.Name = "pictureBox3"
        Me.pictureBox3.Size = New System.Drawing.Size(27, 22)
        Me.pictureBox3.TabIndex = 168
        Me.pictureBox3.TabStop = False
        '
        'pictureBox2
        '
        Me.pictureBox2.Location = New System.Drawing.Point(490, 9)
        Me.pictureBox2.Name = "pictureBox2"
        Me.pictureBox2.Size = New System.Drawing.Size(27, 22)
        Me.pictureBox2.TabIndex = 167
        Me.pictureBox2.TabStop = False
        '
        'Label21
        '
        Me.Label21.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label21.Location = New System.Drawing.Point(4, 127)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(169, 20)
        Me.Label21.TabIndex = 166
        Me.Label21.Tag = "controltitle"
        Me.Label21.Text = "Payment Due Date Basis"
        '
        'cboEarningsBasis
        '
        Me.cboEarningsBasis.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.cboEarningsBasis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cboEarningsBasis.FormattingEnabled = True
        Me.cboEarningsBasis.Items.AddRange(New Object() {"Qualifying Earnings", "Pensionable earnings using a tier 1 certificate", "Pensionable earnings using a tier 2 certificate", "Total earnings using a tier 3 certificate"})
        Me.cboEarningsBasis.Location = New System.Drawing.Point(191, 39)
        Me.cboEarningsBasis.Name = "cboEarningsBasis"
        Me.cboEarningsBasis.Size = New System.Drawing.Size(293, 28)
        Me.cboEarningsBasis.TabIndex = 165
        Me.cboEarningsBasis.Tag = "!"
        '
        'txtGroupName
        '
        Me.txtGroupName.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.txtGroupName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtGroupName.Location = New System.Drawing.Point(191, 6)
        Me.txtGroupName.MaxLength = 40
        Me.txtGroupName.Name = "txtGroupName"
        Me.txtGroupName.Size = New System.Drawing.Size(293, 27)
        Me.txtGroupName.TabIndex = 164
        Me.txtGroupName.Tag = "!"
        '
        'Label22
        '
        Me.Label22.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label22.Location = New System.Drawing.Point(74, 42)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(102, 20)
        Me.Label22.TabIndex = 163
        Me.Label22.Tag = "controltitle"
        Me.Label22.Text = "Earnings Basis"
        '
        'Label23
        '
        Me.Label23.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label23.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label23.Location = New System.Drawing.Point(82, 9)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(94, 20)
        Me.Label23.TabIndex = 162
        Me.Label23.Tag = "controltitle"
        Me.Label23.Text = "Group Name"
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Panel5.Location = New System.Drawing.Point(181, -4)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(2, 410)
        Me.Panel5.TabIndex = 161
        '
        'pnlStep5
        '
        Me.pnlStep5.Controls.Add(Me.LinkLabel1)
        Me.pnlStep5.Controls.Add(Me.Label24)
        Me.pnlStep5.Controls.Add(Me.Panel6)
        Me.pnlStep5.Controls.Add(Me.Panel7)
        Me.pnlStep5.Controls.Add(Me.Label38)
        Me.pnlStep5.Controls.Add(Me.Panel8)
        Me.pnlStep5.Location = New System.Drawing.Point(13, 85)
        Me.pnlStep5.Name = "pnlStep5"
        Me.pnlStep5.Size = New System.Drawing.Size(680, 392)
        Me.pnlStep5.TabIndex = 158
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.LinkLabel1.Location = New System.Drawing.Point(224, 316)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(173, 19)
        Me.LinkLabel1.TabIndex = 140
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Log in to my Nest Account"
        '
        'Label24
        '
        Me.Label24.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.Label24.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label24.Location = New System.Drawing.Point(173, 298)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(492, 41)
        Me.Label24.TabIndex = 139
        Me.Label24.Text = "N.B. If you wish to use custom rates then please set the pension scheme up online" & _
    ":"
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel6.Controls.Add(Me.radContLevelEnhanced)
        Me.Panel6.Controls.Add(Me.Label25)
        Me.Panel6.Controls.Add(Me.Label26)
        Me.Panel6.Controls.Add(Me.Label27)
        Me.Panel6.Location = New System.Drawing.Point(173, 210)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(492, 80)
        Me.Panel6.TabIndex = 138
        '
        'radContLevelEnhanced
        '
        Me.radContLevelEnhanced.AutoSize = True
        Me.radContLevelEnhanced.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.radContLevelEnhanced.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.radContLevelEnhanced.Location = New System.Drawing.Point(20, 12)
        Me.radContLevelEnhanced.Name = "radContLevelEnhanced"
        Me.radContLevelEnhanced.Size = New System.Drawing.Size(429, 24)
        Me.radContLevelEnhanced.TabIndex = 100
        Me.radContLevelEnhanced.TabStop = True
        Me.radContLevelEnhanced.Text = "Enhanced - Use legal rates of 1st October 2019 straight away"
        Me.radContLevelEnhanced.UseVisualStyleBackColor = True
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.Label25.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label25.Location = New System.Drawing.Point(364, 46)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(91, 19)
        Me.Label25.TabIndex = 99
        Me.Label25.Text = "5% Employee"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.Label26.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label26.Location = New System.Drawing.Point(224, 46)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(89, 19)
        Me.Label26.TabIndex = 99
        Me.Label26.Text = "3% Employer"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.Label27.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label27.Location = New System.Drawing.Point(15, 46)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(154, 19)
        Me.Label27.TabIndex = 99
        Me.Label27.Text = "From scheme start date"
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel7.Controls.Add(Me.radContLevelBasic)
        Me.Panel7.Controls.Add(Me.Label28)
        Me.Panel7.Controls.Add(Me.Label29)
        Me.Panel7.Controls.Add(Me.Label30)
        Me.Panel7.Controls.Add(Me.Label31)
        Me.Panel7.Controls.Add(Me.Label32)
        Me.Panel7.Controls.Add(Me.Label33)
        Me.Panel7.Controls.Add(Me.Label34)
        Me.Panel7.Controls.Add(Me.Label35)
        Me.Panel7.Controls.Add(Me.Label36)
        Me.Panel7.Controls.Add(Me.Label37)
        Me.Panel7.Location = New System.Drawing.Point(172, 11)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(492, 193)
        Me.Panel7.TabIndex = 137
        '
        'radContLevelBasic
        '
        Me.radContLevelBasic.AutoSize = True
        Me.radContLevelBasic.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.radContLevelBasic.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.radContLevelBasic.Location = New System.Drawing.Point(20, 12)
        Me.radContLevelBasic.Name = "radContLevelBasic"
        Me.radContLevelBasic.Size = New System.Drawing.Size(203, 24)
        Me.radContLevelBasic.TabIndex = 100
        Me.radContLevelBasic.TabStop = True
        Me.radContLevelBasic.Text = "Basic - The legal minimum"
        Me.radContLevelBasic.UseVisualStyleBackColor = True
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.Label28.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label28.Location = New System.Drawing.Point(362, 155)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(91, 19)
        Me.Label28.TabIndex = 99
        Me.Label28.Text = "5% Employee"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.Label29.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label29.Location = New System.Drawing.Point(362, 126)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(91, 19)
        Me.Label29.TabIndex = 99
        Me.Label29.Text = "3% Employee"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.Label30.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label30.Location = New System.Drawing.Point(362, 97)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(91, 19)
        Me.Label30.TabIndex = 99
        Me.Label30.Text = "1% Employee"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.Label31.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label31.Location = New System.Drawing.Point(222, 155)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(89, 19)
        Me.Label31.TabIndex = 99
        Me.Label31.Text = "3% Employer"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.Label32.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label32.Location = New System.Drawing.Point(222, 126)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(89, 19)
        Me.Label32.TabIndex = 99
        Me.Label32.Text = "2% Employer"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.Label33.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label33.Location = New System.Drawing.Point(222, 97)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(89, 19)
        Me.Label33.TabIndex = 99
        Me.Label33.Text = "1% Employer"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.Label34.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label34.Location = New System.Drawing.Point(36, 155)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(132, 19)
        Me.Label34.TabIndex = 99
        Me.Label34.Text = "From 1st April 2019"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.Label35.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label35.Location = New System.Drawing.Point(38, 126)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(132, 19)
        Me.Label35.TabIndex = 99
        Me.Label35.Text = "From 1st April 2018"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.Label36.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label36.Location = New System.Drawing.Point(58, 97)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(112, 19)
        Me.Label36.TabIndex = 99
        Me.Label36.Text = "Up to April 2018"
        '
        'Label37
        '
        Me.Label37.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.Label37.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label37.Location = New System.Drawing.Point(20, 45)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(462, 45)
        Me.Label37.TabIndex = 99
        Me.Label37.Text = "The legal minimum on the day this scheme setup is submitted. This should be increa" & _
    "sed in accordance with the legal phasing requirements:"
        '
        'Label38
        '
        Me.Label38.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label38.AutoSize = True
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label38.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label38.Location = New System.Drawing.Point(16, 25)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(130, 20)
        Me.Label38.TabIndex = 136
        Me.Label38.Tag = "controltitle"
        Me.Label38.Text = "Contribution Level"
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Panel8.Location = New System.Drawing.Point(152, -17)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(2, 410)
        Me.Panel8.TabIndex = 135
        '
        'pnlStep2
        '
        Me.pnlStep2.Controls.Add(Me.cboNumberOfWorkers)
        Me.pnlStep2.Controls.Add(Me.dtpStagingDate)
        Me.pnlStep2.Controls.Add(Me.pnlCompanyDetails)
        Me.pnlStep2.Controls.Add(Me.Label41)
        Me.pnlStep2.Controls.Add(Me.Label42)
        Me.pnlStep2.Controls.Add(Me.Panel10)
        Me.pnlStep2.Controls.Add(Me.Label43)
        Me.pnlStep2.Location = New System.Drawing.Point(11, 86)
        Me.pnlStep2.Name = "pnlStep2"
        Me.pnlStep2.Size = New System.Drawing.Size(680, 391)
        Me.pnlStep2.TabIndex = 159
        '
        'cboNumberOfWorkers
        '
        Me.cboNumberOfWorkers.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.cboNumberOfWorkers.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cboNumberOfWorkers.FormattingEnabled = True
        Me.cboNumberOfWorkers.Location = New System.Drawing.Point(186, 219)
        Me.cboNumberOfWorkers.Name = "cboNumberOfWorkers"
        Me.cboNumberOfWorkers.Size = New System.Drawing.Size(137, 28)
        Me.cboNumberOfWorkers.TabIndex = 146
        Me.cboNumberOfWorkers.Tag = "!"
        '
        'dtpStagingDate
        '
        Me.dtpStagingDate.CalendarFont = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.dtpStagingDate.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.dtpStagingDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpStagingDate.Location = New System.Drawing.Point(186, 155)
        Me.dtpStagingDate.Name = "dtpStagingDate"
        Me.dtpStagingDate.ShowUpDown = True
        Me.dtpStagingDate.Size = New System.Drawing.Size(137, 25)
        Me.dtpStagingDate.TabIndex = 145
        Me.dtpStagingDate.Tag = "h5"
        '
        'pnlCompanyDetails
        '
        Me.pnlCompanyDetails.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlCompanyDetails.Controls.Add(Me.Label39)
        Me.pnlCompanyDetails.Controls.Add(Me.Label40)
        Me.pnlCompanyDetails.Controls.Add(Me.btnUpdateCompany)
        Me.pnlCompanyDetails.Controls.Add(Me.lblCompanyName)
        Me.pnlCompanyDetails.Controls.Add(Me.lblPayeReference)
        Me.pnlCompanyDetails.Location = New System.Drawing.Point(173, 23)
        Me.pnlCompanyDetails.Name = "pnlCompanyDetails"
        Me.pnlCompanyDetails.Size = New System.Drawing.Size(496, 103)
        Me.pnlCompanyDetails.TabIndex = 144
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label39.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label39.Location = New System.Drawing.Point(13, 52)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(70, 20)
        Me.Label39.TabIndex = 134
        Me.Label39.Tag = "h4"
        Me.Label39.Text = "PAYE Ref:"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label40
        '
        Me.Label40.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label40.AutoSize = True
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label40.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label40.Location = New System.Drawing.Point(32, 16)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(52, 20)
        Me.Label40.TabIndex = 133
        Me.Label40.Tag = "h4"
        Me.Label40.Text = "Name:"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnUpdateCompany
        '
        Me.btnUpdateCompany.BackColor = System.Drawing.Color.White
        Me.btnUpdateCompany.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnUpdateCompany.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnUpdateCompany.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnUpdateCompany.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.btnUpdateCompany.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnUpdateCompany.Location = New System.Drawing.Point(264, 49)
        Me.btnUpdateCompany.Name = "btnUpdateCompany"
        Me.btnUpdateCompany.Size = New System.Drawing.Size(219, 28)
        Me.btnUpdateCompany.TabIndex = 131
        Me.btnUpdateCompany.Tag = "subaction"
        Me.btnUpdateCompany.Text = "Update Company Information"
        Me.btnUpdateCompany.UseVisualStyleBackColor = False
        '
        'lblCompanyName
        '
        Me.lblCompanyName.AutoSize = True
        Me.lblCompanyName.BackColor = System.Drawing.Color.Transparent
        Me.lblCompanyName.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.lblCompanyName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblCompanyName.Location = New System.Drawing.Point(93, 17)
        Me.lblCompanyName.Name = "lblCompanyName"
        Me.lblCompanyName.Size = New System.Drawing.Size(116, 20)
        Me.lblCompanyName.TabIndex = 128
        Me.lblCompanyName.Tag = "h4"
        Me.lblCompanyName.Text = "Company Name"
        Me.lblCompanyName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPayeReference
        '
        Me.lblPayeReference.AutoSize = True
        Me.lblPayeReference.BackColor = System.Drawing.Color.Transparent
        Me.lblPayeReference.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.lblPayeReference.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblPayeReference.Location = New System.Drawing.Point(94, 52)
        Me.lblPayeReference.Name = "lblPayeReference"
        Me.lblPayeReference.Size = New System.Drawing.Size(67, 20)
        Me.lblPayeReference.TabIndex = 129
        Me.lblPayeReference.Tag = "h4"
        Me.lblPayeReference.Text = "PAYE Ref"
        Me.lblPayeReference.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label41
        '
        Me.Label41.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label41.AutoSize = True
        Me.Label41.BackColor = System.Drawing.Color.Transparent
        Me.Label41.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label41.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label41.Location = New System.Drawing.Point(12, 222)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(138, 20)
        Me.Label41.TabIndex = 143
        Me.Label41.Tag = "controltitle"
        Me.Label41.Text = "Number of Workers"
        '
        'Label42
        '
        Me.Label42.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label42.AutoSize = True
        Me.Label42.BackColor = System.Drawing.Color.Transparent
        Me.Label42.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label42.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label42.Location = New System.Drawing.Point(29, 40)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(122, 20)
        Me.Label42.TabIndex = 142
        Me.Label42.Tag = "controltitle"
        Me.Label42.Text = "Company Details"
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Panel10.Location = New System.Drawing.Point(157, -1)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(2, 410)
        Me.Panel10.TabIndex = 141
        '
        'Label43
        '
        Me.Label43.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label43.AutoSize = True
        Me.Label43.BackColor = System.Drawing.Color.Transparent
        Me.Label43.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label43.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label43.Location = New System.Drawing.Point(55, 155)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(96, 20)
        Me.Label43.TabIndex = 140
        Me.Label43.Tag = "controltitle"
        Me.Label43.Text = "Staging Date"
        '
        'pnlStep6
        '
        Me.pnlStep6.AutoScroll = True
        Me.pnlStep6.Controls.Add(Me.Label44)
        Me.pnlStep6.Controls.Add(Me.lblSumContributionLevel)
        Me.pnlStep6.Controls.Add(Me.Label46)
        Me.pnlStep6.Controls.Add(Me.lblSumDueDateBasis)
        Me.pnlStep6.Controls.Add(Me.lblSumEarningsBasis)
        Me.pnlStep6.Controls.Add(Me.lblSumGroupName)
        Me.pnlStep6.Controls.Add(Me.Label47)
        Me.pnlStep6.Controls.Add(Me.Label48)
        Me.pnlStep6.Controls.Add(Me.Label49)
        Me.pnlStep6.Controls.Add(Me.Label50)
        Me.pnlStep6.Controls.Add(Me.lblSumTelephone)
        Me.pnlStep6.Controls.Add(Me.lblSumEmailAddress)
        Me.pnlStep6.Controls.Add(Me.lblSumCountry)
        Me.pnlStep6.Controls.Add(Me.lblSumPostCode)
        Me.pnlStep6.Controls.Add(Me.lblSumTownOrCity)
        Me.pnlStep6.Controls.Add(Me.lblSumAddress2)
        Me.pnlStep6.Controls.Add(Me.lblSumAddress1)
        Me.pnlStep6.Controls.Add(Me.lblSumSurname)
        Me.pnlStep6.Controls.Add(Me.lblSumForename)
        Me.pnlStep6.Controls.Add(Me.lblSumTitle)
        Me.pnlStep6.Controls.Add(Me.Label53)
        Me.pnlStep6.Controls.Add(Me.Label54)
        Me.pnlStep6.Controls.Add(Me.Label55)
        Me.pnlStep6.Controls.Add(Me.Label56)
        Me.pnlStep6.Controls.Add(Me.Label57)
        Me.pnlStep6.Controls.Add(Me.Label58)
        Me.pnlStep6.Controls.Add(Me.Label59)
        Me.pnlStep6.Controls.Add(Me.Label60)
        Me.pnlStep6.Controls.Add(Me.Label61)
        Me.pnlStep6.Controls.Add(Me.Label62)
        Me.pnlStep6.Controls.Add(Me.Label63)
        Me.pnlStep6.Controls.Add(Me.Label64)
        Me.pnlStep6.Controls.Add(Me.lblSumNumberOfWorkers)
        Me.pnlStep6.Controls.Add(Me.Label65)
        Me.pnlStep6.Controls.Add(Me.Label66)
        Me.pnlStep6.Controls.Add(Me.lblSumStagingDate)
        Me.pnlStep6.Controls.Add(Me.Label67)
        Me.pnlStep6.Controls.Add(Me.lblSumPAYERef)
        Me.pnlStep6.Controls.Add(Me.Label69)
        Me.pnlStep6.Controls.Add(Me.lblSumCompanyName)
        Me.pnlStep6.Controls.Add(Me.Panel13)
        Me.pnlStep6.Location = New System.Drawing.Point(0, 78)
        Me.pnlStep6.Name = "pnlStep6"
        Me.pnlStep6.Size = New System.Drawing.Size(704, 406)
        Me.pnlStep6.TabIndex = 160
        '
        'Label44
        '
        Me.Label44.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label44.AutoSize = True
        Me.Label44.BackColor = System.Drawing.Color.Transparent
        Me.Label44.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label44.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label44.Location = New System.Drawing.Point(43, 688)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(130, 20)
        Me.Label44.TabIndex = 187
        Me.Label44.Tag = "controltitle"
        Me.Label44.Text = "Contribution Level"
        '
        'lblSumContributionLevel
        '
        Me.lblSumContributionLevel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSumContributionLevel.AutoSize = True
        Me.lblSumContributionLevel.BackColor = System.Drawing.Color.Transparent
        Me.lblSumContributionLevel.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.lblSumContributionLevel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblSumContributionLevel.Location = New System.Drawing.Point(200, 688)
        Me.lblSumContributionLevel.Name = "lblSumContributionLevel"
        Me.lblSumContributionLevel.Size = New System.Drawing.Size(185, 20)
        Me.lblSumContributionLevel.TabIndex = 186
        Me.lblSumContributionLevel.Text = "Basic - The legal minimum"
        '
        'Label46
        '
        Me.Label46.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label46.AutoSize = True
        Me.Label46.BackColor = System.Drawing.Color.Transparent
        Me.Label46.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Label46.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label46.Location = New System.Drawing.Point(194, 657)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(262, 20)
        Me.Label46.TabIndex = 185
        Me.Label46.Tag = "nostyle"
        Me.Label46.Text = "Pension Scheme Contribution Levels"
        '
        'lblSumDueDateBasis
        '
        Me.lblSumDueDateBasis.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSumDueDateBasis.AutoSize = True
        Me.lblSumDueDateBasis.BackColor = System.Drawing.Color.Transparent
        Me.lblSumDueDateBasis.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.lblSumDueDateBasis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblSumDueDateBasis.Location = New System.Drawing.Point(200, 618)
        Me.lblSumDueDateBasis.Name = "lblSumDueDateBasis"
        Me.lblSumDueDateBasis.Size = New System.Drawing.Size(120, 20)
        Me.lblSumDueDateBasis.TabIndex = 183
        Me.lblSumDueDateBasis.Text = "Use Nest Default"
        '
        'lblSumEarningsBasis
        '
        Me.lblSumEarningsBasis.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSumEarningsBasis.AutoSize = True
        Me.lblSumEarningsBasis.BackColor = System.Drawing.Color.Transparent
        Me.lblSumEarningsBasis.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.lblSumEarningsBasis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblSumEarningsBasis.Location = New System.Drawing.Point(200, 588)
        Me.lblSumEarningsBasis.Name = "lblSumEarningsBasis"
        Me.lblSumEarningsBasis.Size = New System.Drawing.Size(137, 20)
        Me.lblSumEarningsBasis.TabIndex = 182
        Me.lblSumEarningsBasis.Text = "Qualifying Earnings"
        '
        'lblSumGroupName
        '
        Me.lblSumGroupName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSumGroupName.AutoSize = True
        Me.lblSumGroupName.BackColor = System.Drawing.Color.Transparent
        Me.lblSumGroupName.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.lblSumGroupName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblSumGroupName.Location = New System.Drawing.Point(200, 558)
        Me.lblSumGroupName.Name = "lblSumGroupName"
        Me.lblSumGroupName.Size = New System.Drawing.Size(94, 20)
        Me.lblSumGroupName.TabIndex = 181
        Me.lblSumGroupName.Text = "Group Name"
        '
        'Label47
        '
        Me.Label47.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label47.AutoSize = True
        Me.Label47.BackColor = System.Drawing.Color.Transparent
        Me.Label47.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Label47.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label47.Location = New System.Drawing.Point(194, 527)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(166, 20)
        Me.Label47.TabIndex = 180
        Me.Label47.Tag = "nostyle"
        Me.Label47.Text = "Pension Scheme Setup"
        '
        'Label48
        '
        Me.Label48.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label48.AutoSize = True
        Me.Label48.BackColor = System.Drawing.Color.Transparent
        Me.Label48.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label48.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label48.Location = New System.Drawing.Point(3, 618)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(169, 20)
        Me.Label48.TabIndex = 179
        Me.Label48.Tag = "controltitle"
        Me.Label48.Text = "Payment Due Date Basis"
        '
        'Label49
        '
        Me.Label49.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label49.AutoSize = True
        Me.Label49.BackColor = System.Drawing.Color.Transparent
        Me.Label49.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label49.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label49.Location = New System.Drawing.Point(71, 588)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(102, 20)
        Me.Label49.TabIndex = 178
        Me.Label49.Tag = "controltitle"
        Me.Label49.Text = "Earnings Basis"
        '
        'Label50
        '
        Me.Label50.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label50.AutoSize = True
        Me.Label50.BackColor = System.Drawing.Color.Transparent
        Me.Label50.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label50.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label50.Location = New System.Drawing.Point(79, 558)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(94, 20)
        Me.Label50.TabIndex = 177
        Me.Label50.Tag = "controltitle"
        Me.Label50.Text = "Group Name"
        '
        'lblSumTelephone
        '
        Me.lblSumTelephone.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSumTelephone.AutoSize = True
        Me.lblSumTelephone.BackColor = System.Drawing.Color.Transparent
        Me.lblSumTelephone.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.lblSumTelephone.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblSumTelephone.Location = New System.Drawing.Point(200, 488)
        Me.lblSumTelephone.Name = "lblSumTelephone"
        Me.lblSumTelephone.Size = New System.Drawing.Size(101, 20)
        Me.lblSumTelephone.TabIndex = 176
        Me.lblSumTelephone.Text = "01632 960000"
        '
        'lblSumEmailAddress
        '
        Me.lblSumEmailAddress.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSumEmailAddress.AutoSize = True
        Me.lblSumEmailAddress.BackColor = System.Drawing.Color.Transparent
        Me.lblSumEmailAddress.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.lblSumEmailAddress.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblSumEmailAddress.Location = New System.Drawing.Point(200, 458)
        Me.lblSumEmailAddress.Name = "lblSumEmailAddress"
        Me.lblSumEmailAddress.Size = New System.Drawing.Size(148, 20)
        Me.lblSumEmailAddress.TabIndex = 175
        Me.lblSumEmailAddress.Text = "email@address.co.uk"
        '
        'lblSumCountry
        '
        Me.lblSumCountry.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSumCountry.AutoSize = True
        Me.lblSumCountry.BackColor = System.Drawing.Color.Transparent
        Me.lblSumCountry.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.lblSumCountry.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblSumCountry.Location = New System.Drawing.Point(200, 428)
        Me.lblSumCountry.Name = "lblSumCountry"
        Me.lblSumCountry.Size = New System.Drawing.Size(28, 20)
        Me.lblSumCountry.TabIndex = 174
        Me.lblSumCountry.Text = "UK"
        '
        'lblSumPostCode
        '
        Me.lblSumPostCode.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSumPostCode.AutoSize = True
        Me.lblSumPostCode.BackColor = System.Drawing.Color.Transparent
        Me.lblSumPostCode.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.lblSumPostCode.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblSumPostCode.Location = New System.Drawing.Point(200, 398)
        Me.lblSumPostCode.Name = "lblSumPostCode"
        Me.lblSumPostCode.Size = New System.Drawing.Size(75, 20)
        Me.lblSumPostCode.TabIndex = 173
        Me.lblSumPostCode.Text = "Post Code"
        '
        'lblSumTownOrCity
        '
        Me.lblSumTownOrCity.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSumTownOrCity.AutoSize = True
        Me.lblSumTownOrCity.BackColor = System.Drawing.Color.Transparent
        Me.lblSumTownOrCity.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.lblSumTownOrCity.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblSumTownOrCity.Location = New System.Drawing.Point(200, 368)
        Me.lblSumTownOrCity.Name = "lblSumTownOrCity"
        Me.lblSumTownOrCity.Size = New System.Drawing.Size(34, 20)
        Me.lblSumTownOrCity.TabIndex = 172
        Me.lblSumTownOrCity.Text = "City"
        '
        'lblSumAddress2
        '
        Me.lblSumAddress2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSumAddress2.AutoSize = True
        Me.lblSumAddress2.BackColor = System.Drawing.Color.Transparent
        Me.lblSumAddress2.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.lblSumAddress2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblSumAddress2.Location = New System.Drawing.Point(200, 338)
        Me.lblSumAddress2.Name = "lblSumAddress2"
        Me.lblSumAddress2.Size = New System.Drawing.Size(93, 20)
        Me.lblSumAddress2.TabIndex = 171
        Me.lblSumAddress2.Text = "Address Two"
        '
        'lblSumAddress1
        '
        Me.lblSumAddress1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSumAddress1.AutoSize = True
        Me.lblSumAddress1.BackColor = System.Drawing.Color.Transparent
        Me.lblSumAddress1.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.lblSumAddress1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblSumAddress1.Location = New System.Drawing.Point(200, 308)
        Me.lblSumAddress1.Name = "lblSumAddress1"
        Me.lblSumAddress1.Size = New System.Drawing.Size(93, 20)
        Me.lblSumAddress1.TabIndex = 170
        Me.lblSumAddress1.Text = "Address One"
        '
        'lblSumSurname
        '
        Me.lblSumSurname.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSumSurname.AutoSize = True
        Me.lblSumSurname.BackColor = System.Drawing.Color.Transparent
        Me.lblSumSurname.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.lblSumSurname.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblSumSurname.Location = New System.Drawing.Point(200, 278)
        Me.lblSumSurname.Name = "lblSumSurname"
        Me.lblSumSurname.Size = New System.Drawing.Size(67, 20)
        Me.lblSumSurname.TabIndex = 169
        Me.lblSumSurname.Text = "Surname"
        '
        'lblSumForename
        '
        Me.lblSumForename.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSumForename.AutoSize = True
        Me.lblSumForename.BackColor = System.Drawing.Color.Transparent
        Me.lblSumForename.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.lblSumForename.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblSumForename.Location = New System.Drawing.Point(200, 248)
        Me.lblSumForename.Name = "lblSumForename"
        Me.lblSumForename.Size = New System.Drawing.Size(75, 20)
        Me.lblSumForename.TabIndex = 168
        Me.lblSumForename.Text = "Forename"
        '
        'lblSumTitle
        '
        Me.lblSumTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSumTitle.AutoSize = True
        Me.lblSumTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblSumTitle.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.lblSumTitle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblSumTitle.Location = New System.Drawing.Point(200, 218)
        Me.lblSumTitle.Name = "lblSumTitle"
        Me.lblSumTitle.Size = New System.Drawing.Size(38, 20)
        Me.lblSumTitle.TabIndex = 167
        Me.lblSumTitle.Text = "Title"
        '
        'Label53
        '
        Me.Label53.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label53.AutoSize = True
        Me.Label53.BackColor = System.Drawing.Color.Transparent
        Me.Label53.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Label53.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label53.Location = New System.Drawing.Point(194, 188)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(175, 20)
        Me.Label53.TabIndex = 166
        Me.Label53.Tag = "nostyle"
        Me.Label53.Text = "Primary Contact Details"
        '
        'Label54
        '
        Me.Label54.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label54.AutoSize = True
        Me.Label54.BackColor = System.Drawing.Color.Transparent
        Me.Label54.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Label54.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label54.Location = New System.Drawing.Point(193, 17)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(127, 20)
        Me.Label54.TabIndex = 165
        Me.Label54.Tag = "notstyle"
        Me.Label54.Text = "Company Details"
        '
        'Label55
        '
        Me.Label55.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label55.AutoSize = True
        Me.Label55.BackColor = System.Drawing.Color.Transparent
        Me.Label55.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label55.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label55.Location = New System.Drawing.Point(106, 278)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(67, 20)
        Me.Label55.TabIndex = 164
        Me.Label55.Tag = "controltitle"
        Me.Label55.Text = "Surname"
        '
        'Label56
        '
        Me.Label56.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label56.AutoSize = True
        Me.Label56.BackColor = System.Drawing.Color.Transparent
        Me.Label56.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label56.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label56.Location = New System.Drawing.Point(99, 248)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(75, 20)
        Me.Label56.TabIndex = 163
        Me.Label56.Tag = "controltitle"
        Me.Label56.Text = "Forename"
        '
        'Label57
        '
        Me.Label57.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label57.AutoSize = True
        Me.Label57.BackColor = System.Drawing.Color.Transparent
        Me.Label57.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label57.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label57.Location = New System.Drawing.Point(65, 488)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(108, 20)
        Me.Label57.TabIndex = 162
        Me.Label57.Tag = "controltitle"
        Me.Label57.Text = "Phone Number"
        '
        'Label58
        '
        Me.Label58.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label58.AutoSize = True
        Me.Label58.BackColor = System.Drawing.Color.Transparent
        Me.Label58.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label58.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label58.Location = New System.Drawing.Point(71, 458)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(103, 20)
        Me.Label58.TabIndex = 161
        Me.Label58.Tag = "controltitle"
        Me.Label58.Text = "Email Address"
        '
        'Label59
        '
        Me.Label59.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label59.AutoSize = True
        Me.Label59.BackColor = System.Drawing.Color.Transparent
        Me.Label59.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label59.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label59.Location = New System.Drawing.Point(113, 428)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(60, 20)
        Me.Label59.TabIndex = 160
        Me.Label59.Tag = "controltitle"
        Me.Label59.Text = "Country"
        '
        'Label60
        '
        Me.Label60.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label60.AutoSize = True
        Me.Label60.BackColor = System.Drawing.Color.Transparent
        Me.Label60.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label60.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label60.Location = New System.Drawing.Point(97, 398)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(75, 20)
        Me.Label60.TabIndex = 159
        Me.Label60.Tag = "controltitle"
        Me.Label60.Text = "Post Code"
        '
        'Label61
        '
        Me.Label61.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label61.AutoSize = True
        Me.Label61.BackColor = System.Drawing.Color.Transparent
        Me.Label61.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label61.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label61.Location = New System.Drawing.Point(81, 368)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(91, 20)
        Me.Label61.TabIndex = 158
        Me.Label61.Tag = "controltitle"
        Me.Label61.Text = "Town or City"
        '
        'Label62
        '
        Me.Label62.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label62.AutoSize = True
        Me.Label62.BackColor = System.Drawing.Color.Transparent
        Me.Label62.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label62.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label62.Location = New System.Drawing.Point(69, 308)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(105, 20)
        Me.Label62.TabIndex = 157
        Me.Label62.Tag = "controltitle"
        Me.Label62.Text = "Address Line 1"
        '
        'Label63
        '
        Me.Label63.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label63.AutoSize = True
        Me.Label63.BackColor = System.Drawing.Color.Transparent
        Me.Label63.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label63.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label63.Location = New System.Drawing.Point(68, 338)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(105, 20)
        Me.Label63.TabIndex = 156
        Me.Label63.Tag = "controltitle"
        Me.Label63.Text = "Address Line 2"
        '
        'Label64
        '
        Me.Label64.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label64.AutoSize = True
        Me.Label64.BackColor = System.Drawing.Color.Transparent
        Me.Label64.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label64.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label64.Location = New System.Drawing.Point(132, 218)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(38, 20)
        Me.Label64.TabIndex = 155
        Me.Label64.Tag = "controltitle"
        Me.Label64.Text = "Title"
        '
        'lblSumNumberOfWorkers
        '
        Me.lblSumNumberOfWorkers.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSumNumberOfWorkers.AutoSize = True
        Me.lblSumNumberOfWorkers.BackColor = System.Drawing.Color.Transparent
        Me.lblSumNumberOfWorkers.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.lblSumNumberOfWorkers.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblSumNumberOfWorkers.Location = New System.Drawing.Point(200, 138)
        Me.lblSumNumberOfWorkers.Name = "lblSumNumberOfWorkers"
        Me.lblSumNumberOfWorkers.Size = New System.Drawing.Size(138, 20)
        Me.lblSumNumberOfWorkers.TabIndex = 136
        Me.lblSumNumberOfWorkers.Text = "Number of Workers"
        '
        'Label65
        '
        Me.Label65.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label65.AutoSize = True
        Me.Label65.BackColor = System.Drawing.Color.Transparent
        Me.Label65.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label65.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label65.Location = New System.Drawing.Point(35, 138)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(138, 20)
        Me.Label65.TabIndex = 135
        Me.Label65.Tag = "controltitle"
        Me.Label65.Text = "Number of Workers"
        '
        'Label66
        '
        Me.Label66.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label66.AutoSize = True
        Me.Label66.BackColor = System.Drawing.Color.Transparent
        Me.Label66.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label66.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label66.Location = New System.Drawing.Point(78, 108)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(96, 20)
        Me.Label66.TabIndex = 134
        Me.Label66.Tag = "controltitle"
        Me.Label66.Text = "Staging Date"
        '
        'lblSumStagingDate
        '
        Me.lblSumStagingDate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSumStagingDate.AutoSize = True
        Me.lblSumStagingDate.BackColor = System.Drawing.Color.Transparent
        Me.lblSumStagingDate.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.lblSumStagingDate.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblSumStagingDate.Location = New System.Drawing.Point(200, 108)
        Me.lblSumStagingDate.Name = "lblSumStagingDate"
        Me.lblSumStagingDate.Size = New System.Drawing.Size(96, 20)
        Me.lblSumStagingDate.TabIndex = 133
        Me.lblSumStagingDate.Text = "Staging Date"
        '
        'Label67
        '
        Me.Label67.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label67.AutoSize = True
        Me.Label67.BackColor = System.Drawing.Color.Transparent
        Me.Label67.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label67.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label67.Location = New System.Drawing.Point(61, 78)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(111, 20)
        Me.Label67.TabIndex = 132
        Me.Label67.Tag = "controltitle"
        Me.Label67.Text = "PAYE Reference"
        '
        'lblSumPAYERef
        '
        Me.lblSumPAYERef.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSumPAYERef.AutoSize = True
        Me.lblSumPAYERef.BackColor = System.Drawing.Color.Transparent
        Me.lblSumPAYERef.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.lblSumPAYERef.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblSumPAYERef.Location = New System.Drawing.Point(200, 78)
        Me.lblSumPAYERef.Name = "lblSumPAYERef"
        Me.lblSumPAYERef.Size = New System.Drawing.Size(121, 20)
        Me.lblSumPAYERef.TabIndex = 131
        Me.lblSumPAYERef.Text = "PAYE / Reference"
        '
        'Label69
        '
        Me.Label69.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label69.AutoSize = True
        Me.Label69.BackColor = System.Drawing.Color.Transparent
        Me.Label69.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label69.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label69.Location = New System.Drawing.Point(58, 48)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(116, 20)
        Me.Label69.TabIndex = 130
        Me.Label69.Tag = "controltitle"
        Me.Label69.Text = "Company Name"
        '
        'lblSumCompanyName
        '
        Me.lblSumCompanyName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSumCompanyName.AutoSize = True
        Me.lblSumCompanyName.BackColor = System.Drawing.Color.Transparent
        Me.lblSumCompanyName.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.lblSumCompanyName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblSumCompanyName.Location = New System.Drawing.Point(200, 48)
        Me.lblSumCompanyName.Name = "lblSumCompanyName"
        Me.lblSumCompanyName.Size = New System.Drawing.Size(120, 20)
        Me.lblSumCompanyName.TabIndex = 129
        Me.lblSumCompanyName.Text = "Company Name "
        '
        'Panel13
        '
        Me.Panel13.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Panel13.Location = New System.Drawing.Point(179, 7)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(2, 720)
        Me.Panel13.TabIndex = 128
        '
        'LoadingPanel
        '
        Me.LoadingPanel.BackColor = System.Drawing.Color.White
        Me.LoadingPanel.ErrorFormTitle = Nothing
        Me.LoadingPanel.ErrorList = Nothing
        Me.LoadingPanel.ErrorMessage = Nothing
        Me.LoadingPanel.ErrorPanelVisible = False
        Me.LoadingPanel.Location = New System.Drawing.Point(0, 77)
        Me.LoadingPanel.Message1 = Nothing
        Me.LoadingPanel.Message2 = Nothing
        Me.LoadingPanel.Message3 = Nothing
        Me.LoadingPanel.MessagePanelVisible = False
        Me.LoadingPanel.Name = "LoadingPanel"
        Me.LoadingPanel.Size = New System.Drawing.Size(704, 336)
        Me.LoadingPanel.TabIndex = 182
        '
        'frmNESTNewEmployer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(704, 564)
        Me.Controls.Add(Me.pnlStep1)
        Me.Controls.Add(Me.pnlStep3)
        Me.Controls.Add(Me.pnlStep2)
        Me.Controls.Add(Me.pnlStep4)
        Me.Controls.Add(Me.pnlStep5)
        Me.Controls.Add(Me.LoadingPanel)
        Me.Controls.Add(Me.pnlFooter)
        Me.Controls.Add(Me.pnlStep6)
        Me.Controls.Add(Me.pnlHeader)
        Me.MaximumSize = New System.Drawing.Size(720, 603)
        Me.MinimumSize = New System.Drawing.Size(720, 603)
        Me.Name = "frmNESTNewEmployer"
        Me.Text = "NEST Scheme Setup"
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlHeader.PerformLayout()
        Me.pnlFooter.ResumeLayout(False)
        Me.pnlStep1.ResumeLayout(False)
        Me.pnlStep1.PerformLayout()
        Me.pnlStep3.ResumeLayout(False)
        Me.pnlStep3.PerformLayout()
        Me.pnlStep4.ResumeLayout(False)
        Me.pnlStep4.PerformLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panel4.ResumeLayout(False)
        Me.panel4.PerformLayout()
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        Me.panel3.ResumeLayout(False)
        Me.panel3.PerformLayout()
        Me.panel2.ResumeLayout(False)
        Me.panel2.PerformLayout()
        CType(Me.pictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlStep5.ResumeLayout(False)
        Me.pnlStep5.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.pnlStep2.ResumeLayout(False)
        Me.pnlStep2.PerformLayout()
        Me.pnlCompanyDetails.ResumeLayout(False)
        Me.pnlCompanyDetails.PerformLayout()
        Me.pnlStep6.ResumeLayout(False)
        Me.pnlStep6.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
