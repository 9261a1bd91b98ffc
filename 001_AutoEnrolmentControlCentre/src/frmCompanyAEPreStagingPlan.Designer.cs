namespace AutoEnrolmentControlCentre
{
    partial class frmCompanyAEPreStagingPlan
    {
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows Form Designer generated code

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(frmCompanyAEPreStagingPlan));
            this.pnlHeader = new System.Windows.Forms.Panel();
            this.btnHelp = new System.Windows.Forms.Button();
            this.lblTitle = new System.Windows.Forms.Label();
            this.pnlFooter = new System.Windows.Forms.Panel();
            this.panel2 = new System.Windows.Forms.Panel();
            this.btnClose = new System.Windows.Forms.Button();
            this.btnSaveChanges = new System.Windows.Forms.Button();
            this.H2 = new System.Windows.Forms.Label();
            this.panel1 = new System.Windows.Forms.Panel();
            this.pnlStagingDate = new System.Windows.Forms.Panel();
            this.imgStagingDate = new System.Windows.Forms.PictureBox();
            this.dtpStagingDate = new System.Windows.Forms.DateTimePicker();
            this.label5 = new System.Windows.Forms.Label();
            this.btnFindOutStagingDate = new System.Windows.Forms.Button();
            this.pnlContainer = new System.Windows.Forms.Panel();
            this.label46 = new System.Windows.Forms.Label();
            this.label45 = new System.Windows.Forms.Label();
            this.label44 = new System.Windows.Forms.Label();
            this.panel7 = new System.Windows.Forms.Panel();
            this.pictureBox8 = new System.Windows.Forms.PictureBox();
            this.label36 = new System.Windows.Forms.Label();
            this.panel3 = new System.Windows.Forms.Panel();
            this.pictureBox2 = new System.Windows.Forms.PictureBox();
            this.pnlQualifyingEarningsConfiguration = new System.Windows.Forms.Panel();
            this.lnkSetUpQualifyingEarnings = new System.Windows.Forms.LinkLabel();
            this.label39 = new System.Windows.Forms.Label();
            this.imgQualifyingEarningsConfigured = new System.Windows.Forms.PictureBox();
            this.label42 = new System.Windows.Forms.Label();
            this.label43 = new System.Windows.Forms.Label();
            this.pnlCompanyAESettings = new System.Windows.Forms.Panel();
            this.btnSetUpAeNow1 = new System.Windows.Forms.Button();
            this.lnkCompanyAESettings = new System.Windows.Forms.LinkLabel();
            this.label38 = new System.Windows.Forms.Label();
            this.imgCompanyAESettings = new System.Windows.Forms.PictureBox();
            this.label40 = new System.Windows.Forms.Label();
            this.label41 = new System.Windows.Forms.Label();
            this.imgAnimation = new System.Windows.Forms.PictureBox();
            this.lblProgressReport = new System.Windows.Forms.Label();
            this.lblFirstElement = new System.Windows.Forms.Label();
            this.pictureBox5 = new System.Windows.Forms.PictureBox();
            this.label34 = new System.Windows.Forms.Label();
            this.pnlDeclarationOfCompliance = new System.Windows.Forms.Panel();
            this.imgDeclarationOfCompliance = new System.Windows.Forms.PictureBox();
            this.btnSubmitDeclarationOfCompliance = new System.Windows.Forms.Button();
            this.label32 = new System.Windows.Forms.Label();
            this.lblDoCDeadline = new System.Windows.Forms.Label();
            this.pnlPensionSchemeSelection = new System.Windows.Forms.Panel();
            this.btnSetUpAeNow2 = new System.Windows.Forms.Button();
            this.hlSettingUpAeScheme = new System.Windows.Forms.LinkLabel();
            this.imgPensionSchemeSelection = new System.Windows.Forms.PictureBox();
            this.label29 = new System.Windows.Forms.Label();
            this.label30 = new System.Windows.Forms.Label();
            this.btnEmailAEInformationToEmployees = new System.Windows.Forms.Button();
            this.label31 = new System.Windows.Forms.Label();
            this.btnEmailInformationToCompany = new System.Windows.Forms.Button();
            this.label28 = new System.Windows.Forms.Label();
            this.pnlEmployeeRecords = new System.Windows.Forms.Panel();
            this.label11 = new System.Windows.Forms.Label();
            this.imgEmployeeRecords = new System.Windows.Forms.PictureBox();
            this.label25 = new System.Windows.Forms.Label();
            this.label26 = new System.Windows.Forms.Label();
            this.label27 = new System.Windows.Forms.Label();
            this.pnlEmployerCost = new System.Windows.Forms.Panel();
            this.label50 = new System.Windows.Forms.Label();
            this.imgEmployerCost = new System.Windows.Forms.PictureBox();
            this.label24 = new System.Windows.Forms.Label();
            this.btnViewPensionPlaypenCostAnalysis = new System.Windows.Forms.Button();
            this.label22 = new System.Windows.Forms.Label();
            this.btnSubmitToPensionPlaypenForCostAnalysis = new System.Windows.Forms.Button();
            this.label23 = new System.Windows.Forms.Label();
            this.panel14 = new System.Windows.Forms.Panel();
            this.pictureBox4 = new System.Windows.Forms.PictureBox();
            this.label21 = new System.Windows.Forms.Label();
            this.label20 = new System.Windows.Forms.Label();
            this.label19 = new System.Windows.Forms.Label();
            this.pnlEmployerActionPlan = new System.Windows.Forms.Panel();
            this.hlEmailSales = new System.Windows.Forms.LinkLabel();
            this.label49 = new System.Windows.Forms.Label();
            this.label48 = new System.Windows.Forms.Label();
            this.label47 = new System.Windows.Forms.Label();
            this.imgEmployerActionPlan = new System.Windows.Forms.PictureBox();
            this.label18 = new System.Windows.Forms.Label();
            this.label17 = new System.Windows.Forms.Label();
            this.label16 = new System.Windows.Forms.Label();
            this.label14 = new System.Windows.Forms.Label();
            this.btnCreateEmployerActionPlan = new System.Windows.Forms.Button();
            this.label15 = new System.Windows.Forms.Label();
            this.label13 = new System.Windows.Forms.Label();
            this.panel10 = new System.Windows.Forms.Panel();
            this.pictureBox3 = new System.Windows.Forms.PictureBox();
            this.label12 = new System.Windows.Forms.Label();
            this.panel9 = new System.Windows.Forms.Panel();
            this.pictureBox1 = new System.Windows.Forms.PictureBox();
            this.pnlEmployeeAssessment = new System.Windows.Forms.Panel();
            this.imgEmployeeAssessment = new System.Windows.Forms.PictureBox();
            this.label8 = new System.Windows.Forms.Label();
            this.btnPreStagingAssessment = new System.Windows.Forms.Button();
            this.label9 = new System.Windows.Forms.Label();
            this.pnlCompanyContact = new System.Windows.Forms.Panel();
            this.hlViewAllCompanyContacts = new System.Windows.Forms.LinkLabel();
            this.btnAddAEContact = new System.Windows.Forms.Button();
            this.imgCompanyContact = new System.Windows.Forms.PictureBox();
            this.label10 = new System.Windows.Forms.Label();
            this.btnAddPrimaryContact = new System.Windows.Forms.Button();
            this.label7 = new System.Windows.Forms.Label();
            this.panel5 = new System.Windows.Forms.Panel();
            this.label6 = new System.Windows.Forms.Label();
            this.label4 = new System.Windows.Forms.Label();
            this.label3 = new System.Windows.Forms.Label();
            this.label1 = new System.Windows.Forms.Label();
            this.pnlNotification = new System.Windows.Forms.Panel();
            this.lnkNotificationClose = new System.Windows.Forms.LinkLabel();
            this.lnkNotificationDetails = new System.Windows.Forms.LinkLabel();
            this.lblNotificationDescription = new System.Windows.Forms.Label();
            this.lblActivity = new System.Windows.Forms.Label();
            this.lblSubmissionComplete = new System.Windows.Forms.Label();
            this.pnlPensionSync1 = new System.Windows.Forms.Panel();
            this.lblPensionSyncTitle = new System.Windows.Forms.Label();
            this.btnSubmitToPensionPlayPen = new System.Windows.Forms.Button();
            this.label35 = new System.Windows.Forms.Label();
            this.pnlPensionSync2 = new System.Windows.Forms.Panel();
            this.label37 = new System.Windows.Forms.Label();
            this.btnViewPensionPlaypenResults = new System.Windows.Forms.Button();
            this.lblPensionPlayPenDate = new System.Windows.Forms.Label();
            this.lblPensionPlaypenSubmission = new System.Windows.Forms.Label();
            this.pnlHeader.SuspendLayout();
            this.pnlFooter.SuspendLayout();
            this.pnlStagingDate.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.imgStagingDate)).BeginInit();
            this.pnlContainer.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox8)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox2)).BeginInit();
            this.pnlQualifyingEarningsConfiguration.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.imgQualifyingEarningsConfigured)).BeginInit();
            this.pnlCompanyAESettings.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.imgCompanyAESettings)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.imgAnimation)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox5)).BeginInit();
            this.pnlDeclarationOfCompliance.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.imgDeclarationOfCompliance)).BeginInit();
            this.pnlPensionSchemeSelection.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.imgPensionSchemeSelection)).BeginInit();
            this.pnlEmployeeRecords.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.imgEmployeeRecords)).BeginInit();
            this.pnlEmployerCost.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.imgEmployerCost)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox4)).BeginInit();
            this.pnlEmployerActionPlan.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.imgEmployerActionPlan)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox3)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox1)).BeginInit();
            this.pnlEmployeeAssessment.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.imgEmployeeAssessment)).BeginInit();
            this.pnlCompanyContact.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.imgCompanyContact)).BeginInit();
            this.pnlNotification.SuspendLayout();
            this.pnlPensionSync1.SuspendLayout();
            this.pnlPensionSync2.SuspendLayout();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.BackColor = System.Drawing.Color.FromArgb(132, 45, 145);
            this.pnlHeader.Controls.Add(this.btnHelp);
            this.pnlHeader.Controls.Add(this.lblTitle);
            this.pnlHeader.Dock = System.Windows.Forms.DockStyle.Top;
            this.pnlHeader.Location = new System.Drawing.Point(0, 0);
            this.pnlHeader.Name = "pnlHeader";
            this.pnlHeader.Size = new System.Drawing.Size(1108, 64);
            this.pnlHeader.TabIndex = 4;
            // 
            // btnHelp
            // 
            this.btnHelp.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
            this.btnHelp.Cursor = System.Windows.Forms.Cursors.Hand;
            this.btnHelp.FlatAppearance.BorderSize = 0;
            this.btnHelp.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(132, 45, 145);
            this.btnHelp.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(132, 45, 145);
            this.btnHelp.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.btnHelp.ForeColor = System.Drawing.Color.FromArgb(132, 45, 145);
            this.btnHelp.Image = global::AutoEnrolmentControlCentre.Properties.Resources.question_mark;
            this.btnHelp.Location = new System.Drawing.Point(1046, 7);
            this.btnHelp.Name = "btnHelp";
            this.btnHelp.Size = new System.Drawing.Size(50, 50);
            this.btnHelp.TabIndex = 94;
            this.btnHelp.UseVisualStyleBackColor = true;
            this.btnHelp.Click += new System.EventHandler(this.btnHelp_Click);
            // 
            // lblTitle
            // 
            this.lblTitle.AutoSize = true;
            this.lblTitle.BackColor = System.Drawing.Color.Transparent;
            this.lblTitle.Font = new System.Drawing.Font("Segoe UI", 14F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblTitle.ForeColor = System.Drawing.Color.White;
            this.lblTitle.Location = new System.Drawing.Point(21, 15);
            this.lblTitle.Name = "lblTitle";
            this.lblTitle.Size = new System.Drawing.Size(156, 25);
            this.lblTitle.TabIndex = 5;
            this.lblTitle.Tag = "HeaderTitle";
            this.lblTitle.Text = "Staging Checklist";
            // 
            // pnlFooter
            // 
            this.pnlFooter.BackColor = System.Drawing.Color.WhiteSmoke;
            this.pnlFooter.Controls.Add(this.panel2);
            this.pnlFooter.Controls.Add(this.btnClose);
            this.pnlFooter.Controls.Add(this.btnSaveChanges);
            this.pnlFooter.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.pnlFooter.Location = new System.Drawing.Point(0, 628);
            this.pnlFooter.Name = "pnlFooter";
            this.pnlFooter.Size = new System.Drawing.Size(1108, 80);
            this.pnlFooter.TabIndex = 28;
            // 
            // panel2
            // 
            this.panel2.Anchor = System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            this.panel2.BackColor = System.Drawing.Color.LightGray;
            this.panel2.Location = new System.Drawing.Point(-72, 1);
            this.panel2.Name = "panel2";
            this.panel2.Size = new System.Drawing.Size(1253, 1);
            this.panel2.TabIndex = 88;
            // 
            // btnClose
            // 
            this.btnClose.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
            this.btnClose.BackColor = System.Drawing.Color.FromArgb(243, 159, 0);
            this.btnClose.Cursor = System.Windows.Forms.Cursors.Hand;
            this.btnClose.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(132, 45, 145);
            this.btnClose.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(132, 45, 145);
            this.btnClose.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(132, 45, 145);
            this.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.btnClose.Font = new System.Drawing.Font("Segoe UI", 12F);
            this.btnClose.ForeColor = System.Drawing.Color.White;
            this.btnClose.Location = new System.Drawing.Point(926, 18);
            this.btnClose.Name = "btnClose";
            this.btnClose.Size = new System.Drawing.Size(158, 42);
            this.btnClose.TabIndex = 7;
            this.btnClose.Tag = "CancelAction";
            this.btnClose.Text = "Close";
            this.btnClose.UseVisualStyleBackColor = false;
            this.btnClose.Click += new System.EventHandler(this.btnClose_Click);
            // 
            // btnSaveChanges
            // 
            this.btnSaveChanges.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
            this.btnSaveChanges.BackColor = System.Drawing.Color.FromArgb(68, 142, 239);
            this.btnSaveChanges.Cursor = System.Windows.Forms.Cursors.Hand;
            this.btnSaveChanges.FlatAppearance.BorderSize = 0;
            this.btnSaveChanges.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.btnSaveChanges.Font = new System.Drawing.Font("Segoe UI", 12F);
            this.btnSaveChanges.ForeColor = System.Drawing.Color.White;
            this.btnSaveChanges.Location = new System.Drawing.Point(762, 18);
            this.btnSaveChanges.Name = "btnSaveChanges";
            this.btnSaveChanges.Size = new System.Drawing.Size(158, 42);
            this.btnSaveChanges.TabIndex = 5;
            this.btnSaveChanges.Tag = "MainAction";
            this.btnSaveChanges.Text = "Save Changes";
            this.btnSaveChanges.UseVisualStyleBackColor = false;
            this.btnSaveChanges.Click += new System.EventHandler(this.btnSaveChanges_Click);
            // 
            // H2
            // 
            this.H2.AutoSize = true;
            this.H2.BackColor = System.Drawing.Color.Transparent;
            this.H2.Font = new System.Drawing.Font("Segoe UI", 13F);
            this.H2.ForeColor = System.Drawing.Color.FromArgb(64, 64, 64);
            this.H2.Location = new System.Drawing.Point(20, 19);
            this.H2.Name = "H2";
            this.H2.Size = new System.Drawing.Size(115, 25);
            this.H2.TabIndex = 30;
            this.H2.Tag = "H2";
            this.H2.Text = "Staging Date";
            // 
            // panel1
            // 
            this.panel1.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left;
            this.panel1.BackColor = System.Drawing.Color.FromArgb(238, 238, 238);
            this.panel1.Location = new System.Drawing.Point(129, 3);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(2, 65535);
            this.panel1.TabIndex = 29;
            // 
            // pnlStagingDate
            // 
            this.pnlStagingDate.BackColor = System.Drawing.Color.White;
            this.pnlStagingDate.Controls.Add(this.imgStagingDate);
            this.pnlStagingDate.Controls.Add(this.dtpStagingDate);
            this.pnlStagingDate.Controls.Add(this.label5);
            this.pnlStagingDate.Controls.Add(this.btnFindOutStagingDate);
            this.pnlStagingDate.Controls.Add(this.H2);
            this.pnlStagingDate.Location = new System.Drawing.Point(156, 60);
            this.pnlStagingDate.Name = "pnlStagingDate";
            this.pnlStagingDate.Size = new System.Drawing.Size(796, 189);
            this.pnlStagingDate.TabIndex = 32;
            // 
            // imgStagingDate
            // 
            this.imgStagingDate.Cursor = System.Windows.Forms.Cursors.Hand;
            this.imgStagingDate.Image = global::AutoEnrolmentControlCentre.Properties.Resources.success_tick_large_grey;
            this.imgStagingDate.Location = new System.Drawing.Point(677, 40);
            this.imgStagingDate.Name = "imgStagingDate";
            this.imgStagingDate.Size = new System.Drawing.Size(101, 102);
            this.imgStagingDate.TabIndex = 36;
            this.imgStagingDate.TabStop = false;
            this.imgStagingDate.Click += new System.EventHandler(this.imgStagingDate_Click);
            // 
            // dtpStagingDate
            // 
            this.dtpStagingDate.CalendarForeColor = System.Drawing.Color.FromArgb(238, 238, 238);
            this.dtpStagingDate.Font = new System.Drawing.Font("Segoe UI", 11F);
            this.dtpStagingDate.Format = System.Windows.Forms.DateTimePickerFormat.Short;
            this.dtpStagingDate.Location = new System.Drawing.Point(49, 132);
            this.dtpStagingDate.Name = "dtpStagingDate";
            this.dtpStagingDate.Size = new System.Drawing.Size(151, 27);
            this.dtpStagingDate.TabIndex = 35;
            this.dtpStagingDate.ValueChanged += new System.EventHandler(this.dtpStagingDate_ValueChanged);
            // 
            // label5
            // 
            this.label5.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            this.label5.BackColor = System.Drawing.Color.Transparent;
            this.label5.Font = new System.Drawing.Font("Segoe UI", 10F);
            this.label5.ForeColor = System.Drawing.Color.FromArgb(64, 64, 64);
            this.label5.Location = new System.Drawing.Point(24, 53);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(603, 60);
            this.label5.TabIndex = 18;
            this.label5.Text = resources.GetString("label5.Text");
            // 
            // btnFindOutStagingDate
            // 
            this.btnFindOutStagingDate.BackColor = System.Drawing.Color.FromArgb(68, 142, 239);
            this.btnFindOutStagingDate.Cursor = System.Windows.Forms.Cursors.Hand;
            this.btnFindOutStagingDate.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(68, 142, 239);
            this.btnFindOutStagingDate.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(68, 142, 239);
            this.btnFindOutStagingDate.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(68, 142, 239);
            this.btnFindOutStagingDate.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.btnFindOutStagingDate.Font = new System.Drawing.Font("Segoe UI", 12F);
            this.btnFindOutStagingDate.ForeColor = System.Drawing.Color.White;
            this.btnFindOutStagingDate.Location = new System.Drawing.Point(224, 125);
            this.btnFindOutStagingDate.Name = "btnFindOutStagingDate";
            this.btnFindOutStagingDate.Size = new System.Drawing.Size(276, 42);
            this.btnFindOutStagingDate.TabIndex = 4;
            this.btnFindOutStagingDate.Tag = "SubAction";
            this.btnFindOutStagingDate.Text = "Retrieve Staging Date from TPR";
            this.btnFindOutStagingDate.UseVisualStyleBackColor = false;
            this.btnFindOutStagingDate.Click += new System.EventHandler(this.btnFindOutStagingDate_Click);
            // 
            // pnlContainer
            // 
            this.pnlContainer.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            this.pnlContainer.AutoScroll = true;
            this.pnlContainer.Controls.Add(this.label46);
            this.pnlContainer.Controls.Add(this.label45);
            this.pnlContainer.Controls.Add(this.label44);
            this.pnlContainer.Controls.Add(this.panel7);
            this.pnlContainer.Controls.Add(this.pictureBox8);
            this.pnlContainer.Controls.Add(this.label36);
            this.pnlContainer.Controls.Add(this.panel3);
            this.pnlContainer.Controls.Add(this.pictureBox2);
            this.pnlContainer.Controls.Add(this.pnlQualifyingEarningsConfiguration);
            this.pnlContainer.Controls.Add(this.pnlCompanyAESettings);
            this.pnlContainer.Controls.Add(this.imgAnimation);
            this.pnlContainer.Controls.Add(this.lblProgressReport);
            this.pnlContainer.Controls.Add(this.lblFirstElement);
            this.pnlContainer.Controls.Add(this.pictureBox5);
            this.pnlContainer.Controls.Add(this.label34);
            this.pnlContainer.Controls.Add(this.pnlDeclarationOfCompliance);
            this.pnlContainer.Controls.Add(this.pnlPensionSchemeSelection);
            this.pnlContainer.Controls.Add(this.label28);
            this.pnlContainer.Controls.Add(this.pnlEmployeeRecords);
            this.pnlContainer.Controls.Add(this.pnlEmployerCost);
            this.pnlContainer.Controls.Add(this.panel14);
            this.pnlContainer.Controls.Add(this.pictureBox4);
            this.pnlContainer.Controls.Add(this.label21);
            this.pnlContainer.Controls.Add(this.label20);
            this.pnlContainer.Controls.Add(this.label19);
            this.pnlContainer.Controls.Add(this.pnlEmployerActionPlan);
            this.pnlContainer.Controls.Add(this.label13);
            this.pnlContainer.Controls.Add(this.panel10);
            this.pnlContainer.Controls.Add(this.pictureBox3);
            this.pnlContainer.Controls.Add(this.label12);
            this.pnlContainer.Controls.Add(this.panel9);
            this.pnlContainer.Controls.Add(this.pictureBox1);
            this.pnlContainer.Controls.Add(this.pnlEmployeeAssessment);
            this.pnlContainer.Controls.Add(this.pnlCompanyContact);
            this.pnlContainer.Controls.Add(this.panel5);
            this.pnlContainer.Controls.Add(this.label6);
            this.pnlContainer.Controls.Add(this.label4);
            this.pnlContainer.Controls.Add(this.label3);
            this.pnlContainer.Controls.Add(this.label1);
            this.pnlContainer.Controls.Add(this.pnlStagingDate);
            this.pnlContainer.Controls.Add(this.panel1);
            this.pnlContainer.Controls.Add(this.pnlNotification);
            this.pnlContainer.Controls.Add(this.lblActivity);
            this.pnlContainer.Controls.Add(this.lblSubmissionComplete);
            this.pnlContainer.Controls.Add(this.pnlPensionSync1);
            this.pnlContainer.Controls.Add(this.pnlPensionSync2);
            this.pnlContainer.Font = new System.Drawing.Font("Segoe UI", 8.25F);
            this.pnlContainer.Location = new System.Drawing.Point(0, 63);
            this.pnlContainer.Name = "pnlContainer";
            this.pnlContainer.Size = new System.Drawing.Size(1108, 564);
            this.pnlContainer.TabIndex = 33;
            // 
            // label46
            // 
            this.label46.BackColor = System.Drawing.Color.Transparent;
            this.label46.Font = new System.Drawing.Font("Segoe UI", 20F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label46.ForeColor = System.Drawing.Color.White;
            this.label46.Image = global::AutoEnrolmentControlCentre.Properties.Resources.Circle_Purple_Small;
            this.label46.Location = new System.Drawing.Point(73, 2812);
            this.label46.Name = "label46";
            this.label46.Size = new System.Drawing.Size(50, 51);
            this.label46.TabIndex = 84;
            this.label46.Tag = "nostyle";
            this.label46.Text = "10";
            this.label46.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // label45
            // 
            this.label45.BackColor = System.Drawing.Color.Transparent;
            this.label45.Font = new System.Drawing.Font("Segoe UI", 20F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label45.ForeColor = System.Drawing.Color.White;
            this.label45.Image = global::AutoEnrolmentControlCentre.Properties.Resources.Circle_Purple_Small;
            this.label45.Location = new System.Drawing.Point(73, 2467);
            this.label45.Name = "label45";
            this.label45.Size = new System.Drawing.Size(50, 51);
            this.label45.TabIndex = 83;
            this.label45.Tag = "nostyle";
            this.label45.Text = "9";
            this.label45.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // label44
            // 
            this.label44.AutoSize = true;
            this.label44.BackColor = System.Drawing.Color.Transparent;
            this.label44.Font = new System.Drawing.Font("Segoe UI", 16F);
            this.label44.ForeColor = System.Drawing.Color.FromArgb(170, 170, 170);
            this.label44.Location = new System.Drawing.Point(175, 2690);
            this.label44.Name = "label44";
            this.label44.Size = new System.Drawing.Size(568, 30);
            this.label44.TabIndex = 81;
            this.label44.Tag = "nostyle";
            this.label44.Text = "Must be completed no later than 5 months after staging...";
            // 
            // panel7
            // 
            this.panel7.BackColor = System.Drawing.Color.FromArgb(238, 238, 238);
            this.panel7.Location = new System.Drawing.Point(129, 2706);
            this.panel7.Name = "panel7";
            this.panel7.Size = new System.Drawing.Size(40, 2);
            this.panel7.TabIndex = 82;
            // 
            // pictureBox8
            // 
            this.pictureBox8.Image = global::AutoEnrolmentControlCentre.Properties.Resources.Circle_Grey_Teenie;
            this.pictureBox8.Location = new System.Drawing.Point(120, 2696);
            this.pictureBox8.Name = "pictureBox8";
            this.pictureBox8.Size = new System.Drawing.Size(20, 20);
            this.pictureBox8.TabIndex = 80;
            this.pictureBox8.TabStop = false;
            // 
            // label36
            // 
            this.label36.AutoSize = true;
            this.label36.BackColor = System.Drawing.Color.Transparent;
            this.label36.Font = new System.Drawing.Font("Segoe UI", 16F);
            this.label36.ForeColor = System.Drawing.Color.FromArgb(170, 170, 170);
            this.label36.Location = new System.Drawing.Point(175, 2232);
            this.label36.Name = "label36";
            this.label36.Size = new System.Drawing.Size(176, 30);
            this.label36.TabIndex = 78;
            this.label36.Tag = "nostyle";
            this.label36.Text = "3 months to go...";
            // 
            // panel3
            // 
            this.panel3.BackColor = System.Drawing.Color.FromArgb(238, 238, 238);
            this.panel3.Location = new System.Drawing.Point(129, 2248);
            this.panel3.Name = "panel3";
            this.panel3.Size = new System.Drawing.Size(40, 2);
            this.panel3.TabIndex = 79;
            // 
            // pictureBox2
            // 
            this.pictureBox2.Image = global::AutoEnrolmentControlCentre.Properties.Resources.Circle_Grey_Teenie;
            this.pictureBox2.Location = new System.Drawing.Point(120, 2238);
            this.pictureBox2.Name = "pictureBox2";
            this.pictureBox2.Size = new System.Drawing.Size(20, 20);
            this.pictureBox2.TabIndex = 77;
            this.pictureBox2.TabStop = false;
            // 
            // pnlQualifyingEarningsConfiguration
            // 
            this.pnlQualifyingEarningsConfiguration.Controls.Add(this.lnkSetUpQualifyingEarnings);
            this.pnlQualifyingEarningsConfiguration.Controls.Add(this.label39);
            this.pnlQualifyingEarningsConfiguration.Controls.Add(this.imgQualifyingEarningsConfigured);
            this.pnlQualifyingEarningsConfiguration.Controls.Add(this.label42);
            this.pnlQualifyingEarningsConfiguration.Controls.Add(this.label43);
            this.pnlQualifyingEarningsConfiguration.Location = new System.Drawing.Point(156, 2467);
            this.pnlQualifyingEarningsConfiguration.Name = "pnlQualifyingEarningsConfiguration";
            this.pnlQualifyingEarningsConfiguration.Size = new System.Drawing.Size(796, 198);
            this.pnlQualifyingEarningsConfiguration.TabIndex = 76;
            // 
            // lnkSetUpQualifyingEarnings
            // 
            this.lnkSetUpQualifyingEarnings.AutoSize = true;
            this.lnkSetUpQualifyingEarnings.Font = new System.Drawing.Font("Segoe UI", 10F);
            this.lnkSetUpQualifyingEarnings.Location = new System.Drawing.Point(28, 153);
            this.lnkSetUpQualifyingEarnings.Name = "lnkSetUpQualifyingEarnings";
            this.lnkSetUpQualifyingEarnings.Size = new System.Drawing.Size(360, 19);
            this.lnkSetUpQualifyingEarnings.TabIndex = 44;
            this.lnkSetUpQualifyingEarnings.TabStop = true;
            this.lnkSetUpQualifyingEarnings.Text = "View 'How to' guide on configuring payments in Talmevik >>";
            this.lnkSetUpQualifyingEarnings.LinkClicked += new System.Windows.Forms.LinkLabelLinkClickedEventHandler(this.lnkSetUpQualifyingEarnings_LinkClicked);
            // 
            // label39
            // 
            this.label39.AutoSize = true;
            this.label39.BackColor = System.Drawing.Color.Transparent;
            this.label39.Font = new System.Drawing.Font("Segoe UI", 13F);
            this.label39.ForeColor = System.Drawing.Color.FromArgb(64, 64, 64);
            this.label39.Location = new System.Drawing.Point(23, 19);
            this.label39.Name = "label39";
            this.label39.Size = new System.Drawing.Size(468, 25);
            this.label39.TabIndex = 43;
            this.label39.Tag = "H2";
            this.label39.Text = "Ensure that Payments are Flagged as 'Qualifying Earnings'";
            // 
            // imgQualifyingEarningsConfigured
            // 
            this.imgQualifyingEarningsConfigured.Cursor = System.Windows.Forms.Cursors.Hand;
            this.imgQualifyingEarningsConfigured.Image = global::AutoEnrolmentControlCentre.Properties.Resources.success_tick_large_grey;
            this.imgQualifyingEarningsConfigured.Location = new System.Drawing.Point(677, 43);
            this.imgQualifyingEarningsConfigured.Name = "imgQualifyingEarningsConfigured";
            this.imgQualifyingEarningsConfigured.Size = new System.Drawing.Size(101, 102);
            this.imgQualifyingEarningsConfigured.TabIndex = 42;
            this.imgQualifyingEarningsConfigured.TabStop = false;
            this.imgQualifyingEarningsConfigured.Click += new System.EventHandler(this.imgQualifyingEarningsConfigured_Click);
            // 
            // label42
            // 
            this.label42.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            this.label42.BackColor = System.Drawing.Color.Transparent;
            this.label42.Font = new System.Drawing.Font("Segoe UI", 10F);
            this.label42.ForeColor = System.Drawing.Color.FromArgb(64, 64, 64);
            this.label42.Location = new System.Drawing.Point(24, 56);
            this.label42.Name = "label42";
            this.label42.Size = new System.Drawing.Size(603, 81);
            this.label42.TabIndex = 18;
            this.label42.Text = resources.GetString("label42.Text");
            // 
            // label43
            // 
            this.label43.AutoSize = true;
            this.label43.BackColor = System.Drawing.Color.Transparent;
            this.label43.Font = new System.Drawing.Font("Segoe UI", 13F);
            this.label43.ForeColor = System.Drawing.Color.FromArgb(64, 64, 64);
            this.label43.Location = new System.Drawing.Point(20, -2015);
            this.label43.Name = "label43";
            this.label43.Size = new System.Drawing.Size(337, 25);
            this.label43.TabIndex = 37;
            this.label43.Tag = "H2";
            this.label43.Text = "Check Employer's Records and Processes";
            // 
            // pnlCompanyAESettings
            // 
            this.pnlCompanyAESettings.Controls.Add(this.btnSetUpAeNow1);
            this.pnlCompanyAESettings.Controls.Add(this.lnkCompanyAESettings);
            this.pnlCompanyAESettings.Controls.Add(this.label38);
            this.pnlCompanyAESettings.Controls.Add(this.imgCompanyAESettings);
            this.pnlCompanyAESettings.Controls.Add(this.label40);
            this.pnlCompanyAESettings.Controls.Add(this.label41);
            this.pnlCompanyAESettings.Location = new System.Drawing.Point(156, 2282);
            this.pnlCompanyAESettings.Name = "pnlCompanyAESettings";
            this.pnlCompanyAESettings.Size = new System.Drawing.Size(796, 179);
            this.pnlCompanyAESettings.TabIndex = 75;
            // 
            // btnSetUpAeNow1
            // 
            this.btnSetUpAeNow1.BackColor = System.Drawing.Color.FromArgb(68, 142, 239);
            this.btnSetUpAeNow1.Cursor = System.Windows.Forms.Cursors.Hand;
            this.btnSetUpAeNow1.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(68, 142, 239);
            this.btnSetUpAeNow1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(68, 142, 239);
            this.btnSetUpAeNow1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(68, 142, 239);
            this.btnSetUpAeNow1.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.btnSetUpAeNow1.Font = new System.Drawing.Font("Segoe UI", 12F);
            this.btnSetUpAeNow1.ForeColor = System.Drawing.Color.White;
            this.btnSetUpAeNow1.Location = new System.Drawing.Point(28, 120);
            this.btnSetUpAeNow1.Name = "btnSetUpAeNow1";
            this.btnSetUpAeNow1.Size = new System.Drawing.Size(268, 42);
            this.btnSetUpAeNow1.TabIndex = 45;
            this.btnSetUpAeNow1.Tag = "SubAction";
            this.btnSetUpAeNow1.Text = "Set up Auto Enrolment now!";
            this.btnSetUpAeNow1.UseVisualStyleBackColor = false;
            this.btnSetUpAeNow1.Click += new System.EventHandler(this.btnSetUpAeNow1_Click);
            // 
            // lnkCompanyAESettings
            // 
            this.lnkCompanyAESettings.AutoSize = true;
            this.lnkCompanyAESettings.Font = new System.Drawing.Font("Segoe UI", 10F);
            this.lnkCompanyAESettings.Location = new System.Drawing.Point(28, 134);
            this.lnkCompanyAESettings.Name = "lnkCompanyAESettings";
            this.lnkCompanyAESettings.Size = new System.Drawing.Size(315, 19);
            this.lnkCompanyAESettings.TabIndex = 44;
            this.lnkCompanyAESettings.TabStop = true;
            this.lnkCompanyAESettings.Text = "View 'How to' guide on setting this up in Talmevik >>";
            this.lnkCompanyAESettings.Visible = false;
            this.lnkCompanyAESettings.LinkClicked += new System.Windows.Forms.LinkLabelLinkClickedEventHandler(this.lnkCompanyAESettings_LinkClicked);
            // 
            // label38
            // 
            this.label38.AutoSize = true;
            this.label38.BackColor = System.Drawing.Color.Transparent;
            this.label38.Font = new System.Drawing.Font("Segoe UI", 13F);
            this.label38.ForeColor = System.Drawing.Color.FromArgb(64, 64, 64);
            this.label38.Location = new System.Drawing.Point(23, 19);
            this.label38.Name = "label38";
            this.label38.Size = new System.Drawing.Size(358, 25);
            this.label38.TabIndex = 43;
            this.label38.Tag = "H2";
            this.label38.Text = "Prepare Company Auto Enrolment Settings ";
            // 
            // imgCompanyAESettings
            // 
            this.imgCompanyAESettings.Cursor = System.Windows.Forms.Cursors.Hand;
            this.imgCompanyAESettings.Image = global::AutoEnrolmentControlCentre.Properties.Resources.success_tick_large_grey;
            this.imgCompanyAESettings.Location = new System.Drawing.Point(677, 35);
            this.imgCompanyAESettings.Name = "imgCompanyAESettings";
            this.imgCompanyAESettings.Size = new System.Drawing.Size(101, 102);
            this.imgCompanyAESettings.TabIndex = 42;
            this.imgCompanyAESettings.TabStop = false;
            this.imgCompanyAESettings.Click += new System.EventHandler(this.imgCompanyAESettings_Click);
            // 
            // label40
            // 
            this.label40.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            this.label40.BackColor = System.Drawing.Color.Transparent;
            this.label40.Font = new System.Drawing.Font("Segoe UI", 10F);
            this.label40.ForeColor = System.Drawing.Color.FromArgb(64, 64, 64);
            this.label40.Location = new System.Drawing.Point(24, 56);
            this.label40.Name = "label40";
            this.label40.Size = new System.Drawing.Size(603, 74);
            this.label40.TabIndex = 18;
            this.label40.Text = resources.GetString("label40.Text");
            // 
            // label41
            // 
            this.label41.AutoSize = true;
            this.label41.BackColor = System.Drawing.Color.Transparent;
            this.label41.Font = new System.Drawing.Font("Segoe UI", 13F);
            this.label41.ForeColor = System.Drawing.Color.FromArgb(64, 64, 64);
            this.label41.Location = new System.Drawing.Point(20, -2015);
            this.label41.Name = "label41";
            this.label41.Size = new System.Drawing.Size(337, 25);
            this.label41.TabIndex = 37;
            this.label41.Tag = "H2";
            this.label41.Text = "Check Employer's Records and Processes";
            // 
            // imgAnimation
            // 
            this.imgAnimation.Image = global::AutoEnrolmentControlCentre.Properties.Resources.AnimatedLoadingPurple_50x50;
            this.imgAnimation.Location = new System.Drawing.Point(213, 2081);
            this.imgAnimation.Name = "imgAnimation";
            this.imgAnimation.Size = new System.Drawing.Size(56, 54);
            this.imgAnimation.TabIndex = 66;
            this.imgAnimation.TabStop = false;
            this.imgAnimation.Visible = false;
            // 
            // lblProgressReport
            // 
            this.lblProgressReport.Location = new System.Drawing.Point(153, 2185);
            this.lblProgressReport.Name = "lblProgressReport";
            this.lblProgressReport.Size = new System.Drawing.Size(175, 23);
            this.lblProgressReport.TabIndex = 65;
            this.lblProgressReport.Tag = "H4";
            this.lblProgressReport.Text = "Progress Report";
            this.lblProgressReport.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.lblProgressReport.Visible = false;
            // 
            // lblFirstElement
            // 
            this.lblFirstElement.AutoSize = true;
            this.lblFirstElement.Location = new System.Drawing.Point(1028, 3);
            this.lblFirstElement.Name = "lblFirstElement";
            this.lblFirstElement.Size = new System.Drawing.Size(0, 13);
            this.lblFirstElement.TabIndex = 63;
            // 
            // pictureBox5
            // 
            this.pictureBox5.Image = global::AutoEnrolmentControlCentre.Properties.Resources.pension_playpen;
            this.pictureBox5.Location = new System.Drawing.Point(156, 1959);
            this.pictureBox5.Name = "pictureBox5";
            this.pictureBox5.Size = new System.Drawing.Size(172, 98);
            this.pictureBox5.TabIndex = 57;
            this.pictureBox5.TabStop = false;
            // 
            // label34
            // 
            this.label34.BackColor = System.Drawing.Color.Transparent;
            this.label34.Font = new System.Drawing.Font("Segoe UI", 20F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label34.ForeColor = System.Drawing.Color.White;
            this.label34.Image = global::AutoEnrolmentControlCentre.Properties.Resources.Circle_Purple_Small;
            this.label34.Location = new System.Drawing.Point(73, 2282);
            this.label34.Name = "label34";
            this.label34.Size = new System.Drawing.Size(50, 51);
            this.label34.TabIndex = 56;
            this.label34.Tag = "nostyle";
            this.label34.Text = "8";
            this.label34.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // pnlDeclarationOfCompliance
            // 
            this.pnlDeclarationOfCompliance.Controls.Add(this.imgDeclarationOfCompliance);
            this.pnlDeclarationOfCompliance.Controls.Add(this.btnSubmitDeclarationOfCompliance);
            this.pnlDeclarationOfCompliance.Controls.Add(this.label32);
            this.pnlDeclarationOfCompliance.Controls.Add(this.lblDoCDeadline);
            this.pnlDeclarationOfCompliance.Location = new System.Drawing.Point(156, 2744);
            this.pnlDeclarationOfCompliance.Name = "pnlDeclarationOfCompliance";
            this.pnlDeclarationOfCompliance.Size = new System.Drawing.Size(796, 215);
            this.pnlDeclarationOfCompliance.TabIndex = 55;
            // 
            // imgDeclarationOfCompliance
            // 
            this.imgDeclarationOfCompliance.Cursor = System.Windows.Forms.Cursors.Hand;
            this.imgDeclarationOfCompliance.Image = global::AutoEnrolmentControlCentre.Properties.Resources.success_tick_large_grey;
            this.imgDeclarationOfCompliance.Location = new System.Drawing.Point(677, 56);
            this.imgDeclarationOfCompliance.Name = "imgDeclarationOfCompliance";
            this.imgDeclarationOfCompliance.Size = new System.Drawing.Size(101, 102);
            this.imgDeclarationOfCompliance.TabIndex = 43;
            this.imgDeclarationOfCompliance.TabStop = false;
            this.imgDeclarationOfCompliance.Click += new System.EventHandler(this.imgDeclarationOfCompliance_Click);
            // 
            // btnSubmitDeclarationOfCompliance
            // 
            this.btnSubmitDeclarationOfCompliance.BackColor = System.Drawing.Color.FromArgb(68, 142, 239);
            this.btnSubmitDeclarationOfCompliance.Cursor = System.Windows.Forms.Cursors.Hand;
            this.btnSubmitDeclarationOfCompliance.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(68, 142, 239);
            this.btnSubmitDeclarationOfCompliance.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(68, 142, 239);
            this.btnSubmitDeclarationOfCompliance.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(68, 142, 239);
            this.btnSubmitDeclarationOfCompliance.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.btnSubmitDeclarationOfCompliance.Font = new System.Drawing.Font("Segoe UI", 12F);
            this.btnSubmitDeclarationOfCompliance.ForeColor = System.Drawing.Color.White;
            this.btnSubmitDeclarationOfCompliance.Location = new System.Drawing.Point(28, 141);
            this.btnSubmitDeclarationOfCompliance.Name = "btnSubmitDeclarationOfCompliance";
            this.btnSubmitDeclarationOfCompliance.Size = new System.Drawing.Size(287, 42);
            this.btnSubmitDeclarationOfCompliance.TabIndex = 42;
            this.btnSubmitDeclarationOfCompliance.Tag = "SubAction";
            this.btnSubmitDeclarationOfCompliance.Text = "Export Declaration of Compliance";
            this.btnSubmitDeclarationOfCompliance.UseVisualStyleBackColor = false;
            this.btnSubmitDeclarationOfCompliance.Click += new System.EventHandler(this.btnSubmitDeclarationOfCompliance_Click);
            // 
            // label32
            // 
            this.label32.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            this.label32.BackColor = System.Drawing.Color.Transparent;
            this.label32.Font = new System.Drawing.Font("Segoe UI", 10F);
            this.label32.ForeColor = System.Drawing.Color.FromArgb(64, 64, 64);
            this.label32.Location = new System.Drawing.Point(24, 56);
            this.label32.Name = "label32";
            this.label32.Size = new System.Drawing.Size(603, 66);
            this.label32.TabIndex = 18;
            this.label32.Text = resources.GetString("label32.Text");
            // 
            // lblDoCDeadline
            // 
            this.lblDoCDeadline.AutoSize = true;
            this.lblDoCDeadline.BackColor = System.Drawing.Color.Transparent;
            this.lblDoCDeadline.Font = new System.Drawing.Font("Segoe UI", 13F);
            this.lblDoCDeadline.ForeColor = System.Drawing.Color.FromArgb(64, 64, 64);
            this.lblDoCDeadline.Location = new System.Drawing.Point(20, 20);
            this.lblDoCDeadline.Name = "lblDoCDeadline";
            this.lblDoCDeadline.Size = new System.Drawing.Size(248, 25);
            this.lblDoCDeadline.TabIndex = 37;
            this.lblDoCDeadline.Tag = "H2";
            this.lblDoCDeadline.Text = "Notify the MiraRex";
            // 
            // pnlPensionSchemeSelection
            // 
            this.pnlPensionSchemeSelection.Controls.Add(this.btnSetUpAeNow2);
            this.pnlPensionSchemeSelection.Controls.Add(this.hlSettingUpAeScheme);
            this.pnlPensionSchemeSelection.Controls.Add(this.imgPensionSchemeSelection);
            this.pnlPensionSchemeSelection.Controls.Add(this.label29);
            this.pnlPensionSchemeSelection.Controls.Add(this.label30);
            this.pnlPensionSchemeSelection.Controls.Add(this.btnEmailAEInformationToEmployees);
            this.pnlPensionSchemeSelection.Controls.Add(this.label31);
            this.pnlPensionSchemeSelection.Controls.Add(this.btnEmailInformationToCompany);
            this.pnlPensionSchemeSelection.Location = new System.Drawing.Point(156, 1730);
            this.pnlPensionSchemeSelection.Name = "pnlPensionSchemeSelection";
            this.pnlPensionSchemeSelection.Size = new System.Drawing.Size(796, 222);
            this.pnlPensionSchemeSelection.TabIndex = 52;
            // 
            // btnSetUpAeNow2
            // 
            this.btnSetUpAeNow2.BackColor = System.Drawing.Color.FromArgb(68, 142, 239);
            this.btnSetUpAeNow2.Cursor = System.Windows.Forms.Cursors.Hand;
            this.btnSetUpAeNow2.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(68, 142, 239);
            this.btnSetUpAeNow2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(68, 142, 239);
            this.btnSetUpAeNow2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(68, 142, 239);
            this.btnSetUpAeNow2.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.btnSetUpAeNow2.Font = new System.Drawing.Font("Segoe UI", 12F);
            this.btnSetUpAeNow2.ForeColor = System.Drawing.Color.White;
            this.btnSetUpAeNow2.Location = new System.Drawing.Point(27, 161);
            this.btnSetUpAeNow2.Name = "btnSetUpAeNow2";
            this.btnSetUpAeNow2.Size = new System.Drawing.Size(268, 42);
            this.btnSetUpAeNow2.TabIndex = 46;
            this.btnSetUpAeNow2.Tag = "SubAction";
            this.btnSetUpAeNow2.Text = "Set up Auto Enrolment now!";
            this.btnSetUpAeNow2.UseVisualStyleBackColor = false;
            this.btnSetUpAeNow2.Click += new System.EventHandler(this.btnSetUpAeNow2_Click);
            // 
            // hlSettingUpAeScheme
            // 
            this.hlSettingUpAeScheme.ActiveLinkColor = System.Drawing.Color.Blue;
            this.hlSettingUpAeScheme.AutoSize = true;
            this.hlSettingUpAeScheme.Font = new System.Drawing.Font("Segoe UI", 10F);
            this.hlSettingUpAeScheme.Location = new System.Drawing.Point(24, 164);
            this.hlSettingUpAeScheme.Name = "hlSettingUpAeScheme";
            this.hlSettingUpAeScheme.Size = new System.Drawing.Size(455, 19);
            this.hlSettingUpAeScheme.TabIndex = 45;
            this.hlSettingUpAeScheme.TabStop = true;
            this.hlSettingUpAeScheme.Text = "View 'How to' guide on setting up an Auto Enrolment scheme in Talmevik>>";
            this.hlSettingUpAeScheme.Visible = false;
            this.hlSettingUpAeScheme.LinkClicked += new System.Windows.Forms.LinkLabelLinkClickedEventHandler(this.hlSettingUpAeScheme_LinkClicked);
            // 
            // imgPensionSchemeSelection
            // 
            this.imgPensionSchemeSelection.Cursor = System.Windows.Forms.Cursors.Hand;
            this.imgPensionSchemeSelection.Image = global::AutoEnrolmentControlCentre.Properties.Resources.success_tick_large_grey;
            this.imgPensionSchemeSelection.Location = new System.Drawing.Point(677, 50);
            this.imgPensionSchemeSelection.Name = "imgPensionSchemeSelection";
            this.imgPensionSchemeSelection.Size = new System.Drawing.Size(101, 102);
            this.imgPensionSchemeSelection.TabIndex = 43;
            this.imgPensionSchemeSelection.TabStop = false;
            this.imgPensionSchemeSelection.Click += new System.EventHandler(this.imgPensionSchemeSelection_Click);
            // 
            // label29
            // 
            this.label29.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            this.label29.BackColor = System.Drawing.Color.Transparent;
            this.label29.Font = new System.Drawing.Font("Segoe UI", 10F);
            this.label29.ForeColor = System.Drawing.Color.FromArgb(64, 64, 64);
            this.label29.Location = new System.Drawing.Point(24, 111);
            this.label29.Name = "label29";
            this.label29.Size = new System.Drawing.Size(603, 47);
            this.label29.TabIndex = 41;
            this.label29.Text = "The employees will probably have heard of automatic enrolment and may want to know more. If it hasn't been done already, now would be a good time to provide them with information.";
            // 
            // label30
            // 
            this.label30.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            this.label30.BackColor = System.Drawing.Color.Transparent;
            this.label30.Font = new System.Drawing.Font("Segoe UI", 10F);
            this.label30.ForeColor = System.Drawing.Color.FromArgb(64, 64, 64);
            this.label30.Location = new System.Drawing.Point(24, 56);
            this.label30.Name = "label30";
            this.label30.Size = new System.Drawing.Size(603, 47);
            this.label30.TabIndex = 18;
            this.label30.Text = "If the employer already has a pension scheme for their staff, then they should check with their pension provider to see whether they can use it for automatic enrolment.";
            // 
            // btnEmailAEInformationToEmployees
            // 
            this.btnEmailAEInformationToEmployees.BackColor = System.Drawing.Color.FromArgb(68, 142, 239);
            this.btnEmailAEInformationToEmployees.Cursor = System.Windows.Forms.Cursors.Hand;
            this.btnEmailAEInformationToEmployees.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(68, 142, 239);
            this.btnEmailAEInformationToEmployees.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(68, 142, 239);
            this.btnEmailAEInformationToEmployees.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(68, 142, 239);
            this.btnEmailAEInformationToEmployees.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.btnEmailAEInformationToEmployees.Font = new System.Drawing.Font("Segoe UI", 12F);
            this.btnEmailAEInformationToEmployees.ForeColor = System.Drawing.Color.White;
            this.btnEmailAEInformationToEmployees.Location = new System.Drawing.Point(28, 135);
            this.btnEmailAEInformationToEmployees.Name = "btnEmailAEInformationToEmployees";
            this.btnEmailAEInformationToEmployees.Size = new System.Drawing.Size(291, 42);
            this.btnEmailAEInformationToEmployees.TabIndex = 4;
            this.btnEmailAEInformationToEmployees.Tag = "SubAction";
            this.btnEmailAEInformationToEmployees.Text = "Email Information to Employees";
            this.btnEmailAEInformationToEmployees.UseVisualStyleBackColor = false;
            this.btnEmailAEInformationToEmployees.Visible = false;
            this.btnEmailAEInformationToEmployees.Click += new System.EventHandler(this.btnEmailAEInformationToEmployees_Click);
            // 
            // label31
            // 
            this.label31.AutoSize = true;
            this.label31.BackColor = System.Drawing.Color.Transparent;
            this.label31.Font = new System.Drawing.Font("Segoe UI", 13F);
            this.label31.ForeColor = System.Drawing.Color.FromArgb(64, 64, 64);
            this.label31.Location = new System.Drawing.Point(20, 20);
            this.label31.Name = "label31";
            this.label31.Size = new System.Drawing.Size(345, 25);
            this.label31.TabIndex = 37;
            this.label31.Tag = "H2";
            this.label31.Text = "Set up an Auto Enrolment Pension in Talmevik";
            // 
            // btnEmailInformationToCompany
            // 
            this.btnEmailInformationToCompany.BackColor = System.Drawing.Color.FromArgb(68, 142, 239);
            this.btnEmailInformationToCompany.Cursor = System.Windows.Forms.Cursors.Hand;
            this.btnEmailInformationToCompany.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(68, 142, 239);
            this.btnEmailInformationToCompany.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(68, 142, 239);
            this.btnEmailInformationToCompany.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(68, 142, 239);
            this.btnEmailInformationToCompany.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.btnEmailInformationToCompany.Font = new System.Drawing.Font("Segoe UI", 12F);
            this.btnEmailInformationToCompany.ForeColor = System.Drawing.Color.White;
            this.btnEmailInformationToCompany.Location = new System.Drawing.Point(325, 135);
            this.btnEmailInformationToCompany.Name = "btnEmailInformationToCompany";
            this.btnEmailInformationToCompany.Size = new System.Drawing.Size(291, 42);
            this.btnEmailInformationToCompany.TabIndex = 44;
            this.btnEmailInformationToCompany.Tag = "SubAction";
            this.btnEmailInformationToCompany.Text = "Email Information to Company";
            this.btnEmailInformationToCompany.UseVisualStyleBackColor = false;
            this.btnEmailInformationToCompany.Visible = false;
            this.btnEmailInformationToCompany.Click += new System.EventHandler(this.btnEmailInformationToCompany_Click);
            // 
            // label28
            // 
            this.label28.AutoSize = true;
            this.label28.BackColor = System.Drawing.Color.Transparent;
            this.label28.Font = new System.Drawing.Font("Segoe UI", 16F);
            this.label28.ForeColor = System.Drawing.Color.FromArgb(170, 170, 170);
            this.label28.Location = new System.Drawing.Point(175, 1440);
            this.label28.Name = "label28";
            this.label28.Size = new System.Drawing.Size(176, 30);
            this.label28.TabIndex = 52;
            this.label28.Tag = "nostyle";
            this.label28.Text = "6 months to go...";
            // 
            // pnlEmployeeRecords
            // 
            this.pnlEmployeeRecords.Controls.Add(this.label11);
            this.pnlEmployeeRecords.Controls.Add(this.imgEmployeeRecords);
            this.pnlEmployeeRecords.Controls.Add(this.label25);
            this.pnlEmployeeRecords.Controls.Add(this.label26);
            this.pnlEmployeeRecords.Controls.Add(this.label27);
            this.pnlEmployeeRecords.Location = new System.Drawing.Point(156, 1489);
            this.pnlEmployeeRecords.Name = "pnlEmployeeRecords";
            this.pnlEmployeeRecords.Size = new System.Drawing.Size(796, 231);
            this.pnlEmployeeRecords.TabIndex = 51;
            // 
            // label11
            // 
            this.label11.AutoSize = true;
            this.label11.BackColor = System.Drawing.Color.Transparent;
            this.label11.Font = new System.Drawing.Font("Segoe UI", 13F);
            this.label11.ForeColor = System.Drawing.Color.FromArgb(64, 64, 64);
            this.label11.Location = new System.Drawing.Point(23, 19);
            this.label11.Name = "label11";
            this.label11.Size = new System.Drawing.Size(211, 25);
            this.label11.TabIndex = 43;
            this.label11.Tag = "H2";
            this.label11.Text = "Check Employee Records";
            // 
            // imgEmployeeRecords
            // 
            this.imgEmployeeRecords.Cursor = System.Windows.Forms.Cursors.Hand;
            this.imgEmployeeRecords.Image = global::AutoEnrolmentControlCentre.Properties.Resources.success_tick_large_grey;
            this.imgEmployeeRecords.Location = new System.Drawing.Point(677, 56);
            this.imgEmployeeRecords.Name = "imgEmployeeRecords";
            this.imgEmployeeRecords.Size = new System.Drawing.Size(101, 102);
            this.imgEmployeeRecords.TabIndex = 42;
            this.imgEmployeeRecords.TabStop = false;
            this.imgEmployeeRecords.Click += new System.EventHandler(this.imgEmployeeRecords_Click);
            // 
            // label25
            // 
            this.label25.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            this.label25.BackColor = System.Drawing.Color.Transparent;
            this.label25.Font = new System.Drawing.Font("Segoe UI", 10F);
            this.label25.ForeColor = System.Drawing.Color.FromArgb(64, 64, 64);
            this.label25.Location = new System.Drawing.Point(24, 159);
            this.label25.Name = "label25";
            this.label25.Size = new System.Drawing.Size(603, 64);
            this.label25.TabIndex = 41;
            this.label25.Text = resources.GetString("label25.Text");
            // 
            // label26
            // 
            this.label26.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            this.label26.BackColor = System.Drawing.Color.Transparent;
            this.label26.Font = new System.Drawing.Font("Segoe UI", 10F);
            this.label26.ForeColor = System.Drawing.Color.FromArgb(64, 64, 64);
            this.label26.Location = new System.Drawing.Point(24, 56);
            this.label26.Name = "label26";
            this.label26.Size = new System.Drawing.Size(603, 79);
            this.label26.TabIndex = 18;
            this.label26.Text = resources.GetString("label26.Text");
            // 
            // label27
            // 
            this.label27.AutoSize = true;
            this.label27.BackColor = System.Drawing.Color.Transparent;
            this.label27.Font = new System.Drawing.Font("Segoe UI", 13F);
            this.label27.ForeColor = System.Drawing.Color.FromArgb(64, 64, 64);
            this.label27.Location = new System.Drawing.Point(20, -2015);
            this.label27.Name = "label27";
            this.label27.Size = new System.Drawing.Size(337, 25);
            this.label27.TabIndex = 37;
            this.label27.Tag = "H2";
            this.label27.Text = "Check Employer's Records and Processes";
            // 
            // pnlEmployerCost
            // 
            this.pnlEmployerCost.Controls.Add(this.label50);
            this.pnlEmployerCost.Controls.Add(this.imgEmployerCost);
            this.pnlEmployerCost.Controls.Add(this.label24);
            this.pnlEmployerCost.Controls.Add(this.btnViewPensionPlaypenCostAnalysis);
            this.pnlEmployerCost.Controls.Add(this.label22);
            this.pnlEmployerCost.Controls.Add(this.btnSubmitToPensionPlaypenForCostAnalysis);
            this.pnlEmployerCost.Controls.Add(this.label23);
            this.pnlEmployerCost.Location = new System.Drawing.Point(156, 1167);
            this.pnlEmployerCost.Name = "pnlEmployerCost";
            this.pnlEmployerCost.Size = new System.Drawing.Size(796, 270);
            this.pnlEmployerCost.TabIndex = 50;
            // 
            // label50
            // 
            this.label50.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            this.label50.BackColor = System.Drawing.Color.Transparent;
            this.label50.Font = new System.Drawing.Font("Segoe UI", 10F);
            this.label50.ForeColor = System.Drawing.Color.FromArgb(64, 64, 64);
            this.label50.Location = new System.Drawing.Point(24, 172);
            this.label50.Name = "label50";
            this.label50.Size = new System.Drawing.Size(764, 40);
            this.label50.TabIndex = 44;
            this.label50.Text = "N.B. You do not have to use Pension Playpen in order to assess your employees, but please ensure that you do so and check it off of the list!";
            // 
            // imgEmployerCost
            // 
            this.imgEmployerCost.Cursor = System.Windows.Forms.Cursors.Hand;
            this.imgEmployerCost.Image = global::AutoEnrolmentControlCentre.Properties.Resources.success_tick_large_grey;
            this.imgEmployerCost.Location = new System.Drawing.Point(677, 53);
            this.imgEmployerCost.Name = "imgEmployerCost";
            this.imgEmployerCost.Size = new System.Drawing.Size(101, 102);
            this.imgEmployerCost.TabIndex = 43;
            this.imgEmployerCost.TabStop = false;
            this.imgEmployerCost.Click += new System.EventHandler(this.imgEmployerCost_Click);
            // 
            // label24
            // 
            this.label24.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            this.label24.BackColor = System.Drawing.Color.Transparent;
            this.label24.Font = new System.Drawing.Font("Segoe UI", 10F);
            this.label24.ForeColor = System.Drawing.Color.FromArgb(64, 64, 64);
            this.label24.Location = new System.Drawing.Point(24, 84);
            this.label24.Name = "label24";
            this.label24.Size = new System.Drawing.Size(633, 80);
            this.label24.TabIndex = 41;
            this.label24.Text = resources.GetString("label24.Text");
            // 
            // btnViewPensionPlaypenCostAnalysis
            // 
            this.btnViewPensionPlaypenCostAnalysis.BackColor = System.Drawing.Color.FromArgb(68, 142, 239);
            this.btnViewPensionPlaypenCostAnalysis.Cursor = System.Windows.Forms.Cursors.Hand;
            this.btnViewPensionPlaypenCostAnalysis.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(68, 142, 239);
            this.btnViewPensionPlaypenCostAnalysis.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(68, 142, 239);
            this.btnViewPensionPlaypenCostAnalysis.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(68, 142, 239);
            this.btnViewPensionPlaypenCostAnalysis.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.btnViewPensionPlaypenCostAnalysis.Font = new System.Drawing.Font("Segoe UI", 12F);
            this.btnViewPensionPlaypenCostAnalysis.ForeColor = System.Drawing.Color.White;
            this.btnViewPensionPlaypenCostAnalysis.Location = new System.Drawing.Point(296, 215);
            this.btnViewPensionPlaypenCostAnalysis.Name = "btnViewPensionPlaypenCostAnalysis";
            this.btnViewPensionPlaypenCostAnalysis.Size = new System.Drawing.Size(268, 42);
            this.btnViewPensionPlaypenCostAnalysis.TabIndex = 40;
            this.btnViewPensionPlaypenCostAnalysis.Tag = "SubAction";
            this.btnViewPensionPlaypenCostAnalysis.Text = "View Cost Analysis";
            this.btnViewPensionPlaypenCostAnalysis.UseVisualStyleBackColor = false;
            this.btnViewPensionPlaypenCostAnalysis.Click += new System.EventHandler(this.btnViewPensionPlaypenCostAnalysis_Click);
            // 
            // label22
            // 
            this.label22.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            this.label22.BackColor = System.Drawing.Color.Transparent;
            this.label22.Font = new System.Drawing.Font("Segoe UI", 10F);
            this.label22.ForeColor = System.Drawing.Color.FromArgb(64, 64, 64);
            this.label22.Location = new System.Drawing.Point(24, 53);
            this.label22.Name = "label22";
            this.label22.Size = new System.Drawing.Size(633, 23);
            this.label22.TabIndex = 18;
            this.label22.Text = "The employer may want to know how much they'll be paying into their selected pension scheme.";
            // 
            // btnSubmitToPensionPlaypenForCostAnalysis
            // 
            this.btnSubmitToPensionPlaypenForCostAnalysis.BackColor = System.Drawing.Color.FromArgb(68, 142, 239);
            this.btnSubmitToPensionPlaypenForCostAnalysis.Cursor = System.Windows.Forms.Cursors.Hand;
            this.btnSubmitToPensionPlaypenForCostAnalysis.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(68, 142, 239);
            this.btnSubmitToPensionPlaypenForCostAnalysis.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(68, 142, 239);
            this.btnSubmitToPensionPlaypenForCostAnalysis.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(68, 142, 239);
            this.btnSubmitToPensionPlaypenForCostAnalysis.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.btnSubmitToPensionPlaypenForCostAnalysis.Font = new System.Drawing.Font("Segoe UI", 12F);
            this.btnSubmitToPensionPlaypenForCostAnalysis.ForeColor = System.Drawing.Color.White;
            this.btnSubmitToPensionPlaypenForCostAnalysis.Location = new System.Drawing.Point(22, 215);
            this.btnSubmitToPensionPlaypenForCostAnalysis.Name = "btnSubmitToPensionPlaypenForCostAnalysis";
            this.btnSubmitToPensionPlaypenForCostAnalysis.Size = new System.Drawing.Size(268, 42);
            this.btnSubmitToPensionPlaypenForCostAnalysis.TabIndex = 4;
            this.btnSubmitToPensionPlaypenForCostAnalysis.Tag = "SubAction";
            this.btnSubmitToPensionPlaypenForCostAnalysis.Text = "Submit Assessment Data";
            this.btnSubmitToPensionPlaypenForCostAnalysis.UseVisualStyleBackColor = false;
            this.btnSubmitToPensionPlaypenForCostAnalysis.Click += new System.EventHandler(this.btnAECostAnalysis_Click);
            // 
            // label23
            // 
            this.label23.AutoSize = true;
            this.label23.BackColor = System.Drawing.Color.Transparent;
            this.label23.Font = new System.Drawing.Font("Segoe UI", 13F);
            this.label23.ForeColor = System.Drawing.Color.FromArgb(64, 64, 64);
            this.label23.Location = new System.Drawing.Point(20, 17);
            this.label23.Name = "label23";
            this.label23.Size = new System.Drawing.Size(258, 25);
            this.label23.TabIndex = 37;
            this.label23.Tag = "H2";
            this.label23.Text = "Work out the Employer's Costs";
            // 
            // panel14
            // 
            this.panel14.BackColor = System.Drawing.Color.FromArgb(238, 238, 238);
            this.panel14.Location = new System.Drawing.Point(129, 1456);
            this.panel14.Name = "panel14";
            this.panel14.Size = new System.Drawing.Size(40, 2);
            this.panel14.TabIndex = 54;
            // 
            // pictureBox4
            // 
            this.pictureBox4.Image = global::AutoEnrolmentControlCentre.Properties.Resources.Circle_Grey_Teenie;
            this.pictureBox4.Location = new System.Drawing.Point(120, 496);
            this.pictureBox4.Name = "pictureBox4";
            this.pictureBox4.Size = new System.Drawing.Size(20, 20);
            this.pictureBox4.TabIndex = 53;
            this.pictureBox4.TabStop = false;
            // 
            // label21
            // 
            this.label21.BackColor = System.Drawing.Color.Transparent;
            this.label21.Font = new System.Drawing.Font("Segoe UI", 20F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label21.ForeColor = System.Drawing.Color.White;
            this.label21.Image = global::AutoEnrolmentControlCentre.Properties.Resources.Circle_Purple_Small;
            this.label21.Location = new System.Drawing.Point(73, 1730);
            this.label21.Name = "label21";
            this.label21.Size = new System.Drawing.Size(50, 51);
            this.label21.TabIndex = 49;
            this.label21.Tag = "nostyle";
            this.label21.Text = "7";
            this.label21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // label20
            // 
            this.label20.BackColor = System.Drawing.Color.Transparent;
            this.label20.Font = new System.Drawing.Font("Segoe UI", 20F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label20.ForeColor = System.Drawing.Color.White;
            this.label20.Image = global::AutoEnrolmentControlCentre.Properties.Resources.Circle_Purple_Small;
            this.label20.Location = new System.Drawing.Point(73, 1489);
            this.label20.Name = "label20";
            this.label20.Size = new System.Drawing.Size(50, 51);
            this.label20.TabIndex = 48;
            this.label20.Tag = "nostyle";
            this.label20.Text = "6";
            this.label20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // label19
            // 
            this.label19.BackColor = System.Drawing.Color.Transparent;
            this.label19.Font = new System.Drawing.Font("Segoe UI", 20F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label19.ForeColor = System.Drawing.Color.White;
            this.label19.Image = global::AutoEnrolmentControlCentre.Properties.Resources.Circle_Purple_Small;
            this.label19.Location = new System.Drawing.Point(73, 1168);
            this.label19.Name = "label19";
            this.label19.Size = new System.Drawing.Size(50, 51);
            this.label19.TabIndex = 47;
            this.label19.Tag = "nostyle";
            this.label19.Text = "5";
            this.label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // pnlEmployerActionPlan
            // 
            this.pnlEmployerActionPlan.Controls.Add(this.hlEmailSales);
            this.pnlEmployerActionPlan.Controls.Add(this.label49);
            this.pnlEmployerActionPlan.Controls.Add(this.label48);
            this.pnlEmployerActionPlan.Controls.Add(this.label47);
            this.pnlEmployerActionPlan.Controls.Add(this.imgEmployerActionPlan);
            this.pnlEmployerActionPlan.Controls.Add(this.label18);
            this.pnlEmployerActionPlan.Controls.Add(this.label17);
            this.pnlEmployerActionPlan.Controls.Add(this.label16);
            this.pnlEmployerActionPlan.Controls.Add(this.label14);
            this.pnlEmployerActionPlan.Controls.Add(this.btnCreateEmployerActionPlan);
            this.pnlEmployerActionPlan.Controls.Add(this.label15);
            this.pnlEmployerActionPlan.Location = new System.Drawing.Point(156, 781);
            this.pnlEmployerActionPlan.Name = "pnlEmployerActionPlan";
            this.pnlEmployerActionPlan.Size = new System.Drawing.Size(796, 376);
            this.pnlEmployerActionPlan.TabIndex = 42;
            // 
            // hlEmailSales
            // 
            this.hlEmailSales.ActiveLinkColor = System.Drawing.Color.FromArgb(68, 142, 239);
            this.hlEmailSales.AutoSize = true;
            this.hlEmailSales.Font = new System.Drawing.Font("Segoe UI", 13F, System.Drawing.FontStyle.Bold);
            this.hlEmailSales.LinkColor = System.Drawing.Color.FromArgb(68, 142, 239);
            this.hlEmailSales.Location = new System.Drawing.Point(462, 327);
            this.hlEmailSales.Name = "hlEmailSales";
            this.hlEmailSales.Size = new System.Drawing.Size(158, 25);
            this.hlEmailSales.TabIndex = 48;
            this.hlEmailSales.TabStop = true;
            this.hlEmailSales.Text = "sales@payroll-vendor.example";
            this.hlEmailSales.LinkClicked += new System.Windows.Forms.LinkLabelLinkClickedEventHandler(this.hlEmailSales_LinkClicked);
            // 
            // label49
            // 
            this.label49.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            this.label49.BackColor = System.Drawing.Color.Transparent;
            this.label49.Font = new System.Drawing.Font("Segoe UI", 10F);
            this.label49.ForeColor = System.Drawing.Color.FromArgb(64, 64, 64);
            this.label49.Location = new System.Drawing.Point(24, 124);
            this.label49.Name = "label49";
            this.label49.Size = new System.Drawing.Size(633, 30);
            this.label49.TabIndex = 47;
            this.label49.Text = "N.B. If you do not want to create an action plan, then you can just mark the activity as complete.";
            // 
            // label48
            // 
            this.label48.AutoSize = true;
            this.label48.Font = new System.Drawing.Font("Segoe UI", 13F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label48.ForeColor = System.Drawing.Color.FromArgb(68, 142, 239);
            this.label48.Location = new System.Drawing.Point(402, 327);
            this.label48.Name = "label48";
            this.label48.Size = new System.Drawing.Size(63, 25);
            this.label48.TabIndex = 46;
            this.label48.Tag = "nostyle";
            this.label48.Text = "Email:";
            // 
            // label47
            // 
            this.label47.AutoSize = true;
            this.label47.Font = new System.Drawing.Font("Segoe UI", 13F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label47.ForeColor = System.Drawing.Color.FromArgb(68, 142, 239);
            this.label47.Location = new System.Drawing.Point(127, 327);
            this.label47.Name = "label47";
            this.label47.Size = new System.Drawing.Size(163, 25);
            this.label47.TabIndex = 45;
            this.label47.Tag = "nostyle";
            this.label47.Text = "Tel: 0100 0000000";
            // 
            // imgEmployerActionPlan
            // 
            this.imgEmployerActionPlan.Cursor = System.Windows.Forms.Cursors.Hand;
            this.imgEmployerActionPlan.Image = global::AutoEnrolmentControlCentre.Properties.Resources.success_tick_large_grey;
            this.imgEmployerActionPlan.Location = new System.Drawing.Point(677, 56);
            this.imgEmployerActionPlan.Name = "imgEmployerActionPlan";
            this.imgEmployerActionPlan.Size = new System.Drawing.Size(101, 102);
            this.imgEmployerActionPlan.TabIndex = 44;
            this.imgEmployerActionPlan.TabStop = false;
            this.imgEmployerActionPlan.Click += new System.EventHandler(this.imgEmployerActionPlan_Click);
            // 
            // label18
            // 
            this.label18.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            this.label18.BackColor = System.Drawing.Color.Transparent;
            this.label18.Font = new System.Drawing.Font("Segoe UI", 10F);
            this.label18.ForeColor = System.Drawing.Color.FromArgb(64, 64, 64);
            this.label18.Location = new System.Drawing.Point(20, 290);
            this.label18.Name = "label18";
            this.label18.Size = new System.Drawing.Size(744, 30);
            this.label18.TabIndex = 42;
            this.label18.Text = "If you'd like to find out more:";
            // 
            // label17
            // 
            this.label17.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            this.label17.BackColor = System.Drawing.Color.Transparent;
            this.label17.Font = new System.Drawing.Font("Segoe UI", 10F);
            this.label17.ForeColor = System.Drawing.Color.FromArgb(64, 64, 64);
            this.label17.Location = new System.Drawing.Point(20, 260);
            this.label17.Name = "label17";
            this.label17.Size = new System.Drawing.Size(744, 30);
            this.label17.TabIndex = 41;
            this.label17.Text = "TALMEVIK Payroll also provide an outsourcing service. The migration across is simple as our payroll bureau use our software!";
            // 
            // label16
            // 
            this.label16.AutoSize = true;
            this.label16.BackColor = System.Drawing.Color.Transparent;
            this.label16.Font = new System.Drawing.Font("Segoe UI", 13F, System.Drawing.FontStyle.Bold);
            this.label16.ForeColor = System.Drawing.Color.FromArgb(64, 64, 64);
            this.label16.Location = new System.Drawing.Point(20, 219);
            this.label16.Name = "label16";
            this.label16.Size = new System.Drawing.Size(411, 25);
            this.label16.TabIndex = 40;
            this.label16.Tag = "H2";
            this.label16.Text = "Remember! If you're thinking of Outsourcing...";
            // 
            // label14
            // 
            this.label14.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            this.label14.BackColor = System.Drawing.Color.Transparent;
            this.label14.Font = new System.Drawing.Font("Segoe UI", 10F);
            this.label14.ForeColor = System.Drawing.Color.FromArgb(64, 64, 64);
            this.label14.Location = new System.Drawing.Point(24, 56);
            this.label14.Name = "label14";
            this.label14.Size = new System.Drawing.Size(603, 72);
            this.label14.TabIndex = 18;
            this.label14.Text = resources.GetString("label14.Text");
            // 
            // btnCreateEmployerActionPlan
            // 
            this.btnCreateEmployerActionPlan.BackColor = System.Drawing.Color.FromArgb(68, 142, 239);
            this.btnCreateEmployerActionPlan.Cursor = System.Windows.Forms.Cursors.Hand;
            this.btnCreateEmployerActionPlan.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(68, 142, 239);
            this.btnCreateEmployerActionPlan.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(68, 142, 239);
            this.btnCreateEmployerActionPlan.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(68, 142, 239);
            this.btnCreateEmployerActionPlan.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.btnCreateEmployerActionPlan.Font = new System.Drawing.Font("Segoe UI", 12F);
            this.btnCreateEmployerActionPlan.ForeColor = System.Drawing.Color.White;
            this.btnCreateEmployerActionPlan.Location = new System.Drawing.Point(24, 157);
            this.btnCreateEmployerActionPlan.Name = "btnCreateEmployerActionPlan";
            this.btnCreateEmployerActionPlan.Size = new System.Drawing.Size(433, 42);
            this.btnCreateEmployerActionPlan.TabIndex = 4;
            this.btnCreateEmployerActionPlan.Tag = "SubAction";
            this.btnCreateEmployerActionPlan.Text = "Create Action Plan on The MiraRex Website";
            this.btnCreateEmployerActionPlan.UseVisualStyleBackColor = false;
            this.btnCreateEmployerActionPlan.Click += new System.EventHandler(this.btnCreateEmployerActionPlan_Click);
            // 
            // label15
            // 
            this.label15.AutoSize = true;
            this.label15.BackColor = System.Drawing.Color.Transparent;
            this.label15.Font = new System.Drawing.Font("Segoe UI", 13F);
            this.label15.ForeColor = System.Drawing.Color.FromArgb(64, 64, 64);
            this.label15.Location = new System.Drawing.Point(20, 20);
            this.label15.Name = "label15";
            this.label15.Size = new System.Drawing.Size(266, 25);
            this.label15.TabIndex = 37;
            this.label15.Tag = "H2";
            this.label15.Text = "Create the Employer Action Plan";
            // 
            // label13
            // 
            this.label13.AutoSize = true;
            this.label13.BackColor = System.Drawing.Color.Transparent;
            this.label13.Font = new System.Drawing.Font("Segoe UI", 16F);
            this.label13.ForeColor = System.Drawing.Color.FromArgb(170, 170, 170);
            this.label13.Location = new System.Drawing.Point(175, 490);
            this.label13.Name = "label13";
            this.label13.Size = new System.Drawing.Size(176, 30);
            this.label13.TabIndex = 44;
            this.label13.Tag = "nostyle";
            this.label13.Text = "9 months to go...";
            // 
            // panel10
            // 
            this.panel10.BackColor = System.Drawing.Color.FromArgb(238, 238, 238);
            this.panel10.Location = new System.Drawing.Point(129, 506);
            this.panel10.Name = "panel10";
            this.panel10.Size = new System.Drawing.Size(40, 2);
            this.panel10.TabIndex = 46;
            // 
            // pictureBox3
            // 
            this.pictureBox3.Image = global::AutoEnrolmentControlCentre.Properties.Resources.Circle_Grey_Teenie;
            this.pictureBox3.Location = new System.Drawing.Point(120, 1446);
            this.pictureBox3.Name = "pictureBox3";
            this.pictureBox3.Size = new System.Drawing.Size(20, 20);
            this.pictureBox3.TabIndex = 45;
            this.pictureBox3.TabStop = false;
            // 
            // label12
            // 
            this.label12.AutoSize = true;
            this.label12.BackColor = System.Drawing.Color.Transparent;
            this.label12.Font = new System.Drawing.Font("Segoe UI", 16F);
            this.label12.ForeColor = System.Drawing.Color.FromArgb(170, 170, 170);
            this.label12.Location = new System.Drawing.Point(175, 13);
            this.label12.Name = "label12";
            this.label12.Size = new System.Drawing.Size(188, 30);
            this.label12.TabIndex = 36;
            this.label12.Tag = "nostyle";
            this.label12.Text = "12 months to go...";
            // 
            // panel9
            // 
            this.panel9.BackColor = System.Drawing.Color.FromArgb(238, 238, 238);
            this.panel9.Location = new System.Drawing.Point(129, 29);
            this.panel9.Name = "panel9";
            this.panel9.Size = new System.Drawing.Size(40, 2);
            this.panel9.TabIndex = 43;
            // 
            // pictureBox1
            // 
            this.pictureBox1.Image = global::AutoEnrolmentControlCentre.Properties.Resources.Circle_Grey_Teenie;
            this.pictureBox1.Location = new System.Drawing.Point(120, 20);
            this.pictureBox1.Name = "pictureBox1";
            this.pictureBox1.Size = new System.Drawing.Size(20, 20);
            this.pictureBox1.TabIndex = 42;
            this.pictureBox1.TabStop = false;
            // 
            // pnlEmployeeAssessment
            // 
            this.pnlEmployeeAssessment.Controls.Add(this.imgEmployeeAssessment);
            this.pnlEmployeeAssessment.Controls.Add(this.label8);
            this.pnlEmployeeAssessment.Controls.Add(this.btnPreStagingAssessment);
            this.pnlEmployeeAssessment.Controls.Add(this.label9);
            this.pnlEmployeeAssessment.Location = new System.Drawing.Point(156, 542);
            this.pnlEmployeeAssessment.Name = "pnlEmployeeAssessment";
            this.pnlEmployeeAssessment.Size = new System.Drawing.Size(796, 233);
            this.pnlEmployeeAssessment.TabIndex = 41;
            // 
            // imgEmployeeAssessment
            // 
            this.imgEmployeeAssessment.Cursor = System.Windows.Forms.Cursors.Hand;
            this.imgEmployeeAssessment.Image = global::AutoEnrolmentControlCentre.Properties.Resources.success_tick_large_grey;
            this.imgEmployeeAssessment.Location = new System.Drawing.Point(677, 56);
            this.imgEmployeeAssessment.Name = "imgEmployeeAssessment";
            this.imgEmployeeAssessment.Size = new System.Drawing.Size(101, 102);
            this.imgEmployeeAssessment.TabIndex = 40;
            this.imgEmployeeAssessment.TabStop = false;
            this.imgEmployeeAssessment.Click += new System.EventHandler(this.imgEmployeeAssessment_Click);
            // 
            // label8
            // 
            this.label8.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            this.label8.BackColor = System.Drawing.Color.Transparent;
            this.label8.Font = new System.Drawing.Font("Segoe UI", 10F);
            this.label8.ForeColor = System.Drawing.Color.FromArgb(64, 64, 64);
            this.label8.Location = new System.Drawing.Point(24, 66);
            this.label8.Name = "label8";
            this.label8.Size = new System.Drawing.Size(633, 92);
            this.label8.TabIndex = 18;
            this.label8.Text = resources.GetString("label8.Text");
            // 
            // btnPreStagingAssessment
            // 
            this.btnPreStagingAssessment.BackColor = System.Drawing.Color.FromArgb(68, 142, 239);
            this.btnPreStagingAssessment.Cursor = System.Windows.Forms.Cursors.Hand;
            this.btnPreStagingAssessment.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(68, 142, 239);
            this.btnPreStagingAssessment.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(68, 142, 239);
            this.btnPreStagingAssessment.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(68, 142, 239);
            this.btnPreStagingAssessment.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.btnPreStagingAssessment.Font = new System.Drawing.Font("Segoe UI", 12F);
            this.btnPreStagingAssessment.ForeColor = System.Drawing.Color.White;
            this.btnPreStagingAssessment.Location = new System.Drawing.Point(24, 161);
            this.btnPreStagingAssessment.Name = "btnPreStagingAssessment";
            this.btnPreStagingAssessment.Size = new System.Drawing.Size(268, 42);
            this.btnPreStagingAssessment.TabIndex = 4;
            this.btnPreStagingAssessment.Tag = "SubAction";
            this.btnPreStagingAssessment.Text = "Who to Enrol";
            this.btnPreStagingAssessment.UseVisualStyleBackColor = false;
            this.btnPreStagingAssessment.Click += new System.EventHandler(this.btnPreStagingAssessment_Click);
            // 
            // label9
            // 
            this.label9.AutoSize = true;
            this.label9.BackColor = System.Drawing.Color.Transparent;
            this.label9.Font = new System.Drawing.Font("Segoe UI", 13F);
            this.label9.ForeColor = System.Drawing.Color.FromArgb(64, 64, 64);
            this.label9.Location = new System.Drawing.Point(20, 20);
            this.label9.Name = "label9";
            this.label9.Size = new System.Drawing.Size(414, 25);
            this.label9.TabIndex = 37;
            this.label9.Tag = "H2";
            this.label9.Text = "Check which Employees would need to be Enrolled";
            // 
            // pnlCompanyContact
            // 
            this.pnlCompanyContact.BackColor = System.Drawing.Color.White;
            this.pnlCompanyContact.Controls.Add(this.hlViewAllCompanyContacts);
            this.pnlCompanyContact.Controls.Add(this.btnAddAEContact);
            this.pnlCompanyContact.Controls.Add(this.imgCompanyContact);
            this.pnlCompanyContact.Controls.Add(this.label10);
            this.pnlCompanyContact.Controls.Add(this.btnAddPrimaryContact);
            this.pnlCompanyContact.Controls.Add(this.label7);
            this.pnlCompanyContact.Location = new System.Drawing.Point(156, 255);
            this.pnlCompanyContact.Name = "pnlCompanyContact";
            this.pnlCompanyContact.Size = new System.Drawing.Size(796, 223);
            this.pnlCompanyContact.TabIndex = 36;
            // 
            // hlViewAllCompanyContacts
            // 
            this.hlViewAllCompanyContacts.ActiveLinkColor = System.Drawing.Color.Blue;
            this.hlViewAllCompanyContacts.AutoSize = true;
            this.hlViewAllCompanyContacts.Font = new System.Drawing.Font("Segoe UI", 8.25F);
            this.hlViewAllCompanyContacts.Location = new System.Drawing.Point(24, 198);
            this.hlViewAllCompanyContacts.Name = "hlViewAllCompanyContacts";
            this.hlViewAllCompanyContacts.Size = new System.Drawing.Size(147, 13);
            this.hlViewAllCompanyContacts.TabIndex = 39;
            this.hlViewAllCompanyContacts.TabStop = true;
            this.hlViewAllCompanyContacts.Text = "View All Company Contacts";
            this.hlViewAllCompanyContacts.LinkClicked += new System.Windows.Forms.LinkLabelLinkClickedEventHandler(this.hlViewAllCompanyContacts_LinkClicked);
            // 
            // btnAddAEContact
            // 
            this.btnAddAEContact.BackColor = System.Drawing.Color.FromArgb(68, 142, 239);
            this.btnAddAEContact.Cursor = System.Windows.Forms.Cursors.Hand;
            this.btnAddAEContact.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(68, 142, 239);
            this.btnAddAEContact.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(68, 142, 239);
            this.btnAddAEContact.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(68, 142, 239);
            this.btnAddAEContact.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.btnAddAEContact.Font = new System.Drawing.Font("Segoe UI", 12F);
            this.btnAddAEContact.ForeColor = System.Drawing.Color.White;
            this.btnAddAEContact.Location = new System.Drawing.Point(265, 146);
            this.btnAddAEContact.Name = "btnAddAEContact";
            this.btnAddAEContact.Size = new System.Drawing.Size(235, 42);
            this.btnAddAEContact.TabIndex = 38;
            this.btnAddAEContact.Tag = "SubAction";
            this.btnAddAEContact.Text = "Add Auto Enrolment Contact";
            this.btnAddAEContact.UseVisualStyleBackColor = false;
            this.btnAddAEContact.Click += new System.EventHandler(this.btnAddAEContact_Click);
            // 
            // imgCompanyContact
            // 
            this.imgCompanyContact.Cursor = System.Windows.Forms.Cursors.Hand;
            this.imgCompanyContact.Image = global::AutoEnrolmentControlCentre.Properties.Resources.success_tick_large_grey;
            this.imgCompanyContact.Location = new System.Drawing.Point(677, 56);
            this.imgCompanyContact.Name = "imgCompanyContact";
            this.imgCompanyContact.Size = new System.Drawing.Size(101, 102);
            this.imgCompanyContact.TabIndex = 37;
            this.imgCompanyContact.TabStop = false;
            this.imgCompanyContact.Click += new System.EventHandler(this.imgCompanyContact_Click);
            // 
            // label10
            // 
            this.label10.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            this.label10.BackColor = System.Drawing.Color.Transparent;
            this.label10.Font = new System.Drawing.Font("Segoe UI", 10F);
            this.label10.ForeColor = System.Drawing.Color.FromArgb(64, 64, 64);
            this.label10.Location = new System.Drawing.Point(24, 56);
            this.label10.Name = "label10";
            this.label10.Size = new System.Drawing.Size(603, 87);
            this.label10.TabIndex = 18;
            this.label10.Text = resources.GetString("label10.Text");
            // 
            // btnAddPrimaryContact
            // 
            this.btnAddPrimaryContact.BackColor = System.Drawing.Color.FromArgb(68, 142, 239);
            this.btnAddPrimaryContact.Cursor = System.Windows.Forms.Cursors.Hand;
            this.btnAddPrimaryContact.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(68, 142, 239);
            this.btnAddPrimaryContact.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(68, 142, 239);
            this.btnAddPrimaryContact.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(68, 142, 239);
            this.btnAddPrimaryContact.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.btnAddPrimaryContact.Font = new System.Drawing.Font("Segoe UI", 12F);
            this.btnAddPrimaryContact.ForeColor = System.Drawing.Color.White;
            this.btnAddPrimaryContact.Location = new System.Drawing.Point(24, 146);
            this.btnAddPrimaryContact.Name = "btnAddPrimaryContact";
            this.btnAddPrimaryContact.Size = new System.Drawing.Size(235, 42);
            this.btnAddPrimaryContact.TabIndex = 4;
            this.btnAddPrimaryContact.Tag = "SubAction";
            this.btnAddPrimaryContact.Text = "Add Primary Contact";
            this.btnAddPrimaryContact.UseVisualStyleBackColor = false;
            this.btnAddPrimaryContact.Click += new System.EventHandler(this.btnPointOfContact_Click);
            // 
            // label7
            // 
            this.label7.AutoSize = true;
            this.label7.BackColor = System.Drawing.Color.Transparent;
            this.label7.Font = new System.Drawing.Font("Segoe UI", 13F);
            this.label7.ForeColor = System.Drawing.Color.FromArgb(64, 64, 64);
            this.label7.Location = new System.Drawing.Point(20, 19);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(223, 25);
            this.label7.TabIndex = 37;
            this.label7.Tag = "H2";
            this.label7.Text = "Company Point of Contact";
            // 
            // panel5
            // 
            this.panel5.Location = new System.Drawing.Point(150, 2966);
            this.panel5.Name = "panel5";
            this.panel5.Size = new System.Drawing.Size(934, 16);
            this.panel5.TabIndex = 40;
            // 
            // label6
            // 
            this.label6.BackColor = System.Drawing.Color.Transparent;
            this.label6.Font = new System.Drawing.Font("Segoe UI", 20F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label6.ForeColor = System.Drawing.Color.White;
            this.label6.Image = global::AutoEnrolmentControlCentre.Properties.Resources.Circle_Purple_Small;
            this.label6.Location = new System.Drawing.Point(73, 781);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(50, 51);
            this.label6.TabIndex = 36;
            this.label6.Tag = "nostyle";
            this.label6.Text = "4";
            this.label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // label4
            // 
            this.label4.BackColor = System.Drawing.Color.Transparent;
            this.label4.Font = new System.Drawing.Font("Segoe UI", 20F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label4.ForeColor = System.Drawing.Color.White;
            this.label4.Image = global::AutoEnrolmentControlCentre.Properties.Resources.Circle_Purple_Small;
            this.label4.Location = new System.Drawing.Point(73, 542);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(50, 51);
            this.label4.TabIndex = 35;
            this.label4.Tag = "nostyle";
            this.label4.Text = "3";
            this.label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // label3
            // 
            this.label3.BackColor = System.Drawing.Color.Transparent;
            this.label3.Font = new System.Drawing.Font("Segoe UI", 20F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label3.ForeColor = System.Drawing.Color.White;
            this.label3.Image = global::AutoEnrolmentControlCentre.Properties.Resources.Circle_Purple_Small;
            this.label3.Location = new System.Drawing.Point(73, 255);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(50, 50);
            this.label3.TabIndex = 34;
            this.label3.Tag = "nostyle";
            this.label3.Text = "2";
            this.label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // label1
            // 
            this.label1.BackColor = System.Drawing.Color.Transparent;
            this.label1.Font = new System.Drawing.Font("Segoe UI", 20F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label1.ForeColor = System.Drawing.Color.White;
            this.label1.Image = global::AutoEnrolmentControlCentre.Properties.Resources.Circle_Purple_Small;
            this.label1.Location = new System.Drawing.Point(73, 60);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(50, 50);
            this.label1.TabIndex = 33;
            this.label1.Tag = "nostyle";
            this.label1.Text = "1";
            this.label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // pnlNotification
            // 
            this.pnlNotification.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            this.pnlNotification.BackColor = System.Drawing.Color.White;
            this.pnlNotification.Controls.Add(this.lnkNotificationClose);
            this.pnlNotification.Controls.Add(this.lnkNotificationDetails);
            this.pnlNotification.Controls.Add(this.lblNotificationDescription);
            this.pnlNotification.Location = new System.Drawing.Point(-1, -1);
            this.pnlNotification.Name = "pnlNotification";
            this.pnlNotification.Size = new System.Drawing.Size(1109, 50);
            this.pnlNotification.TabIndex = 6;
            // 
            // lnkNotificationClose
            // 
            this.lnkNotificationClose.ActiveLinkColor = System.Drawing.Color.White;
            this.lnkNotificationClose.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
            this.lnkNotificationClose.AutoSize = true;
            this.lnkNotificationClose.Font = new System.Drawing.Font("Segoe UI", 11F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lnkNotificationClose.LinkColor = System.Drawing.Color.White;
            this.lnkNotificationClose.Location = new System.Drawing.Point(1048, 16);
            this.lnkNotificationClose.Name = "lnkNotificationClose";
            this.lnkNotificationClose.Size = new System.Drawing.Size(46, 20);
            this.lnkNotificationClose.TabIndex = 6;
            this.lnkNotificationClose.TabStop = true;
            this.lnkNotificationClose.Text = "Close";
            this.lnkNotificationClose.VisitedLinkColor = System.Drawing.Color.White;
            this.lnkNotificationClose.LinkClicked += new System.Windows.Forms.LinkLabelLinkClickedEventHandler(this.lnkClose_LinkClicked);
            // 
            // lnkNotificationDetails
            // 
            this.lnkNotificationDetails.AutoSize = true;
            this.lnkNotificationDetails.Font = new System.Drawing.Font("Segoe UI", 11F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lnkNotificationDetails.LinkColor = System.Drawing.Color.White;
            this.lnkNotificationDetails.Location = new System.Drawing.Point(240, 16);
            this.lnkNotificationDetails.Name = "lnkNotificationDetails";
            this.lnkNotificationDetails.Size = new System.Drawing.Size(95, 20);
            this.lnkNotificationDetails.TabIndex = 1;
            this.lnkNotificationDetails.TabStop = true;
            this.lnkNotificationDetails.Text = "View Details";
            this.lnkNotificationDetails.LinkClicked += new System.Windows.Forms.LinkLabelLinkClickedEventHandler(this.lnkDetails_LinkClicked);
            // 
            // lblNotificationDescription
            // 
            this.lblNotificationDescription.AutoSize = true;
            this.lblNotificationDescription.Font = new System.Drawing.Font("Segoe UI", 11F, System.Drawing.FontStyle.Bold);
            this.lblNotificationDescription.ForeColor = System.Drawing.Color.White;
            this.lblNotificationDescription.Location = new System.Drawing.Point(128, 16);
            this.lblNotificationDescription.Name = "lblNotificationDescription";
            this.lblNotificationDescription.Size = new System.Drawing.Size(190, 20);
            this.lblNotificationDescription.TabIndex = 0;
            this.lblNotificationDescription.Tag = "nostyle";
            this.lblNotificationDescription.Text = "lblNotificationDescription";
            // 
            // lblActivity
            // 
            this.lblActivity.Location = new System.Drawing.Point(153, 2151);
            this.lblActivity.Name = "lblActivity";
            this.lblActivity.Size = new System.Drawing.Size(175, 57);
            this.lblActivity.TabIndex = 67;
            this.lblActivity.Tag = "H3";
            this.lblActivity.Text = "Submitting";
            this.lblActivity.TextAlign = System.Drawing.ContentAlignment.TopCenter;
            this.lblActivity.Visible = false;
            // 
            // lblSubmissionComplete
            // 
            this.lblSubmissionComplete.Font = new System.Drawing.Font("Segoe UI", 12F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblSubmissionComplete.Location = new System.Drawing.Point(153, 2151);
            this.lblSubmissionComplete.Name = "lblSubmissionComplete";
            this.lblSubmissionComplete.Size = new System.Drawing.Size(175, 57);
            this.lblSubmissionComplete.TabIndex = 68;
            this.lblSubmissionComplete.Tag = "nostyle";
            this.lblSubmissionComplete.Text = "Submission Complete\r\nSent: ";
            this.lblSubmissionComplete.TextAlign = System.Drawing.ContentAlignment.TopCenter;
            this.lblSubmissionComplete.Visible = false;
            // 
            // pnlPensionSync1
            // 
            this.pnlPensionSync1.Controls.Add(this.lblPensionSyncTitle);
            this.pnlPensionSync1.Controls.Add(this.btnSubmitToPensionPlayPen);
            this.pnlPensionSync1.Controls.Add(this.label35);
            this.pnlPensionSync1.Location = new System.Drawing.Point(343, 1958);
            this.pnlPensionSync1.Name = "pnlPensionSync1";
            this.pnlPensionSync1.Size = new System.Drawing.Size(609, 235);
            this.pnlPensionSync1.TabIndex = 69;
            // 
            // lblPensionSyncTitle
            // 
            this.lblPensionSyncTitle.AutoSize = true;
            this.lblPensionSyncTitle.BackColor = System.Drawing.Color.Transparent;
            this.lblPensionSyncTitle.Font = new System.Drawing.Font("Segoe UI", 17F);
            this.lblPensionSyncTitle.ForeColor = System.Drawing.Color.FromArgb(48, 40, 122);
            this.lblPensionSyncTitle.Location = new System.Drawing.Point(3, 1);
            this.lblPensionSyncTitle.Name = "lblPensionSyncTitle";
            this.lblPensionSyncTitle.Size = new System.Drawing.Size(480, 31);
            this.lblPensionSyncTitle.TabIndex = 58;
            this.lblPensionSyncTitle.Tag = "nostyle";
            this.lblPensionSyncTitle.Text = "Having trouble deciding on the best pension?";
            // 
            // btnSubmitToPensionPlayPen
            // 
            this.btnSubmitToPensionPlayPen.BackColor = System.Drawing.Color.White;
            this.btnSubmitToPensionPlayPen.Cursor = System.Windows.Forms.Cursors.Hand;
            this.btnSubmitToPensionPlayPen.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(226, 38, 62);
            this.btnSubmitToPensionPlayPen.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(226, 38, 62);
            this.btnSubmitToPensionPlayPen.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(226, 38, 62);
            this.btnSubmitToPensionPlayPen.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.btnSubmitToPensionPlayPen.Font = new System.Drawing.Font("Segoe UI", 12F);
            this.btnSubmitToPensionPlayPen.ForeColor = System.Drawing.Color.FromArgb(226, 38, 62);
            this.btnSubmitToPensionPlayPen.Location = new System.Drawing.Point(9, 182);
            this.btnSubmitToPensionPlayPen.Name = "btnSubmitToPensionPlayPen";
            this.btnSubmitToPensionPlayPen.Size = new System.Drawing.Size(291, 42);
            this.btnSubmitToPensionPlayPen.TabIndex = 59;
            this.btnSubmitToPensionPlayPen.Tag = "nostyle";
            this.btnSubmitToPensionPlayPen.Text = "Compare Pensions Now";
            this.btnSubmitToPensionPlayPen.UseVisualStyleBackColor = false;
            this.btnSubmitToPensionPlayPen.Click += new System.EventHandler(this.btnSubmitToPensionPlayPen_Click);
            this.btnSubmitToPensionPlayPen.MouseEnter += new System.EventHandler(this.btnSubmitToPensionPlayPen_MouseEnter);
            this.btnSubmitToPensionPlayPen.MouseLeave += new System.EventHandler(this.btnSubmitToPensionPlayPen_MouseLeave);
            // 
            // label35
            // 
            this.label35.BackColor = System.Drawing.Color.Transparent;
            this.label35.Font = new System.Drawing.Font("Segoe UI", 10F);
            this.label35.ForeColor = System.Drawing.Color.FromArgb(48, 40, 122);
            this.label35.Location = new System.Drawing.Point(4, 42);
            this.label35.Name = "label35";
            this.label35.Size = new System.Drawing.Size(597, 135);
            this.label35.TabIndex = 60;
            this.label35.Tag = "nostyle";
            this.label35.Text = resources.GetString("label35.Text");
            // 
            // pnlPensionSync2
            // 
            this.pnlPensionSync2.BackColor = System.Drawing.Color.White;
            this.pnlPensionSync2.Controls.Add(this.label37);
            this.pnlPensionSync2.Controls.Add(this.btnViewPensionPlaypenResults);
            this.pnlPensionSync2.Controls.Add(this.lblPensionPlayPenDate);
            this.pnlPensionSync2.Controls.Add(this.lblPensionPlaypenSubmission);
            this.pnlPensionSync2.Location = new System.Drawing.Point(343, 1958);
            this.pnlPensionSync2.Name = "pnlPensionSync2";
            this.pnlPensionSync2.Size = new System.Drawing.Size(609, 235);
            this.pnlPensionSync2.TabIndex = 64;
            this.pnlPensionSync2.Visible = false;
            // 
            // label37
            // 
            this.label37.BackColor = System.Drawing.Color.Transparent;
            this.label37.Font = new System.Drawing.Font("Segoe UI", 10F);
            this.label37.ForeColor = System.Drawing.Color.FromArgb(64, 64, 64);
            this.label37.Location = new System.Drawing.Point(33, 104);
            this.label37.Name = "label37";
            this.label37.Size = new System.Drawing.Size(533, 73);
            this.label37.TabIndex = 62;
            this.label37.Text = "To immediately review the results of the assessment click  'View Results'. On the following screen you will be able to email a link to these results to a chosen contact. ";
            // 
            // btnViewPensionPlaypenResults
            // 
            this.btnViewPensionPlaypenResults.BackColor = System.Drawing.Color.White;
            this.btnViewPensionPlaypenResults.Cursor = System.Windows.Forms.Cursors.Hand;
            this.btnViewPensionPlaypenResults.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(68, 142, 239);
            this.btnViewPensionPlaypenResults.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(68, 142, 239);
            this.btnViewPensionPlaypenResults.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(68, 142, 239);
            this.btnViewPensionPlaypenResults.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.btnViewPensionPlaypenResults.Font = new System.Drawing.Font("Segoe UI", 12F);
            this.btnViewPensionPlaypenResults.ForeColor = System.Drawing.Color.FromArgb(68, 142, 239);
            this.btnViewPensionPlaypenResults.Location = new System.Drawing.Point(37, 193);
            this.btnViewPensionPlaypenResults.Name = "btnViewPensionPlaypenResults";
            this.btnViewPensionPlaypenResults.Size = new System.Drawing.Size(247, 42);
            this.btnViewPensionPlaypenResults.TabIndex = 61;
            this.btnViewPensionPlaypenResults.Tag = "SubAction";
            this.btnViewPensionPlaypenResults.Text = "View Results";
            this.btnViewPensionPlaypenResults.UseVisualStyleBackColor = false;
            this.btnViewPensionPlaypenResults.Click += new System.EventHandler(this.btnViewPensionPlaypenResults_Click);
            // 
            // lblPensionPlayPenDate
            // 
            this.lblPensionPlayPenDate.BackColor = System.Drawing.Color.Transparent;
            this.lblPensionPlayPenDate.Font = new System.Drawing.Font("Segoe UI", 10F);
            this.lblPensionPlayPenDate.ForeColor = System.Drawing.Color.FromArgb(64, 64, 64);
            this.lblPensionPlayPenDate.Location = new System.Drawing.Point(37, 64);
            this.lblPensionPlayPenDate.Name = "lblPensionPlayPenDate";
            this.lblPensionPlayPenDate.Size = new System.Drawing.Size(529, 29);
            this.lblPensionPlayPenDate.TabIndex = 42;
            this.lblPensionPlayPenDate.Text = "Company information was sent to Pension Playpen on ";
            // 
            // lblPensionPlaypenSubmission
            // 
            this.lblPensionPlaypenSubmission.AutoSize = true;
            this.lblPensionPlaypenSubmission.BackColor = System.Drawing.Color.Transparent;
            this.lblPensionPlaypenSubmission.Font = new System.Drawing.Font("Segoe UI", 13F);
            this.lblPensionPlaypenSubmission.ForeColor = System.Drawing.Color.FromArgb(64, 64, 64);
            this.lblPensionPlaypenSubmission.Location = new System.Drawing.Point(32, 17);
            this.lblPensionPlaypenSubmission.Name = "lblPensionPlaypenSubmission";
            this.lblPensionPlaypenSubmission.Size = new System.Drawing.Size(401, 25);
            this.lblPensionPlaypenSubmission.TabIndex = 38;
            this.lblPensionPlaypenSubmission.Tag = "H2";
            this.lblPensionPlaypenSubmission.Text = "Assessment Information Sent to Pension Playpen";
            // 
            // frmCompanyAEPreStagingPlan
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.Color.White;
            this.ClientSize = new System.Drawing.Size(1108, 708);
            this.Controls.Add(this.pnlContainer);
            this.Controls.Add(this.pnlFooter);
            this.Controls.Add(this.pnlHeader);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.Name = "frmCompanyAEPreStagingPlan";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            this.Text = "Company Staging Plan";
            this.WindowState = System.Windows.Forms.FormWindowState.Maximized;
            this.Load += new System.EventHandler(this.frmCompanyAEPreStagingPlan_Load);
            this.pnlHeader.ResumeLayout(false);
            this.pnlHeader.PerformLayout();
            this.pnlFooter.ResumeLayout(false);
            this.pnlStagingDate.ResumeLayout(false);
            this.pnlStagingDate.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.imgStagingDate)).EndInit();
            this.pnlContainer.ResumeLayout(false);
            this.pnlContainer.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox8)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox2)).EndInit();
            this.pnlQualifyingEarningsConfiguration.ResumeLayout(false);
            this.pnlQualifyingEarningsConfiguration.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.imgQualifyingEarningsConfigured)).EndInit();
            this.pnlCompanyAESettings.ResumeLayout(false);
            this.pnlCompanyAESettings.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.imgCompanyAESettings)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.imgAnimation)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox5)).EndInit();
            this.pnlDeclarationOfCompliance.ResumeLayout(false);
            this.pnlDeclarationOfCompliance.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.imgDeclarationOfCompliance)).EndInit();
            this.pnlPensionSchemeSelection.ResumeLayout(false);
            this.pnlPensionSchemeSelection.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.imgPensionSchemeSelection)).EndInit();
            this.pnlEmployeeRecords.ResumeLayout(false);
            this.pnlEmployeeRecords.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.imgEmployeeRecords)).EndInit();
            this.pnlEmployerCost.ResumeLayout(false);
            this.pnlEmployerCost.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.imgEmployerCost)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox4)).EndInit();
            this.pnlEmployerActionPlan.ResumeLayout(false);
            this.pnlEmployerActionPlan.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.imgEmployerActionPlan)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox3)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox1)).EndInit();
            this.pnlEmployeeAssessment.ResumeLayout(false);
            this.pnlEmployeeAssessment.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.imgEmployeeAssessment)).EndInit();
            this.pnlCompanyContact.ResumeLayout(false);
            this.pnlCompanyContact.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.imgCompanyContact)).EndInit();
            this.pnlNotification.ResumeLayout(false);
            this.pnlNotification.PerformLayout();
            this.pnlPensionSync1.ResumeLayout(false);
            this.pnlPensionSync1.PerformLayout();
            this.pnlPensionSync2.ResumeLayout(false);
            this.pnlPensionSync2.PerformLayout();
            this.ResumeLayout(false);

        }

        #endregion

        private System.Windows.Forms.Panel pnlHeader;
        private System.Windows.Forms.Label lblTitle;
        private System.Windows.Forms.Panel pnlFooter;
        private System.Windows.Forms.Button btnClose;
        private System.Windows.Forms.Button btnSaveChanges;
        private System.Windows.Forms.Label H2;
        private System.Windows.Forms.Panel panel1;
        private System.Windows.Forms.Panel pnlStagingDate;
        private System.Windows.Forms.Label label5;
        private System.Windows.Forms.Button btnFindOutStagingDate;
        private System.Windows.Forms.Panel pnlContainer;
        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.Label label3;
        private System.Windows.Forms.DateTimePicker dtpStagingDate;
        private System.Windows.Forms.Panel pnlCompanyContact;
        private System.Windows.Forms.Label label10;
        private System.Windows.Forms.Button btnAddPrimaryContact;
        private System.Windows.Forms.Label label7;
        private System.Windows.Forms.Panel panel5;
        private System.Windows.Forms.Label label6;
        private System.Windows.Forms.Label label4;
        private System.Windows.Forms.PictureBox pictureBox1;
        private System.Windows.Forms.Panel pnlEmployeeAssessment;
        private System.Windows.Forms.Label label8;
        private System.Windows.Forms.Button btnPreStagingAssessment;
        private System.Windows.Forms.Label label9;
        private System.Windows.Forms.Panel panel9;
        private System.Windows.Forms.Label label12;
        private System.Windows.Forms.PictureBox imgStagingDate;
        private System.Windows.Forms.Label label13;
        private System.Windows.Forms.Panel panel10;
        private System.Windows.Forms.PictureBox pictureBox3;
        private System.Windows.Forms.Panel pnlEmployerActionPlan;
        private System.Windows.Forms.Label label14;
        private System.Windows.Forms.Button btnCreateEmployerActionPlan;
        private System.Windows.Forms.Label label15;
        private System.Windows.Forms.Label label18;
        private System.Windows.Forms.Label label17;
        private System.Windows.Forms.Label label16;
        private System.Windows.Forms.Panel pnlEmployerCost;
        private System.Windows.Forms.Label label24;
        private System.Windows.Forms.Button btnViewPensionPlaypenCostAnalysis;
        private System.Windows.Forms.Label label22;
        private System.Windows.Forms.Button btnSubmitToPensionPlaypenForCostAnalysis;
        private System.Windows.Forms.Label label23;
        private System.Windows.Forms.Label label21;
        private System.Windows.Forms.Label label20;
        private System.Windows.Forms.Label label19;
        private System.Windows.Forms.Label label28;
        private System.Windows.Forms.Panel pnlEmployeeRecords;
        private System.Windows.Forms.Label label25;
        private System.Windows.Forms.Label label26;
        private System.Windows.Forms.Label label27;
        private System.Windows.Forms.Panel panel14;
        private System.Windows.Forms.PictureBox pictureBox4;
        private System.Windows.Forms.Panel pnlPensionSchemeSelection;
        private System.Windows.Forms.Label label29;
        private System.Windows.Forms.Label label30;
        private System.Windows.Forms.Label label31;
        private System.Windows.Forms.PictureBox imgPensionSchemeSelection;
        private System.Windows.Forms.PictureBox imgEmployeeRecords;
        private System.Windows.Forms.PictureBox imgEmployerCost;
        private System.Windows.Forms.PictureBox imgEmployerActionPlan;
        private System.Windows.Forms.PictureBox imgEmployeeAssessment;
        private System.Windows.Forms.PictureBox imgCompanyContact;
        private System.Windows.Forms.PictureBox pictureBox5;
        private System.Windows.Forms.Label label34;
        private System.Windows.Forms.Panel pnlDeclarationOfCompliance;
        private System.Windows.Forms.PictureBox imgDeclarationOfCompliance;
        private System.Windows.Forms.Button btnSubmitDeclarationOfCompliance;
        private System.Windows.Forms.Label label32;
        private System.Windows.Forms.Label lblDoCDeadline;
        private System.Windows.Forms.Label label35;
        private System.Windows.Forms.Button btnSubmitToPensionPlayPen;
        private System.Windows.Forms.Label lblPensionSyncTitle;
        private System.Windows.Forms.Panel panel2;
        private System.Windows.Forms.Label lblFirstElement;
        private System.Windows.Forms.Panel pnlNotification;
        private System.Windows.Forms.LinkLabel lnkNotificationDetails;
        private System.Windows.Forms.Label lblNotificationDescription;
        private System.Windows.Forms.LinkLabel lnkNotificationClose;
        private System.Windows.Forms.Panel pnlPensionSync2;
        private System.Windows.Forms.Label label37;
        private System.Windows.Forms.Button btnViewPensionPlaypenResults;
        private System.Windows.Forms.Label lblPensionPlayPenDate;
        private System.Windows.Forms.Label lblPensionPlaypenSubmission;
        private System.Windows.Forms.Label lblProgressReport;
        private System.Windows.Forms.PictureBox imgAnimation;
        private System.Windows.Forms.Label lblActivity;
        private System.Windows.Forms.Label lblSubmissionComplete;
        private System.Windows.Forms.Label label11;
        private System.Windows.Forms.Panel pnlPensionSync1;
        private System.Windows.Forms.Button btnAddAEContact;
        private System.Windows.Forms.Label label44;
        private System.Windows.Forms.Panel panel7;
        private System.Windows.Forms.PictureBox pictureBox8;
        private System.Windows.Forms.Label label36;
        private System.Windows.Forms.Panel panel3;
        private System.Windows.Forms.PictureBox pictureBox2;
        private System.Windows.Forms.Panel pnlQualifyingEarningsConfiguration;
        private System.Windows.Forms.LinkLabel lnkSetUpQualifyingEarnings;
        private System.Windows.Forms.Label label39;
        private System.Windows.Forms.PictureBox imgQualifyingEarningsConfigured;
        private System.Windows.Forms.Label label42;
        private System.Windows.Forms.Label label43;
        private System.Windows.Forms.Panel pnlCompanyAESettings;
        private System.Windows.Forms.LinkLabel lnkCompanyAESettings;
        private System.Windows.Forms.Label label38;
        private System.Windows.Forms.PictureBox imgCompanyAESettings;
        private System.Windows.Forms.Label label40;
        private System.Windows.Forms.Label label41;
        private System.Windows.Forms.Label label46;
        private System.Windows.Forms.Label label45;
        private System.Windows.Forms.Label label48;
        private System.Windows.Forms.Label label47;
        private System.Windows.Forms.Button btnEmailAEInformationToEmployees;
        private System.Windows.Forms.Button btnEmailInformationToCompany;
        private System.Windows.Forms.Button btnHelp;
        private System.Windows.Forms.LinkLabel hlViewAllCompanyContacts;
        private System.Windows.Forms.Label label50;
        private System.Windows.Forms.Label label49;
        private System.Windows.Forms.LinkLabel hlSettingUpAeScheme;
        private System.Windows.Forms.LinkLabel hlEmailSales;
        private System.Windows.Forms.Button btnSetUpAeNow1;
        private System.Windows.Forms.Button btnSetUpAeNow2;
    }
}
