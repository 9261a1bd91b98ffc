namespace AutoEnrolmentControlCentre
{
    partial class frmGlobalDefaultLetterEditor
    {
        private System.ComponentModel.IContainer components = null;

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows Form Designer generated code

        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(frmGlobalDefaultLetterEditor));
            this.pnlHeader = new System.Windows.Forms.Panel();
            this.label2 = new System.Windows.Forms.Label();
            this.pnlFooter = new System.Windows.Forms.Panel();
            this.btnGetStagingDate = new System.Windows.Forms.Button();
            this.panel1 = new System.Windows.Forms.Panel();
            this.btnClose = new System.Windows.Forms.Button();
            this.btnSaveChanges = new System.Windows.Forms.Button();
            this.pnlContainer = new System.Windows.Forms.Panel();
            this.pnlNotification = new System.Windows.Forms.Panel();
            this.lnkNotificationClose = new System.Windows.Forms.LinkLabel();
            this.lnkNotificationDetails = new System.Windows.Forms.LinkLabel();
            this.lblNotificationDescription = new System.Windows.Forms.Label();
            this.btnAddPlaceholder = new System.Windows.Forms.Button();
            this.cboPlaceholder = new System.Windows.Forms.ComboBox();
            this.btnRegular = new System.Windows.Forms.Button();
            this.cboFontSize = new System.Windows.Forms.ComboBox();
            this.panel2 = new System.Windows.Forms.Panel();
            this.txtLetter = new System.Windows.Forms.RichTextBox();
            this.btnRightAlign = new System.Windows.Forms.Button();
            this.btnEnrolmentInsert = new System.Windows.Forms.Button();
            this.btnCentreAlign = new System.Windows.Forms.Button();
            this.btnPostponement = new System.Windows.Forms.Button();
            this.btnLeftAlign = new System.Windows.Forms.Button();
            this.btnNonEnrolment = new System.Windows.Forms.Button();
            this.btnEnrolmentLetter = new System.Windows.Forms.Button();
            this.btnItalic = new System.Windows.Forms.Button();
            this.btnBold = new System.Windows.Forms.Button();
            this.btnHelp = new System.Windows.Forms.Button();
            this.pnlHeader.SuspendLayout();
            this.pnlFooter.SuspendLayout();
            this.pnlContainer.SuspendLayout();
            this.pnlNotification.SuspendLayout();
            this.panel2.SuspendLayout();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(132)))), ((int)(((byte)(45)))), ((int)(((byte)(145)))));
            this.pnlHeader.Controls.Add(this.btnHelp);
            this.pnlHeader.Controls.Add(this.label2);
            this.pnlHeader.Dock = System.Windows.Forms.DockStyle.Top;
            this.pnlHeader.Location = new System.Drawing.Point(0, 0);
            this.pnlHeader.Name = "pnlHeader";
            this.pnlHeader.Size = new System.Drawing.Size(1238, 64);
            this.pnlHeader.TabIndex = 6;
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.BackColor = System.Drawing.Color.Transparent;
            this.label2.Font = new System.Drawing.Font("Segoe UI", 14F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label2.ForeColor = System.Drawing.Color.White;
            this.label2.Location = new System.Drawing.Point(27, 17);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(288, 25);
            this.label2.TabIndex = 5;
            this.label2.Tag = "HeaderTitle";
            this.label2.Text = "Auto Enrolment Letter Templates";
            // 
            // pnlFooter
            // 
            this.pnlFooter.BackColor = System.Drawing.Color.WhiteSmoke;
            this.pnlFooter.Controls.Add(this.btnGetStagingDate);
            this.pnlFooter.Controls.Add(this.panel1);
            this.pnlFooter.Controls.Add(this.btnClose);
            this.pnlFooter.Controls.Add(this.btnSaveChanges);
            this.pnlFooter.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.pnlFooter.Location = new System.Drawing.Point(0, 670);
            this.pnlFooter.Name = "pnlFooter";
            this.pnlFooter.Size = new System.Drawing.Size(1238, 80);
            this.pnlFooter.TabIndex = 30;
            // 
            // btnGetStagingDate
            // 
            this.btnGetStagingDate.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(68)))), ((int)(((byte)(142)))), ((int)(((byte)(239)))));
            this.btnGetStagingDate.Cursor = System.Windows.Forms.Cursors.Hand;
            this.btnGetStagingDate.FlatAppearance.BorderSize = 0;
            this.btnGetStagingDate.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(((int)(((byte)(68)))), ((int)(((byte)(142)))), ((int)(((byte)(239)))));
            this.btnGetStagingDate.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.btnGetStagingDate.Font = new System.Drawing.Font("Segoe UI", 12F);
            this.btnGetStagingDate.ForeColor = System.Drawing.Color.White;
            this.btnGetStagingDate.Location = new System.Drawing.Point(12, 18);
            this.btnGetStagingDate.Name = "btnGetStagingDate";
            this.btnGetStagingDate.Size = new System.Drawing.Size(352, 42);
            this.btnGetStagingDate.TabIndex = 91;
            this.btnGetStagingDate.Tag = "SubAction";
            this.btnGetStagingDate.Text = "Revert to The MiraRex Template";
            this.btnGetStagingDate.UseVisualStyleBackColor = false;
            this.btnGetStagingDate.Click += new System.EventHandler(this.btnGetStagingDate_Click);
            // 
            // panel1
            // 
            this.panel1.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.panel1.BackColor = System.Drawing.Color.LightGray;
            this.panel1.Location = new System.Drawing.Point(-8, 0);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(1426, 1);
            this.panel1.TabIndex = 90;
            // 
            // btnClose
            // 
            this.btnClose.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.btnClose.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(132)))), ((int)(((byte)(45)))), ((int)(((byte)(145)))));
            this.btnClose.Cursor = System.Windows.Forms.Cursors.Hand;
            this.btnClose.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(132)))), ((int)(((byte)(45)))), ((int)(((byte)(145)))));
            this.btnClose.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(((int)(((byte)(132)))), ((int)(((byte)(45)))), ((int)(((byte)(145)))));
            this.btnClose.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(((int)(((byte)(132)))), ((int)(((byte)(45)))), ((int)(((byte)(145)))));
            this.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.btnClose.Font = new System.Drawing.Font("Segoe UI", 12F);
            this.btnClose.ForeColor = System.Drawing.Color.White;
            this.btnClose.Location = new System.Drawing.Point(1068, 18);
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
            this.btnSaveChanges.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.btnSaveChanges.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(68)))), ((int)(((byte)(142)))), ((int)(((byte)(239)))));
            this.btnSaveChanges.Cursor = System.Windows.Forms.Cursors.Hand;
            this.btnSaveChanges.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(68)))), ((int)(((byte)(142)))), ((int)(((byte)(239)))));
            this.btnSaveChanges.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(((int)(((byte)(68)))), ((int)(((byte)(142)))), ((int)(((byte)(239)))));
            this.btnSaveChanges.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(((int)(((byte)(68)))), ((int)(((byte)(142)))), ((int)(((byte)(239)))));
            this.btnSaveChanges.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.btnSaveChanges.Font = new System.Drawing.Font("Segoe UI", 12F);
            this.btnSaveChanges.ForeColor = System.Drawing.Color.White;
            this.btnSaveChanges.Location = new System.Drawing.Point(904, 18);
            this.btnSaveChanges.Name = "btnSaveChanges";
            this.btnSaveChanges.Size = new System.Drawing.Size(158, 42);
            this.btnSaveChanges.TabIndex = 5;
            this.btnSaveChanges.Tag = "MainAction";
            this.btnSaveChanges.Text = "Save Changes";
            this.btnSaveChanges.UseVisualStyleBackColor = false;
            this.btnSaveChanges.Click += new System.EventHandler(this.btnSaveChanges_Click);
            // 
            // pnlContainer
            // 
            this.pnlContainer.AutoScroll = true;
            this.pnlContainer.AutoSize = true;
            this.pnlContainer.Controls.Add(this.pnlNotification);
            this.pnlContainer.Controls.Add(this.btnAddPlaceholder);
            this.pnlContainer.Controls.Add(this.cboPlaceholder);
            this.pnlContainer.Controls.Add(this.btnRegular);
            this.pnlContainer.Controls.Add(this.cboFontSize);
            this.pnlContainer.Controls.Add(this.panel2);
            this.pnlContainer.Controls.Add(this.btnRightAlign);
            this.pnlContainer.Controls.Add(this.btnEnrolmentInsert);
            this.pnlContainer.Controls.Add(this.btnCentreAlign);
            this.pnlContainer.Controls.Add(this.btnPostponement);
            this.pnlContainer.Controls.Add(this.btnLeftAlign);
            this.pnlContainer.Controls.Add(this.btnNonEnrolment);
            this.pnlContainer.Controls.Add(this.btnEnrolmentLetter);
            this.pnlContainer.Controls.Add(this.btnItalic);
            this.pnlContainer.Controls.Add(this.btnBold);
            this.pnlContainer.Dock = System.Windows.Forms.DockStyle.Fill;
            this.pnlContainer.Location = new System.Drawing.Point(0, 64);
            this.pnlContainer.Name = "pnlContainer";
            this.pnlContainer.Size = new System.Drawing.Size(1238, 606);
            this.pnlContainer.TabIndex = 31;
            this.pnlContainer.Tag = "nostyle";
            // 
            // pnlNotification
            // 
            this.pnlNotification.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.pnlNotification.BackColor = System.Drawing.Color.Transparent;
            this.pnlNotification.Controls.Add(this.lnkNotificationClose);
            this.pnlNotification.Controls.Add(this.lnkNotificationDetails);
            this.pnlNotification.Controls.Add(this.lblNotificationDescription);
            this.pnlNotification.Location = new System.Drawing.Point(-1, -1);
            this.pnlNotification.Name = "pnlNotification";
            this.pnlNotification.Size = new System.Drawing.Size(1239, 50);
            this.pnlNotification.TabIndex = 19;
            this.pnlNotification.Visible = false;
            // 
            // lnkNotificationClose
            // 
            this.lnkNotificationClose.ActiveLinkColor = System.Drawing.Color.White;
            this.lnkNotificationClose.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.lnkNotificationClose.AutoSize = true;
            this.lnkNotificationClose.Font = new System.Drawing.Font("Segoe UI", 11F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lnkNotificationClose.LinkColor = System.Drawing.Color.White;
            this.lnkNotificationClose.Location = new System.Drawing.Point(1178, 16);
            this.lnkNotificationClose.Name = "lnkNotificationClose";
            this.lnkNotificationClose.Size = new System.Drawing.Size(46, 20);
            this.lnkNotificationClose.TabIndex = 6;
            this.lnkNotificationClose.TabStop = true;
            this.lnkNotificationClose.Text = "Close";
            this.lnkNotificationClose.VisitedLinkColor = System.Drawing.Color.White;
            this.lnkNotificationClose.LinkClicked += new System.Windows.Forms.LinkLabelLinkClickedEventHandler(this.lnkNotificationClose_LinkClicked);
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
            // btnAddPlaceholder
            // 
            this.btnAddPlaceholder.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.btnAddPlaceholder.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.btnAddPlaceholder.Font = new System.Drawing.Font("Segoe UI", 9F);
            this.btnAddPlaceholder.Location = new System.Drawing.Point(1121, 8);
            this.btnAddPlaceholder.Name = "btnAddPlaceholder";
            this.btnAddPlaceholder.Size = new System.Drawing.Size(110, 26);
            this.btnAddPlaceholder.TabIndex = 26;
            this.btnAddPlaceholder.Text = "Add Placeholder";
            this.btnAddPlaceholder.UseVisualStyleBackColor = true;
            this.btnAddPlaceholder.Click += new System.EventHandler(this.btnAddPlaceholder_Click);
            // 
            // cboPlaceholder
            // 
            this.cboPlaceholder.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.cboPlaceholder.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.cboPlaceholder.Font = new System.Drawing.Font("Segoe UI", 10F);
            this.cboPlaceholder.FormattingEnabled = true;
            this.cboPlaceholder.Items.AddRange(new object[] {
            "8pt",
            "9pt",
            "10pt",
            "11pt",
            "12pt",
            "14pt",
            "16pt",
            "18pt",
            "20pt"});
            this.cboPlaceholder.Location = new System.Drawing.Point(835, 8);
            this.cboPlaceholder.Name = "cboPlaceholder";
            this.cboPlaceholder.Size = new System.Drawing.Size(280, 25);
            this.cboPlaceholder.TabIndex = 25;
            // 
            // btnRegular
            // 
            this.btnRegular.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.btnRegular.Font = new System.Drawing.Font("Segoe UI", 9F);
            this.btnRegular.Location = new System.Drawing.Point(250, 8);
            this.btnRegular.Name = "btnRegular";
            this.btnRegular.Size = new System.Drawing.Size(75, 26);
            this.btnRegular.TabIndex = 24;
            this.btnRegular.Text = "Regular";
            this.btnRegular.UseVisualStyleBackColor = true;
            this.btnRegular.Click += new System.EventHandler(this.btnRegular_Click);
            // 
            // cboFontSize
            // 
            this.cboFontSize.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.cboFontSize.Font = new System.Drawing.Font("Segoe UI", 10F);
            this.cboFontSize.FormattingEnabled = true;
            this.cboFontSize.Items.AddRange(new object[] {
            "8pt",
            "9pt",
            "10pt",
            "11pt",
            "12pt",
            "14pt",
            "16pt",
            "18pt",
            "20pt"});
            this.cboFontSize.Location = new System.Drawing.Point(775, 8);
            this.cboFontSize.Name = "cboFontSize";
            this.cboFontSize.Size = new System.Drawing.Size(54, 25);
            this.cboFontSize.TabIndex = 23;
            this.cboFontSize.SelectedIndexChanged += new System.EventHandler(this.cboFontSize_SelectedIndexChanged);
            // 
            // panel2
            // 
            this.panel2.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel2.Controls.Add(this.txtLetter);
            this.panel2.Location = new System.Drawing.Point(250, 39);
            this.panel2.Name = "panel2";
            this.panel2.Size = new System.Drawing.Size(981, 560);
            this.panel2.TabIndex = 18;
            // 
            // txtLetter
            // 
            this.txtLetter.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.txtLetter.BackColor = System.Drawing.Color.White;
            this.txtLetter.BorderStyle = System.Windows.Forms.BorderStyle.None;
            this.txtLetter.Font = new System.Drawing.Font("Segoe UI", 12F);
            this.txtLetter.Location = new System.Drawing.Point(1, 3);
            this.txtLetter.Name = "txtLetter";
            this.txtLetter.Size = new System.Drawing.Size(979, 553);
            this.txtLetter.TabIndex = 17;
            this.txtLetter.Text = "";
            this.txtLetter.TextChanged += new System.EventHandler(this.txtLetter_TextChanged);
            // 
            // btnRightAlign
            // 
            this.btnRightAlign.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.btnRightAlign.Font = new System.Drawing.Font("Segoe UI", 9F);
            this.btnRightAlign.Location = new System.Drawing.Point(655, 8);
            this.btnRightAlign.Name = "btnRightAlign";
            this.btnRightAlign.Size = new System.Drawing.Size(75, 26);
            this.btnRightAlign.TabIndex = 22;
            this.btnRightAlign.Text = "Right";
            this.btnRightAlign.UseVisualStyleBackColor = true;
            this.btnRightAlign.Click += new System.EventHandler(this.btnRightAlign_Click);
            // 
            // btnEnrolmentInsert
            // 
            this.btnEnrolmentInsert.BackColor = System.Drawing.Color.Transparent;
            this.btnEnrolmentInsert.Cursor = System.Windows.Forms.Cursors.Hand;
            this.btnEnrolmentInsert.FlatAppearance.BorderSize = 0;
            this.btnEnrolmentInsert.FlatAppearance.MouseDownBackColor = System.Drawing.Color.WhiteSmoke;
            this.btnEnrolmentInsert.FlatAppearance.MouseOverBackColor = System.Drawing.Color.WhiteSmoke;
            this.btnEnrolmentInsert.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.btnEnrolmentInsert.Font = new System.Drawing.Font("Segoe UI", 12F);
            this.btnEnrolmentInsert.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(170)))), ((int)(((byte)(170)))), ((int)(((byte)(170)))));
            this.btnEnrolmentInsert.ImageAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.btnEnrolmentInsert.Location = new System.Drawing.Point(12, 60);
            this.btnEnrolmentInsert.Name = "btnEnrolmentInsert";
            this.btnEnrolmentInsert.Size = new System.Drawing.Size(217, 42);
            this.btnEnrolmentInsert.TabIndex = 13;
            this.btnEnrolmentInsert.Tag = "nostyle";
            this.btnEnrolmentInsert.Text = "Automatic Enrolment Insert";
            this.btnEnrolmentInsert.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.btnEnrolmentInsert.UseVisualStyleBackColor = false;
            this.btnEnrolmentInsert.Click += new System.EventHandler(this.btnEnrolmentInsert_Click);
            // 
            // btnCentreAlign
            // 
            this.btnCentreAlign.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.btnCentreAlign.Font = new System.Drawing.Font("Segoe UI", 9F);
            this.btnCentreAlign.Location = new System.Drawing.Point(574, 8);
            this.btnCentreAlign.Name = "btnCentreAlign";
            this.btnCentreAlign.Size = new System.Drawing.Size(75, 26);
            this.btnCentreAlign.TabIndex = 21;
            this.btnCentreAlign.Text = "Centre";
            this.btnCentreAlign.UseVisualStyleBackColor = true;
            this.btnCentreAlign.Click += new System.EventHandler(this.btnCentreAlign_Click);
            // 
            // btnPostponement
            // 
            this.btnPostponement.BackColor = System.Drawing.Color.Transparent;
            this.btnPostponement.Cursor = System.Windows.Forms.Cursors.Hand;
            this.btnPostponement.FlatAppearance.BorderSize = 0;
            this.btnPostponement.FlatAppearance.MouseDownBackColor = System.Drawing.Color.WhiteSmoke;
            this.btnPostponement.FlatAppearance.MouseOverBackColor = System.Drawing.Color.WhiteSmoke;
            this.btnPostponement.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.btnPostponement.Font = new System.Drawing.Font("Segoe UI", 12F);
            this.btnPostponement.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(170)))), ((int)(((byte)(170)))), ((int)(((byte)(170)))));
            this.btnPostponement.ImageAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.btnPostponement.Location = new System.Drawing.Point(45, 156);
            this.btnPostponement.Name = "btnPostponement";
            this.btnPostponement.Size = new System.Drawing.Size(184, 42);
            this.btnPostponement.TabIndex = 10;
            this.btnPostponement.Tag = "nostyle";
            this.btnPostponement.Text = "Postponement Letter";
            this.btnPostponement.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.btnPostponement.UseVisualStyleBackColor = false;
            this.btnPostponement.Click += new System.EventHandler(this.btnPostponement_Click);
            // 
            // btnLeftAlign
            // 
            this.btnLeftAlign.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.btnLeftAlign.Font = new System.Drawing.Font("Segoe UI", 9F);
            this.btnLeftAlign.Location = new System.Drawing.Point(493, 8);
            this.btnLeftAlign.Name = "btnLeftAlign";
            this.btnLeftAlign.Size = new System.Drawing.Size(75, 26);
            this.btnLeftAlign.TabIndex = 20;
            this.btnLeftAlign.Text = "Left";
            this.btnLeftAlign.UseVisualStyleBackColor = true;
            this.btnLeftAlign.Click += new System.EventHandler(this.btnLeftAlign_Click);
            // 
            // btnNonEnrolment
            // 
            this.btnNonEnrolment.BackColor = System.Drawing.Color.Transparent;
            this.btnNonEnrolment.Cursor = System.Windows.Forms.Cursors.Hand;
            this.btnNonEnrolment.FlatAppearance.BorderSize = 0;
            this.btnNonEnrolment.FlatAppearance.MouseDownBackColor = System.Drawing.Color.WhiteSmoke;
            this.btnNonEnrolment.FlatAppearance.MouseOverBackColor = System.Drawing.Color.WhiteSmoke;
            this.btnNonEnrolment.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.btnNonEnrolment.Font = new System.Drawing.Font("Segoe UI", 12F);
            this.btnNonEnrolment.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(170)))), ((int)(((byte)(170)))), ((int)(((byte)(170)))));
            this.btnNonEnrolment.ImageAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.btnNonEnrolment.Location = new System.Drawing.Point(12, 108);
            this.btnNonEnrolment.Name = "btnNonEnrolment";
            this.btnNonEnrolment.Size = new System.Drawing.Size(217, 42);
            this.btnNonEnrolment.TabIndex = 9;
            this.btnNonEnrolment.Tag = "nostyle";
            this.btnNonEnrolment.Text = "Non Enrolment Letter";
            this.btnNonEnrolment.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.btnNonEnrolment.UseVisualStyleBackColor = false;
            this.btnNonEnrolment.Click += new System.EventHandler(this.btnNonEnrolment_Click);
            // 
            // btnEnrolmentLetter
            // 
            this.btnEnrolmentLetter.BackColor = System.Drawing.Color.Transparent;
            this.btnEnrolmentLetter.Cursor = System.Windows.Forms.Cursors.Hand;
            this.btnEnrolmentLetter.FlatAppearance.BorderSize = 0;
            this.btnEnrolmentLetter.FlatAppearance.MouseDownBackColor = System.Drawing.Color.WhiteSmoke;
            this.btnEnrolmentLetter.FlatAppearance.MouseOverBackColor = System.Drawing.Color.WhiteSmoke;
            this.btnEnrolmentLetter.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.btnEnrolmentLetter.Font = new System.Drawing.Font("Segoe UI", 12F);
            this.btnEnrolmentLetter.ForeColor = System.Drawing.Color.Black;
            this.btnEnrolmentLetter.ImageAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.btnEnrolmentLetter.Location = new System.Drawing.Point(12, 12);
            this.btnEnrolmentLetter.Name = "btnEnrolmentLetter";
            this.btnEnrolmentLetter.Size = new System.Drawing.Size(217, 42);
            this.btnEnrolmentLetter.TabIndex = 8;
            this.btnEnrolmentLetter.Tag = "nostyle";
            this.btnEnrolmentLetter.Text = "Automatic Enrolment Letter";
            this.btnEnrolmentLetter.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.btnEnrolmentLetter.UseVisualStyleBackColor = false;
            this.btnEnrolmentLetter.Click += new System.EventHandler(this.btnEnrolmentLetter_Click);
            // 
            // btnItalic
            // 
            this.btnItalic.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.btnItalic.Font = new System.Drawing.Font("Segoe UI", 9F);
            this.btnItalic.Location = new System.Drawing.Point(412, 8);
            this.btnItalic.Name = "btnItalic";
            this.btnItalic.Size = new System.Drawing.Size(75, 26);
            this.btnItalic.TabIndex = 18;
            this.btnItalic.Text = "Italic";
            this.btnItalic.UseVisualStyleBackColor = true;
            this.btnItalic.Click += new System.EventHandler(this.btnItalic_Click);
            // 
            // btnBold
            // 
            this.btnBold.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.btnBold.Font = new System.Drawing.Font("Segoe UI", 9F);
            this.btnBold.Location = new System.Drawing.Point(331, 8);
            this.btnBold.Name = "btnBold";
            this.btnBold.Size = new System.Drawing.Size(75, 26);
            this.btnBold.TabIndex = 7;
            this.btnBold.Text = "Bold";
            this.btnBold.UseVisualStyleBackColor = true;
            this.btnBold.Click += new System.EventHandler(this.btnBold_Click);
            // 
            // btnHelp
            // 
            this.btnHelp.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.btnHelp.Cursor = System.Windows.Forms.Cursors.Hand;
            this.btnHelp.FlatAppearance.BorderSize = 0;
            this.btnHelp.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(((int)(((byte)(132)))), ((int)(((byte)(45)))), ((int)(((byte)(145)))));
            this.btnHelp.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(((int)(((byte)(132)))), ((int)(((byte)(45)))), ((int)(((byte)(145)))));
            this.btnHelp.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.btnHelp.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(132)))), ((int)(((byte)(45)))), ((int)(((byte)(145)))));
            this.btnHelp.Image = global::AutoEnrolmentControlCentre.Properties.Resources.question_mark;
            this.btnHelp.Location = new System.Drawing.Point(1181, 7);
            this.btnHelp.Name = "btnHelp";
            this.btnHelp.Size = new System.Drawing.Size(50, 50);
            this.btnHelp.TabIndex = 94;
            this.btnHelp.UseVisualStyleBackColor = true;
            this.btnHelp.Click += new System.EventHandler(this.btnHelp_Click);
            // 
            // frmGlobalDefaultLetterEditor
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.Color.White;
            this.ClientSize = new System.Drawing.Size(1238, 750);
            this.Controls.Add(this.pnlContainer);
            this.Controls.Add(this.pnlFooter);
            this.Controls.Add(this.pnlHeader);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.Name = "frmGlobalDefaultLetterEditor";
            this.Text = "frmGlobalDefaultLetterEditor";
            this.WindowState = System.Windows.Forms.FormWindowState.Maximized;
            this.Load += new System.EventHandler(this.frmGlobalDefaultLetterEditor_Load);
            this.pnlHeader.ResumeLayout(false);
            this.pnlHeader.PerformLayout();
            this.pnlFooter.ResumeLayout(false);
            this.pnlContainer.ResumeLayout(false);
            this.pnlNotification.ResumeLayout(false);
            this.pnlNotification.PerformLayout();
            this.panel2.ResumeLayout(false);
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion

        private System.Windows.Forms.Panel pnlHeader;
        private System.Windows.Forms.Label label2;
        private System.Windows.Forms.Panel pnlFooter;
        private System.Windows.Forms.Button btnClose;
        private System.Windows.Forms.Button btnSaveChanges;
        private System.Windows.Forms.Panel pnlContainer;
        private System.Windows.Forms.Button btnNonEnrolment;
        private System.Windows.Forms.Button btnEnrolmentLetter;
        private System.Windows.Forms.Button btnPostponement;
        private System.Windows.Forms.Button btnEnrolmentInsert;
        private System.Windows.Forms.Panel panel1;
        private System.Windows.Forms.RichTextBox txtLetter;
        private System.Windows.Forms.Panel panel2;
        private System.Windows.Forms.Panel pnlNotification;
        private System.Windows.Forms.LinkLabel lnkNotificationClose;
        private System.Windows.Forms.LinkLabel lnkNotificationDetails;
        private System.Windows.Forms.Label lblNotificationDescription;
        private System.Windows.Forms.Button btnBold;
        private System.Windows.Forms.ComboBox cboFontSize;
        private System.Windows.Forms.Button btnRightAlign;
        private System.Windows.Forms.Button btnCentreAlign;
        private System.Windows.Forms.Button btnLeftAlign;
        private System.Windows.Forms.Button btnItalic;
        private System.Windows.Forms.Button btnRegular;
        private System.Windows.Forms.ComboBox cboPlaceholder;
        private System.Windows.Forms.Button btnAddPlaceholder;
        private System.Windows.Forms.Button btnGetStagingDate;
        private System.Windows.Forms.Button btnHelp;
    }
}
